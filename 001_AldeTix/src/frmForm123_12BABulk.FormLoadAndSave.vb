' Lets a user keep, per assessee and financial year, a grid of employees with their salary
' figures, and a second grid of detail lines for each employee. On load, the form copies employer
' details from frmAssesseeIndex, makes sure both tables exist on SQL Server or MySQL, and binds
' the master grid. Saving reads the matching database rows, updates those whose key sits in grid
' column 0, appends the rest, writes through UpdateDataSet and reloads. A column 8 button on a
' saved master row passes its LinkId and PAN to the details panel, whose load and save work the
' same way keyed on ID and LinkID.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Public Class frmForm123_12BABulk
    Inherits System.Windows.Forms.Form

    Private Sub frmForm123_12BABulk_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        ' Hyphens become underscores, so a year label "A-B" gives "A_B".
        strTaxYear = lblFY.Text.Replace("-", "_")
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Me.Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.Panel1.BackgroundImageLayout = ImageLayout.Stretch

        Me.Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.Panel2.BackgroundImageLayout = ImageLayout.Stretch

        ' Both table checks must run before LoadForm123_12BABulkMaster further down, which queries
        ' the master table.
        CheckForm123_12BABulkMasterTable()
        CheckForm123_12BABulkDetailsTable()
        Me.btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDetailsClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDetailsSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnFillForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnImportTabDelimitedFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        grpMain.Visible = True
        grpMain.BringToFront()
        grpMain.Width = Me.Panel1.Width

        txtEmployerName.Text = strAssesseeName
        txtTAN.Text = frmAssesseeIndex.txtTAN.Text
        txtPAN1.Text = frmAssesseeIndex.txtPAN.Text
        txtFY.Text = frmAssesseeIndex.cboFY.Text
        ' The address is built from flat, premises, road and area in that order; each non-empty
        ' part is added, with ", " only when text is already present, so Flat "12" and Road "Main"
        ' give "12, Main".
        txtEmployerAddress.Text = ""
        If frmAssesseeIndex.txtFlat.Text <> "" Then
            txtEmployerAddress.Text = frmAssesseeIndex.txtFlat.Text
        End If
        If frmAssesseeIndex.txtPremises.Text <> "" Then
            If txtEmployerAddress.Text = "" Then
                txtEmployerAddress.Text = frmAssesseeIndex.txtPremises.Text
            Else
                txtEmployerAddress.Text = txtEmployerAddress.Text + ", " + frmAssesseeIndex.txtPremises.Text
            End If
        End If
        If frmAssesseeIndex.txtRoad.Text <> "" Then
            If txtEmployerAddress.Text = "" Then
                txtEmployerAddress.Text = frmAssesseeIndex.txtRoad.Text
            Else
                txtEmployerAddress.Text = txtEmployerAddress.Text + ", " + frmAssesseeIndex.txtRoad.Text
            End If
        End If
        If frmAssesseeIndex.txtArea.Text <> "" Then
            If txtEmployerAddress.Text = "" Then
                txtEmployerAddress.Text = frmAssesseeIndex.txtArea.Text
            Else
                txtEmployerAddress.Text = txtEmployerAddress.Text + ", " + frmAssesseeIndex.txtArea.Text
            End If
        End If

        ' The city, district and PIN block is added only when the PIN box holds something other
        ' than its six underscore placeholders; city and district are then included even if empty,
        ' joined by "," without a space.
        If frmAssesseeIndex.mskPIN.Text <> "" And frmAssesseeIndex.mskPIN.Text <> "______" Then
            If txtEmployerAddress.Text = "" Then
                txtEmployerAddress.Text = frmAssesseeIndex.txtCity.Text + "," + frmAssesseeIndex.txtDistrict.Text + ", Pin-" + frmAssesseeIndex.mskPIN.Text
            Else
                txtEmployerAddress.Text = txtEmployerAddress.Text + ", " + frmAssesseeIndex.txtCity.Text + "," + frmAssesseeIndex.txtDistrict.Text + ", Pin-" + frmAssesseeIndex.mskPIN.Text
            End If
        End If

        txtPRName.Text = frmAssesseeIndex.txtPRNAme.Text
        txtPRFatherName.Text = frmAssesseeIndex.txtPRFatherName.Text
        txtDesignation.Text = frmAssesseeIndex.txtPRDesignation.Text
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        ' Today's date is shown day first, as dd/MM/yyyy.
        mskDate.Text = Date.Today.ToString("dd/MM/yyyy")
        LoadForm123_12BABulkMaster()

        ' The fill-from-computation button is shown only when blnETDSCorporate is set.
        If blnETDSCorporate = True Then
            btnFillFromComputation.Visible = True
        Else
            btnFillFromComputation.Visible = False
        End If
        Dim Left As Short
        Dim Top As Short
        ' GetMargin fills Left and Top by reference with the stored margins for this report name.
        Report.GetMargin("Form123_12BABulk", Left, Top)
        txtLeft.Text = Left
        txtTop.Text = Top
        blnMarginChange = False

        Me.Text = Me.Text + "- " + strAssesseeName
        ' Sized after grpMain takes Panel1's width, leaving 10 pixels of room.
        sprPerquisitesMaster.Width = grpMain.Width - 10
    End Sub

    Private Sub CheckForm123_12BABulkMasterTable()
        ' Any untrapped error jumps to ErrPart, which leaves the method without reporting it.
        On Error GoTo ErrPart
        Dim strSQL As String
        Dim strTable As String
        strTable = "TDS_Form123_12BABulkMaster"
        If blnIsMySql = False Then
            CheckDatabaseConnection()
            strSQL = "Select * from sys.Tables where name ='" & strTable & "'"
            Dim myReader As SqlDataReader = GetReader(strSQL)
            ' When the table already exists, SrNo and Aadharno are added for tables created
            ' without them; Resume Next and RunSqlResumeNext let the ALTER fail quietly when the
            ' column is already there.
            If myReader.HasRows Then
                myReader.Close()
                On Error Resume Next
                strSQL = "Alter Table [" & strTable & "] Add [SrNo] [bigint] NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table [" & strTable & "] Add [Aadharno] [nvarchar](20) NULL"
                RunSqlResumeNext(strSQL)
                Exit Sub
            End If
            myReader.Close()
            ' The new table carries SrNo and Aadharno from the start, with LinkId as an identity
            ' key that the grids use as the row id.
            strSQL = "CREATE TABLE [dbo].[" & strTable & "](" & _
                     "[LinkId] [bigint] IDENTITY(1,1) NOT NULL," & _
                     "[AssesseeNo] [bigint] NULL," & _
                     "[FY] [nvarchar](20) NULL," & _
                     "[PAN] [nvarchar](20) NULL," & _
                     "[EmployeeName] [nvarchar](150) NULL," & _
                     "[IncomeSalary] [float] NULL," & _
                     "[TDSSalary] [float] NULL," & _
                     "[TaxPaidEmployer] [float] NULL," & _
                     "[DateofPayment] [nvarchar](20) NULL," & _
                     "[EmployeeDesignation] [nvarchar](100) NULL," & _
                     "[IsDirector] [nvarchar](10) NULL," & _
                     "[Aadharno] [" & "nvarchar](20)" & " NULL," & _
                     "[SrNo] [bigint] NULL," & _
                     "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED " & _
                        "([LinkId] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            RunSql(strSQL)
        Else
            ' On MySQL, existence is checked in information_schema for the current database, with
            ' its name's quotes doubled; a non-empty result means the table exists.
            strSQL = "SELECT Table_name from information_schema.tables  Where table_schema = '" & Replace(strMySQLDBname, "'", "''") & "' AND  TABLE_NAME ='" & strTable & "' "
            If Getsqlvalue(strSQL, Nothing).ToString <> "" Then
                On Error Resume Next
                strSQL = "Alter Table " & strTable & " Add column SrNo bigint NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table " & strTable & " Add Aadharno " & "nvarchar(20)" & " NULL"
                RunSqlResumeNext(strSQL)
                Exit Sub
            End If
            ' IF NOT EXISTS keeps this from failing if the table appeared after the check above.
            strSQL = "CREATE TABLE  IF NOT EXISTS " & strTable & "(" & _
                            "LinkId bigint NOT NULL AUTO_INCREMENT," & _
                            "AssesseeNo bigint NULL," & _
                            "FY nvarchar(20)" & " NULL," & _
                            "PAN nvarchar(20)" & " NULL," & _
                            "EmployeeName nvarchar(150)" & " NULL," & _
                            "IncomeSalary Double NULL," & _
                            "TDSSalary Double NULL," & _
                            "TaxPaidEmployer Double NULL," & _
                            "DateofPayment nvarchar(20)" & " NULL," & _
                            "EmployeeDesignation nvarchar(100)" & " NULL," & _
                            "IsDirector nvarchar(10)" & " NULL," & _
                            "Aadharno nvarchar(20)" & " NULL," & _
                            "SrNo bigint" & " NULL," & _
                            "PRIMARY KEY (`LinkId`));"
            RunSql(strSQL)
        End If
