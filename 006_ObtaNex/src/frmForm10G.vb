' Edits, saves and prints one Form 10G record per assessee and financial year. On load the form
' makes sure the TDS_Form10G table exists and fills defaults from frmAssesseeIndex: the name, a
' comma-joined address, the city as place and today's date. LoadForm10G then overwrites those
' defaults with any stored row keyed by lblAssesseeNo and lblFY. Save deletes that row and inserts
' it again from the screen. Preview and Print each load Form10G.rpt into the shared ReportToView,
' copy the screen into it through Populate10G, and apply A4 paper with the margins typed on the
' form. blnMarginChange links the margin boxes to AddUpdateMargin, and blnSaveFailed tells
' btnSave_Click whether SaveForm10G succeeded.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Public Class frmForm10G
    ''' <summary>
    ''' Set True by the TextChanged handler of either margin box and reset to False at the end of
    ''' the Load handler. Preview and Print therefore persist margins only after a user edit made
    ''' since the form opened.
    ''' </summary>
    Private blnMarginChange As Boolean
    ''' <summary>
    ''' Written only by SaveForm10G and read by btnSave_Click to decide whether to show the success
    ''' message.
    ''' </summary>
    Private blnSaveFailed As Boolean
    ''' <summary>
    ''' Copies each screen field into the report text object of the same name through SetCrText.
    ''' ReportToView must already hold the loaded report. Under Resume Next, an error from any one
    ''' SetCrText call is skipped and the following fields are still set.
    ''' </summary>
    Private Sub Populate10G()
        On Error Resume Next
        Call SetCrText(ReportToView, "txtName", txtName.Text)
        Call SetCrText(ReportToView, "txtAddress1", txtAddress1.Text)
        Call SetCrText(ReportToView, "txtDesc", txtDesc.Text)
        Call SetCrText(ReportToView, "txtDesc1", txtDesc1.Text)
        Call SetCrText(ReportToView, "txtDesc2", txtDesc2.Text)
        Call SetCrText(ReportToView, "txtDesc3", txtDesc3.Text)
        Call SetCrText(ReportToView, "txtDesc4", txtDesc4.Text)
        Call SetCrText(ReportToView, "txtDesc5", txtDesc5.Text)
        Call SetCrText(ReportToView, "txtDesc6", txtDesc6.Text)
        Call SetCrText(ReportToView, "txtDesc7", txtDesc7.Text)
        Call SetCrText(ReportToView, "txtDesc8", txtDesc8.Text)
        Call SetCrText(ReportToView, "txtDesc9", txtDesc9.Text)
        Call SetCrText(ReportToView, "txtDesc10", txtDesc10.Text)
        Call SetCrText(ReportToView, "txtDesc11", txtDesc11.Text)
        Call SetCrText(ReportToView, "txtDesc12", txtDesc12.Text)
        Call SetCrText(ReportToView, "txtDesc13", txtDesc13.Text)
        Call SetCrText(ReportToView, "txtDesc14", txtDesc14.Text)
        Call SetCrText(ReportToView, "txtDesc15", txtDesc15.Text)
        Call SetCrText(ReportToView, "txtDesc16", txtDesc16.Text)
        Call SetCrText(ReportToView, "txtDesc17", txtDesc17.Text)
        Call SetCrText(ReportToView, "txtDesc18", txtDesc18.Text)
        Call SetCrText(ReportToView, "txtDesc19", txtDesc19.Text)
        Call SetCrText(ReportToView, "txtDesc20", txtDesc20.Text)
        Call SetCrText(ReportToView, "txtDesc21", txtDesc21.Text)
        Call SetCrText(ReportToView, "txtDesc22", txtDesc22.Text)
        Call SetCrText(ReportToView, "txtDesc23", txtDesc23.Text)
        Call SetCrText(ReportToView, "txtDesc24", txtDesc24.Text)
        Call SetCrText(ReportToView, "txtDesc25", txtDesc25.Text)
        Call SetCrText(ReportToView, "txtAckName", txtAckName.Text)
        Call SetCrText(ReportToView, "txtAckPlace", txtAckPlace.Text)
        Call SetCrText(ReportToView, "txtDesignation", txtDesignation.Text)
        Call SetCrText(ReportToView, "txtAckAddress1", txtAckAddress1.Text)
        Call SetCrText(ReportToView, "txtAckAddress2", txtAckAddress2.Text)

        ' The date reaches the report only when IsDate accepts the text. A partly typed or empty
        ' mask fails the test, so the report object is left untouched and the screen box is reset
        ' to the blank mask.
        If IsDate(mskAckDate.Text) Then
            Call SetCrText(ReportToView, "mskAckDate", mskAckDate.Text)
        Else
            mskAckDate.Text = "__/__/____"
        End If


    End Sub
    ''' <summary>
    ''' Creates TDS_Form10G when it is absent. It is called at form load and again before every load
    ''' and save. Any error is shown in a message box, and the method then returns without
    ''' rethrowing.
    ''' </summary>
    Private Sub checkForm10GTable()
        On Error GoTo L1
        Dim StrSql As String
        Dim TableName As String

        TableName = "TDS_Form10G"
        ' The SQL Server branch checks sys.Tables by name and issues CREATE TABLE only when no row
        ' comes back. The other branch relies on the IF NOT EXISTS clause instead.
        If blnIsMySql = False Then
            StrSql = "Select * from sys.Tables where name ='" + TableName + "'"
            Dim tbl As SqlDataReader = GetReader(StrSql)
            ' The reader is closed on both paths before the method goes on, so it is not left open
            ' after the check.
            If tbl.HasRows = True Then
                tbl.Close()
                GoTo L0
            Else
                tbl.Close()
                ' Desc0 holds txtDesc, and Desc1 to Desc25 hold txtDesc1 to txtDesc25, giving 26
                ' description columns. The table has no key, so only the delete-then-insert in
                ' SaveForm10G keeps (AssesseeNo, FY) to a single row. The name column is spelled
                ' AsseseeName, and Save and Load must use that exact spelling.
                StrSql = "CREATE TABLE [dbo].[" & TableName & "]([AssesseeNo] [bigint] NOT NULL," & _
                    "[FY] [nvarchar](10) NULL,[AsseseeName] [nvarchar](max) NULL,[Address1] [nvarchar](max) NULL," & _
                    "[Desc0] [nvarchar](max) NULL,[Desc1] [nvarchar](max) NULL,[Desc2] [nvarchar](max) NULL," & _
                    "[Desc3] [nvarchar](max) NULL,[Desc4] [nvarchar](max) NULL,[Desc5] [nvarchar](max) NULL," & _
                    "[Desc6] [nvarchar](max) NULL,[Desc7] [nvarchar](max) NULL,[Desc8] [nvarchar](max) NULL," & _
                    "[Desc9] [nvarchar](max) NULL,[Desc10] [nvarchar](max) NULL,[Desc11] [nvarchar](max) NULL," & _
                    "[Desc12] [nvarchar](max) NULL,[Desc13] [nvarchar](max) NULL,[Desc14] [nvarchar](max) NULL," & _
                    "[Desc15] [nvarchar](max) NULL,[Desc16] [nvarchar](max) NULL,[Desc17] [nvarchar](max) NULL," & _
                    "[Desc18] [nvarchar](max) NULL,[Desc19] [nvarchar](max) NULL,[Desc20] [nvarchar](max) NULL," & _
                    "[Desc21] [nvarchar](max) NULL,[Desc22] [nvarchar](max) NULL,[Desc23] [nvarchar](max) NULL," & _
                    "[Desc24] [nvarchar](max) NULL,[Desc25] [nvarchar](max) NULL,[AckName] [nvarchar](max) NULL," & _
                    "[AckAddress1] [nvarchar](max) NULL,[AckAddress2] [nvarchar](max) NULL,[AckDesignation] [nvarchar](max) NULL," & _
                    "[AckDate] [nvarchar](max) NULL,[AckPlace] [nvarchar](max) NULL) ON [PRIMARY]"
                RunSql(StrSql)
            End If
        Else
            ' This schema matches the SQL Server one column for column, but each text column is
            ' declared nvarchar(250) instead of nvarchar(max).
            StrSql = "CREATE TABLE IF NOT EXISTS " & TableName & "(AssesseeNo bigint NOT NULL," & _
                    "FY nvarchar(10) NULL,AsseseeName nvarchar(250) NULL,Address1 nvarchar(250) NULL," & _
                    "Desc0 nvarchar(250) NULL,Desc1 nvarchar(250) NULL,Desc2 nvarchar(250) NULL," & _
                    "Desc3 nvarchar(250) NULL,Desc4 nvarchar(250) NULL,Desc5 nvarchar(250) NULL," & _
                    "Desc6 nvarchar(250) NULL,Desc7 nvarchar(250) NULL,Desc8 nvarchar(250) NULL," & _
                    "Desc9 nvarchar(250) NULL,Desc10 nvarchar(250) NULL,Desc11 nvarchar(250) NULL," & _
                    "Desc12 nvarchar(250) NULL,Desc13 nvarchar(250) NULL,Desc14 nvarchar(250) NULL," & _
                    "Desc15 nvarchar(250) NULL,Desc16 nvarchar(250) NULL,Desc17 nvarchar(250) NULL," & _
                    "Desc18 nvarchar(250) NULL,Desc19 nvarchar(250) NULL,Desc20 nvarchar(250) NULL," & _
                    "Desc21 nvarchar(250) NULL,Desc22 nvarchar(250) NULL,Desc23 nvarchar(250) NULL," & _
                    "Desc24 nvarchar(250) NULL,Desc25 nvarchar(250) NULL,AckName nvarchar(250) NULL," & _
                    "AckAddress1 nvarchar(250) NULL,AckAddress2 nvarchar(250) NULL,AckDesignation nvarchar(250) NULL," & _
                    "AckDate nvarchar(250) NULL,AckPlace nvarchar(250) NULL)"
            RunSql(StrSql)
        End If
L0:        Exit Sub
' Resume L0 clears the error and leaves through the Exit Sub, so callers carry on as if the table
' check had finished.
L1:         MsgBox("Error at frmForm10G: checkForm10GTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Stores the screen as the single row for the current AssesseeNo and FY. Errors are shown and
    ''' swallowed, and blnSaveFailed is set so callers can tell the save did not succeed.
    ''' </summary>
    Private Sub SaveForm10G()
        On Error GoTo L1
        blnSaveFailed = False
        Dim SqlStr As String
        Dim tblForm10G As DataTable
        Dim drForm10G As DataRow
        Dim blnEdit As Boolean = False
        ' The table must exist before the delete and select below run against it.
        Call checkForm10GTable()

        ' Saving replaces rather than updates. Any existing row for this assessee and financial
        ' year is removed first, so each (AssesseeNo, FY) pair ends up with exactly one row. Val
        ' turns non-numeric label text into 0, and doubling single quotes keeps the FY literal
        ' intact. The row is read before the delete so that a failed insert can put it back.
        SqlStr = "Delete From TDS_Form10G Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FY='" & Replace(lblFY.Text, "'", "''") & "'"
        ' The select is made by swapping "Delete From" for "Select * From" in the same text, so
        ' the backup and the delete always share the identical WHERE clause.
        Dim dtOld As DataTable = GetTable(Replace(SqlStr, "Delete From", "Select * From"))
        ' blnDeleted starts as False and becomes the RunSql result only here. If an error occurs
        ' before this line, the handler therefore skips the restore and no old row is inserted
        ' twice.
        Dim blnDeleted As Boolean = RunSql(SqlStr)

        ' Once the delete has run, this select normally returns no rows. It is used to get an
        ' empty table with every TDS_Form10G column for NewRow, and the same SqlStr is later
        ' handed to UpdateDataSet and RestoreRows.
        SqlStr = "Select * From TDS_Form10G Where AssesseeNo = " _
            & Val(lblAssesseeNo.Text) & " And FY='" & Replace(lblFY.Text, "'", "''") & "'"
        tblForm10G = GetTable(SqlStr)

        drForm10G = tblForm10G.NewRow
        ' Val gives the same number used in the delete's WHERE clause, so a non-numeric label
        ' saves under AssesseeNo 0 and is also deleted under 0. FY goes into the row as typed;
        ' quote doubling applies only where FY is placed inside SQL text.
        drForm10G("AssesseeNo") = Val(lblAssesseeNo.Text)
        drForm10G("FY") = lblFY.Text
        drForm10G("AsseseeName") = txtName.Text
        drForm10G("Address1") = txtAddress1.Text
        drForm10G("Desc0") = txtDesc.Text
        drForm10G("Desc1") = txtDesc1.Text
        drForm10G("Desc2") = txtDesc2.Text
        drForm10G("Desc3") = txtDesc3.Text
        drForm10G("Desc4") = txtDesc4.Text
        drForm10G("Desc5") = txtDesc5.Text
        drForm10G("Desc6") = txtDesc6.Text
        drForm10G("Desc7") = txtDesc7.Text
        drForm10G("Desc8") = txtDesc8.Text
        drForm10G("Desc9") = txtDesc9.Text
        drForm10G("Desc10") = txtDesc10.Text
        drForm10G("Desc11") = txtDesc11.Text
        drForm10G("Desc12") = txtDesc12.Text
        drForm10G("Desc13") = txtDesc13.Text
        drForm10G("Desc14") = txtDesc14.Text
        drForm10G("Desc15") = txtDesc15.Text
        drForm10G("Desc16") = txtDesc16.Text
        drForm10G("Desc17") = txtDesc17.Text
        drForm10G("Desc18") = txtDesc18.Text
        drForm10G("Desc19") = txtDesc19.Text
        drForm10G("Desc20") = txtDesc20.Text
        drForm10G("Desc21") = txtDesc21.Text
        drForm10G("Desc22") = txtDesc22.Text
        drForm10G("Desc23") = txtDesc23.Text
        drForm10G("Desc24") = txtDesc24.Text
        drForm10G("Desc25") = txtDesc25.Text
        drForm10G("AckName") = txtAckName.Text
        drForm10G("AckAddress1") = txtAckAddress1.Text
        drForm10G("AckAddress2") = txtAckAddress2.Text
        drForm10G("AckDesignation") = txtDesignation.Text
        ' The date is stored as the box's text rather than as a date value, and LoadForm10G puts
        ' that text back unchanged.
        drForm10G("AckDate") = mskAckDate.Text
        drForm10G("AckPlace") = txtAckPlace.Text

        tblForm10G.Rows.Add(drForm10G)
        ' When UpdateDataSet reports failure, the old row is written back from dtOld. No message
        ' box is raised on this path, and btnSave_Click skips its success message, so the user
        ' sees neither.
        If Not UpdateDataSet(SqlStr, tblForm10G) Then blnSaveFailed = True : RestoreRows(SqlStr, dtOld)
L0:        Exit Sub
' Any runtime error marks the save as failed. The old row is restored only if the delete had
' already succeeded, so a failure before the delete does not add a second copy.
L1:        blnSaveFailed = True
        MsgBox("Error at frmForm10G : SaveForm10G " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        If blnDeleted Then RestoreRows(SqlStr, dtOld)
        Resume L0
    End Sub
    ''' <summary>
    ''' Fills the screen from the stored row for the current AssesseeNo and FY. Only Rows(0) is
    ''' read. When no row exists, the defaults set by the Load handler stay on screen.
    ''' </summary>
    Private Sub LoadForm10G()
        On Error GoTo L1
        Dim SqlStr As String
        Dim tblForm10G As DataTable

        Call checkForm10GTable()

        SqlStr = "Select * From TDS_Form10G Where AssesseeNo = " _
                & Val(lblAssesseeNo.Text) & " And FY='" & Replace(lblFY.Text, "'", "''") & "'"

        tblForm10G = GetTable(SqlStr)

        If tblForm10G.Rows.Count > 0 Then
            ' IIf evaluates both branches, and with Option Strict Off the chosen value is
            ' converted to text for the box. A DBNull column gives an empty box here.
            txtName.Text = IIf(IsDBNull(tblForm10G.Rows(0)("AsseseeName")), "", tblForm10G.Rows(0)("AsseseeName"))
            txtAddress1.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Address1")), "", tblForm10G.Rows(0)("Address1"))
            txtDesc.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc0")), "", tblForm10G.Rows(0)("Desc0"))
            ' For Desc1, Desc3, Desc10, Desc11, Desc15, Desc16, Desc22 and Desc24 the null
            ' fallback is the number 0, so a null column shows "0" in the box instead of leaving
            ' it empty.
            txtDesc1.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc1")), 0, tblForm10G.Rows(0)("Desc1"))
            txtDesc2.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc2")), "", tblForm10G.Rows(0)("Desc2"))
            txtDesc3.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc3")), 0, tblForm10G.Rows(0)("Desc3"))
            txtDesc4.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc4")), "", tblForm10G.Rows(0)("Desc4"))
            txtDesc5.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc5")), "", tblForm10G.Rows(0)("Desc5"))
            txtDesc6.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc6")), "", tblForm10G.Rows(0)("Desc6"))
            txtDesc7.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc7")), "", tblForm10G.Rows(0)("Desc7"))
            txtDesc8.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc8")), "", tblForm10G.Rows(0)("Desc8"))
            txtDesc9.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc9")), "", tblForm10G.Rows(0)("Desc9"))
            txtDesc10.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc10")), 0, tblForm10G.Rows(0)("Desc10"))
            txtDesc11.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc11")), 0, tblForm10G.Rows(0)("Desc11"))
            txtDesc12.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc12")), "", tblForm10G.Rows(0)("Desc12"))
            txtDesc13.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc13")), "", tblForm10G.Rows(0)("Desc13"))
            txtDesc14.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc14")), "", tblForm10G.Rows(0)("Desc14"))
            txtDesc15.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc15")), 0, tblForm10G.Rows(0)("Desc15"))
            txtDesc16.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc16")), 0, tblForm10G.Rows(0)("Desc16"))
            txtDesc17.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc17")), "", tblForm10G.Rows(0)("Desc17"))
            txtDesc18.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc18")), "", tblForm10G.Rows(0)("Desc18"))
            txtDesc19.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc19")), "", tblForm10G.Rows(0)("Desc19"))
            txtDesc20.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc20")), "", tblForm10G.Rows(0)("Desc20"))
            txtDesc21.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc21")), "", tblForm10G.Rows(0)("Desc21"))
            txtDesc22.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc22")), 0, tblForm10G.Rows(0)("Desc22"))
            txtDesc23.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc23")), "", tblForm10G.Rows(0)("Desc23"))
            txtDesc24.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc24")), 0, tblForm10G.Rows(0)("Desc24"))
            txtDesc25.Text = IIf(IsDBNull(tblForm10G.Rows(0)("Desc25")), "", tblForm10G.Rows(0)("Desc25"))
            txtAckName.Text = IIf(IsDBNull(tblForm10G.Rows(0)("AckName")), "", tblForm10G.Rows(0)("AckName"))
            txtAckAddress1.Text = IIf(IsDBNull(tblForm10G.Rows(0)("AckAddress1")), "", tblForm10G.Rows(0)("AckAddress1"))
            txtAckAddress2.Text = IIf(IsDBNull(tblForm10G.Rows(0)("AckAddress2")), "", tblForm10G.Rows(0)("AckAddress2"))
            txtDesignation.Text = IIf(IsDBNull(tblForm10G.Rows(0)("AckDesignation")), "", tblForm10G.Rows(0)("AckDesignation"))
            txtAckPlace.Text = IIf(IsDBNull(tblForm10G.Rows(0)("AckPlace")), "", tblForm10G.Rows(0)("AckPlace"))
            ' A stored AckDate replaces today's date set by the Load handler. A null AckDate puts
            ' the number 0 into the masked box instead.
            mskAckDate.Text = IIf(IsDBNull(tblForm10G.Rows(0)("AckDate")), 0, tblForm10G.Rows(0)("AckDate"))

        End If
L0:        Exit Sub
L1:        MsgBox("Error at frmForm10G: LoadForm10G" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    ''' <summary>
    ''' The order matters. Styling comes first, then the table check, then defaults from
    ''' frmAssesseeIndex, then LoadForm10G so that stored values override those defaults, and
    ''' finally the margins, with the change flag reset last.
    ''' </summary>
    Private Sub frmForm10G_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' These are passed to GetMargin, and their values then fill txtLeft and txtTop.
        Dim intLeft As Short, intTop As Short
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel3.BackgroundImageLayout = ImageLayout.Stretch
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        Call checkForm10GTable()

        txtName.Text = strAssesseeName
        ' The address starts from the office name. The flat is joined with ", " when an office
        ' name exists and is used alone otherwise, and it is appended even when it is blank.
        ' Premises, road, area, city and district are added only when non-empty, and ", Pin-" plus
        ' the PIN is always added. For example, an empty office name, flat "A1", road "Main Rd",
        ' all other parts empty and PIN "123456" give "A1, Main Rd, Pin-123456".
        txtAddress1.Text = frmAssesseeIndex.txtOfficeName.Text
        If txtAddress1.Text = "" Then
            txtAddress1.Text = frmAssesseeIndex.txtFlat.Text
        Else
            txtAddress1.Text = txtAddress1.Text & ", " & frmAssesseeIndex.txtFlat.Text
        End If
        If frmAssesseeIndex.txtPremises.Text <> "" Then txtAddress1.Text = txtAddress1.Text & ", " & frmAssesseeIndex.txtPremises.Text
        If frmAssesseeIndex.txtRoad.Text <> "" Then txtAddress1.Text = txtAddress1.Text & ", " & frmAssesseeIndex.txtRoad.Text
        If frmAssesseeIndex.txtArea.Text <> "" Then txtAddress1.Text = txtAddress1.Text & ", " & frmAssesseeIndex.txtArea.Text
        If frmAssesseeIndex.txtCity.Text <> "" Then txtAddress1.Text = txtAddress1.Text & ", " & frmAssesseeIndex.txtCity.Text
        If frmAssesseeIndex.txtDistrict.Text <> "" Then txtAddress1.Text = txtAddress1.Text & ", " & frmAssesseeIndex.txtDistrict.Text
        txtAddress1.Text = txtAddress1.Text & ", Pin-" & frmAssesseeIndex.mskPIN.Text

        txtAckPlace.Text = frmAssesseeIndex.txtCity.Text
        ' Today's date in dd/MM/yyyy is only a default. LoadForm10G replaces it when a stored
        ' AckDate exists.
        mskAckDate.Text = Date.Today.ToString("dd/MM/yyyy")
        Call LoadForm10G()

        Call GetMargin("Form10G", intLeft, intTop)
        txtLeft.Text = intLeft
        txtTop.Text = intTop
        ' Assigning txtLeft and txtTop above fires their TextChanged handlers, which set the flag
        ' to True. Resetting it here means only later user edits count as a margin change.
        blnMarginChange = False
        ' The assessee name is appended to the window caption, after the stored row has been
        ' loaded.
        Me.Text = Me.Text & "- " & strAssesseeName
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm10G : frmForm10G_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' The button is disabled while SaveForm10G runs so a second click cannot start an overlapping
    ''' save. It is re-enabled whatever the outcome, and the success message appears only when
    ''' blnSaveFailed stayed False.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        Call SaveForm10G()
        btnSave.Enabled = True
        If Not blnSaveFailed Then MsgBox("Data Saved Successfully")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refreshes the margins if needed, builds the report from the screen and shows it in
    ''' frmPreview's viewer.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        Dim Margin As CrystalDecisions.Shared.PageMargins
        ' The notice and early exit happen only when blnETDSStandard is False, LicenseType is
        ' LIC_VERSION and LicenseProduct is ETDS_STANDARD. Any other product falls through the
        ' Select and continues.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' Margins are saved only when they changed after load, and this happens before they are
        ' read below.
        If blnMarginChange = True Then
            Call AddUpdateMargin("Form10G", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        ' A fresh ReportDocument is loaded from the Reports folder under the startup path on every
        ' click. The shared ReportToView therefore always holds the latest screen values.
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form10G.rpt")

        ' Populate10G writes into ReportToView, so it must run after the report has been loaded.
        Call Populate10G()

        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

        ' Val returns 0 for non-numeric text, so blank margins become 0. For example, Val("10") is
        ' 10, and 10 times 56.7 is 567, which CInt keeps as 567 for the margin field.
        Margin.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        Margin.topMargin = CInt(Val(txtTop.Text) * 56.7)

        ReportToView.PrintOptions.ApplyPageMargins(Margin)
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm10G : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' This and the following GotFocus handlers select all of the box's text when it gains focus,
    ''' so typing replaces the whole value instead of inserting into it.
    ''' </summary>
    Private Sub txtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        txtName.SelectAll()
    End Sub

    Private Sub txtAddress1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.GotFocus
        txtAddress1.SelectAll()
    End Sub
   
    Private Sub txtDesc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc.GotFocus
        txtDesc.SelectAll()
    End Sub

    Private Sub txtDesc1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc1.GotFocus
        txtDesc1.SelectAll()
    End Sub

    Private Sub txtDesc2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc2.GotFocus
        txtDesc2.SelectAll()
    End Sub

    Private Sub txtDesc3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc3.GotFocus
        txtDesc3.SelectAll()
    End Sub

    Private Sub txtDesc4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc4.GotFocus
        txtDesc4.SelectAll()
    End Sub

    Private Sub txtDesc5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc5.GotFocus
        txtDesc5.SelectAll()
    End Sub

    Private Sub txtDesc6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc6.GotFocus
        txtDesc6.SelectAll()
    End Sub

    Private Sub txtDesc7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc7.GotFocus
        txtDesc7.SelectAll()
    End Sub

    Private Sub txtDesc8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc8.GotFocus
        txtDesc8.SelectAll()
    End Sub

    Private Sub txtDesc9_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc9.GotFocus
        txtDesc9.SelectAll()
    End Sub

    Private Sub txtDesc10_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc10.GotFocus
        txtDesc10.SelectAll()
    End Sub

    Private Sub txtDesc11_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc11.GotFocus
        txtDesc11.SelectAll()
    End Sub

    Private Sub txtDesc12_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc12.GotFocus
        txtDesc12.SelectAll()
    End Sub

    Private Sub txtDesc13_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc13.GotFocus
        txtDesc13.SelectAll()
    End Sub

    Private Sub txtDesc14_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc14.GotFocus
        txtDesc14.SelectAll()
    End Sub

    Private Sub txtDesc15_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc15.GotFocus
        txtDesc15.SelectAll()
    End Sub

    Private Sub txtDesc16_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc16.GotFocus
        txtDesc16.SelectAll()
    End Sub

    Private Sub txtDesc17_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc17.GotFocus
        txtDesc17.SelectAll()
    End Sub

    Private Sub txtDesc18_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc18.GotFocus
        txtDesc18.SelectAll()
    End Sub

    Private Sub txtDesc19_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc19.GotFocus
        txtDesc19.SelectAll()
    End Sub

    Private Sub txtDesc20_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc20.GotFocus
        txtDesc20.SelectAll()
    End Sub

    Private Sub txtDesc21_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc21.GotFocus
        txtDesc21.SelectAll()
    End Sub

    Private Sub txtDesc22_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc22.GotFocus
        txtDesc22.SelectAll()
    End Sub

    Private Sub txtDesc23_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc23.GotFocus
        txtDesc23.SelectAll()
    End Sub

    Private Sub txtDesc24_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc24.GotFocus
        txtDesc24.SelectAll()
    End Sub

    Private Sub txtDesc25_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc25.GotFocus
        txtDesc25.SelectAll()
    End Sub

    Private Sub txtAckName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAckName.GotFocus
        txtAckName.SelectAll()
    End Sub

    Private Sub txtAckAddress1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAckAddress1.GotFocus
        txtAckAddress1.SelectAll()
    End Sub

    Private Sub txtAckAddress2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAckAddress2.GotFocus
        txtAckAddress2.SelectAll()
    End Sub

    Private Sub txtAckPlace_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAckPlace.GotFocus
        txtAckPlace.SelectAll()
    End Sub

    Private Sub txtDesignation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesignation.GotFocus
        txtDesignation.SelectAll()
    End Sub

    Private Sub mskAckDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskAckDate.GotFocus
        mskAckDate.SelectAll()
    End Sub
    Private Sub txtLeft_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.GotFocus
        txtLeft.SelectAll()
    End Sub

    ''' <summary>
    ''' This also fires when the Load handler fills the box, which is why the Load handler resets
    ''' blnMarginChange afterwards.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.GotFocus
        txtTop.SelectAll()
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Follows the same steps as btnPreview_Click: licence check, margin save, fresh report,
    ''' Populate10G, A4 paper and margins. The difference is that it opens frmPrint instead of
    ''' assigning the report to the preview viewer.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo L1
        Dim Margin As CrystalDecisions.Shared.PageMargins
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        If blnMarginChange = True Then
            Call AddUpdateMargin("Form10G", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form10G.rpt")

        Call Populate10G()

        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

        Margin.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        Margin.topMargin = CInt(Val(txtTop.Text) * 56.7)

        ReportToView.PrintOptions.ApplyPageMargins(Margin)
        ' No report is passed to frmPrint here; the prepared report is left in the shared
        ' ReportToView.
        frmPrint.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm10G: btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Each of the four buttons swaps to btnImage.Image while the pointer hovers over it, and its
    ''' MouseLeave handler restores btnImage.BackgroundImage, the image set during load.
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

    Private Sub btnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub cboAssesseeList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