' Both normal completion and any trapped error reach this label and leave.
ErrPart:
        Exit Sub
        MsgBox("Error at Form123_12BABulk: CheckForm123_12BABulkMasterTable " + vbCrLf + Err.Description, MsgBoxStyle.Information)
        Resume ErrPart
    End Sub

    ''' <summary>
    ''' Unlike the master check, an existing details table is left untouched and errors are not
    ''' trapped here.
    ''' </summary>
    Private Sub CheckForm123_12BABulkDetailsTable()
        Dim strSQL As String
        Dim strTable As String
        strTable = "TDS_Form123_12BABulkDetails"
        If blnIsMySql = False Then
            CheckDatabaseConnection()
            strSQL = "Select * from sys.Tables where name ='" & strTable & "'"
            Dim myReader As SqlDataReader = GetReader(strSQL)
            If myReader.HasRows Then
                myReader.Close()
                Exit Sub
            End If
            myReader.Close()

            ' Prerequisite is nvarchar(max) here but nvarchar(1000) in the MySQL branch; LinkID
            ' ties each detail line to a master LinkId.
            strSQL = "CREATE TABLE [dbo].[" & strTable & "](" & _
                     "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                     "[AssesseeNo] [bigint] NULL," & _
                     "[FY] [nvarchar](10) NULL," & _
                     "[PAN] [nvarchar](20) NULL," & _
                     "[SrNo] [bigint] NULL," & _
                     "[Prerequisite] [nvarchar](max) NULL," & _
                     "[Value] [float] NULL," & _
                     "[Amount] [float] NULL," & _
                     "[PrerequisiteAmount] [float] NULL," & _
                     "[LinkID] [bigint] NULL," & _
                    "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED " & _
                        "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            RunSql(strSQL)
        Else
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTable & "(" & _
                     "ID bigint NOT NULL AUTO_INCREMENT," & _
                    "AssesseeNo bigint NULL," & _
                     "FY" & " nvarchar(10)" & " NULL," & _
                     "PAN" & " nvarchar(20)" & " NULL," & _
                     "SrNo" & " bigint NULL," & _
                     "Prerequisite" & " nvarchar(1000)" & " NULL," & _
                     "Value" & " Double NULL," & _
                     "Amount" & " Double NULL," & _
                     "PrerequisiteAmount" & " Double NULL," & _
                     "LinkID" & " bigint" & " NULL,PRIMARY KEY (`ID`));"
            RunSql(strSQL)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Private Sub btnSave_Click_2(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveForm123_12BABulkMaster()
    End Sub
    ''' <summary>
    ''' Grid columns map to fields by position as bound by LinkLoadForm123_12BABulkMaster: 0 LinkId,
    ''' 1 name, 2 PAN, 3 Aadhaar, 7 designation, 9 to 11 amounts, 12 payment date, 13 director flag;
    ''' columns 4, 5, 6 and 8 are not saved.
    ''' </summary>
    Private Sub SaveForm123_12BABulkMaster()
        Dim strSQL As String
        Dim Row As System.Data.DataRow
        Dim i As Integer, Id As Long

        ' The same query string is passed to UpdateDataSet below, so only rows of this assessee
        ' and year are read and written.
        strSQL = "Select LinkId, AssesseeNo,FY,PAN,Aadharno,EmployeeName,'',IncomeSalary,TDSSalary,TaxPaidEmployer,DateofPayment,EmployeeDesignation,IsDirector " & _
                 "From TDS_Form123_12BABulkMaster Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " and FY='" & Replace(txtFY.Text, "'", "''") & "' " & _
                 "Order By AssesseeNo,FY,LinkId"
        Dim dt As DataTable = GetTable(strSQL)

        ' NonEmptyRowCount stops at the last filled row, so blank padding rows after it are not
        ' saved.
        For i = 0 To sprPerquisitesMaster_Sheet1.NonEmptyRowCount - 1
            ' Val of an empty cell gives 0, marking a new row; a LinkId such as 15 picks the
            ' loaded row with LinkId 15, which must exist in this assessee and year or the index
            ' fails.
            Id = Val(sprPerquisitesMaster_Sheet1.Cells(i, 0).Value)
            If Id = 0 Then
                Row = dt.NewRow
            Else
                Row = dt.Select("LinkId=" & Id.ToString)(0)
            End If
            ' Fields are set by column name, so the differing column order of the two queries does
            ' not matter here.
            Row("AssesseeNo") = Val(lblAssesseeNo.Text)
            Row("FY") = txtFY.Text
            Row("EmployeeName") = sprPerquisitesMaster_Sheet1.Cells(i, 1).Text
            Row("PAN") = sprPerquisitesMaster_Sheet1.Cells(i, 2).Text
            Row("Aadharno") = sprPerquisitesMaster_Sheet1.Cells(i, 3).Text
            Row("EmployeeDesignation") = sprPerquisitesMaster_Sheet1.Cells(i, 7).Text
            Row("IncomeSalary") = Val(sprPerquisitesMaster_Sheet1.Cells(i, 9).Value)
            Row("TDSSalary") = Val(sprPerquisitesMaster_Sheet1.Cells(i, 10).Value)
            Row("TaxPaidEmployer") = Val(sprPerquisitesMaster_Sheet1.Cells(i, 11).Value)
            Row("DateofPayment") = sprPerquisitesMaster_Sheet1.Cells(i, 12).Text
            Row("IsDirector") = sprPerquisitesMaster_Sheet1.Cells(i, 13).Text
            If Id = 0 Then
                dt.Rows.Add(Row)
            End If
        Next

        UpdateDataSet(strSQL, dt)

        MsgBox("Data Saved Successfully", MsgBoxStyle.OkOnly)

        ' Reloading puts the generated LinkId of new rows into column 0; without it a second save
        ' would insert those rows again.
        LoadForm123_12BABulkMaster()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Binds the master grid to this assessee and year; the blank literal columns keep the grid
    ''' positions used by the save and the column 8 button.
    ''' </summary>
    Private Sub LoadForm123_12BABulkMaster()
        Dim strSQL As String
        strSQL = "Select LinkId,EmployeeName,PAN,Aadharno,'','','',EmployeeDesignation,'',IncomeSalary,TDSSalary,TaxPaidEmployer,DateofPayment,IsDirector " & _
                     "From TDS_Form123_12BABulkMaster  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY='" & Replace(txtFY.Text, "'", "''") & "' Order By LinkId"
        Dim dt As DataTable = GetTable(strSQL)
        ' Clearing rows before binding drops rows from an earlier load.
        sprPerquisitesMaster_Sheet1.RowCount = 0
        sprPerquisitesMaster_Sheet1.DataSource = dt
        ' With fewer than 5 saved rows the grid is padded to 10 so blank rows are ready for entry;
        ' with 5 or more no padding is added and the Advance handler supplies new rows.
        If dt.Rows.Count < 5 Then
            sprPerquisitesMaster_Sheet1.RowCount = 10
        End If
    End Sub

    ''' <summary>
    ''' Hides the details panel and returns to the master group without saving.
    ''' </summary>
    Private Sub btnDetailsClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDetailsClose.Click
        pnlperdtls.Visible = False
        grpMain.Visible = True
        grpMain.BringToFront()
    End Sub
    Private Sub btnDetailsSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDetailsSave.Click
        SaveForm123_12BABulkDetails()
    End Sub
    ''' <summary>
    ''' Works like the master save, but keyed on ID and limited to the master row whose LinkId is in
    ''' lblLinkID.
    ''' </summary>
    Private Sub SaveForm123_12BABulkDetails()
        Dim dt As New DataTable
        Dim strSQL As String
        ' Select * brings every column, and the same query is reused by UpdateDataSet below.
        strSQL = "Select * From TDS_Form123_12BABulkDetails Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY ='" & Replace(txtFY.Text, "'", "''") & "' And LinkID =" & Val(lblLinkID.Text) & " Order by SrNo"
        dt = GetTable(strSQL)

        Dim Row As DataRow
        Dim i As Integer
        Dim Id As Long
        For i = 0 To sprDetailsOfPerquisites_Sheet1.NonEmptyRowCount - 1
            ' A row with an empty ID cell is added as new; a non-zero ID must match a loaded
            ' detail row of this LinkID.
            Id = Val(sprDetailsOfPerquisites_Sheet1.Cells(i, 0).Value)
            If Id = 0 Then
                Row = dt.NewRow
            Else
                Row = dt.Select("Id=" & Id.ToString)(0)
            End If
            Row("AssesseeNo") = Val(lblAssesseeNo.Text)
            Row("FY") = txtFY.Text
            ' SrNo is rewritten from the grid position on each save, so the Order by SrNo on load
            ' returns lines in the order last saved.
            Row("SrNo") = i + 1
            Row("Prerequisite") = sprDetailsOfPerquisites_Sheet1.Cells(i, 1).Text
            ' txtPAN holds the PAN copied from the master row when the details panel was opened.
            Row("PAN") = txtPAN.Text
            Row("Value") = Val(sprDetailsOfPerquisites_Sheet1.Cells(i, 2).Value)
            Row("Amount") = Val(sprDetailsOfPerquisites_Sheet1.Cells(i, 3).Value)
            Row("PrerequisiteAmount") = Val(sprDetailsOfPerquisites_Sheet1.Cells(i, 4).Value)
            Row("LinkID") = Val(lblLinkID.Text)
            If Id = 0 Then
                dt.Rows.Add(Row)
            End If
        Next
        UpdateDataSet(strSQL, dt)
        MsgBox("Data Saved Successfully", MsgBoxStyle.OkOnly)
        ' Reloading brings the new IDs into column 0 so a repeat save updates rather than inserts.
        LoadForm123_12BABulkDetails()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Loads the detail lines of the master row in lblLinkID; the grid columns are ID,
    ''' Prerequisite, Value, Amount and PrerequisiteAmount.
    ''' </summary>
    Private Sub LoadForm123_12BABulkDetails()
        Dim dt As New DataTable
        Dim strSQL As String
        strSQL = "Select ID,Prerequisite,Value,Amount,PrerequisiteAmount From TDS_Form123_12BABulkDetails Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY ='" & Replace(txtFY.Text, "'", "''") & "' And LinkID =" & Val(lblLinkID.Text) & " Order by SrNo"
        dt = GetTable(strSQL)
        ' Saved lines replace the grid contents, padded to 10 rows when fewer than 5 exist.
        If dt.Rows.Count > 0 Then
            sprDetailsOfPerquisites_Sheet1.RowCount = 0
            sprDetailsOfPerquisites_Sheet1.DataSource = dt
            If dt.Rows.Count < 5 Then
                sprDetailsOfPerquisites_Sheet1.RowCount = 10
            End If
        Else
            ' With no saved lines, columns 2 to 4 and the ID column are cleared while column 1
            ' keeps its text, so every row saves as new.
            sprDetailsOfPerquisites_Sheet1.ClearRange(0, 2, sprDetailsOfPerquisites_Sheet1.RowCount, 3, True)
            sprDetailsOfPerquisites_Sheet1.ClearRange(0, 0, sprDetailsOfPerquisites_Sheet1.RowCount, 1, True)
        End If
        ' The total row (the second-last) is tinted after every load, bound or cleared.
        sprDetailsOfPerquisites_Sheet1.Rows(sprDetailsOfPerquisites_Sheet1.RowCount - 2).BackColor = Color.FromArgb(195, 225, 255)
    End Sub

    ''' <summary>
    ''' When the user moves forward past the last cell, one row is appended so entry can continue.
    ''' </summary>
    Private Sub sprPerquisitesMaster_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprPerquisitesMaster.Advance
        If e.AdvanceNext = True Then
            sprPerquisitesMaster_Sheet1.RowCount = sprPerquisitesMaster_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprPerquisitesMaster_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles sprPerquisitesMaster.ButtonClicked
        ' Column 8 is the button column, matching the last blank field in the load query.
        If e.Column = 8 Then
            ' Only a row with a saved LinkId can open details, since detail lines are stored
            ' against that key.
            If Val(sprPerquisitesMaster_Sheet1.Cells(e.Row, 0).Value) > 0 Then
                lblLinkID.Text = Val(sprPerquisitesMaster_Sheet1.Cells(e.Row, 0).Value).ToString
                txtPAN.Text = sprPerquisitesMaster_Sheet1.Cells(e.Row, 2).Text
                LoadForm123_12BABulkDetails()
                ' The panel sits 50 pixels below the form's top and is 50 pixels smaller than the
                ' form each way; the grid is 50 pixels smaller than the panel.
                pnlperdtls.Location = New Point(0, 50)
                pnlperdtls.Size = New Point(Me.Width - 50, Me.Height - 50)
                pnlperdtls.Visible = True
                pnlperdtls.BringToFront()
                sprDetailsOfPerquisites.Width = pnlperdtls.Width - 50
                sprDetailsOfPerquisites.Height = pnlperdtls.Height - 50

            Else
                MsgBox("First Save the Prequisites Master then Give the Details", MsgBoxStyle.Information)
            End If
        End If
    End Sub

End Class
