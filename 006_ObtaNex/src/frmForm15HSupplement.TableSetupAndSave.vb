' Sets up the supplementary Form 15H screen and moves its two grids to and from the database, on
' either SQL Server or MySQL depending on blnIsMySql. The load handler styles the form, binds F2
' to start cell editing, sizes the grids and fills the year and country drop-down columns. Every
' read or write first calls CheckBasicDetilsTable and, for saving, CheckIncomeDetailsTable, so the
' tables exist before they are queried. Rows are keyed by assessee number, FY, quarter and return
' type. btnSave_Click writes only grid rows whose column-0 tag is "1", then updates the main
' table's AckNo and reloads. LoadBasicDetails clears those tags after binding, so only rows edited
' afterwards are saved.
Imports System.Data
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports FarPoint.Win.Spread

Imports ICSharpCode.SharpZipLib.Zip
Imports System.ServiceModel
Imports HtmlAgilityPack
Imports System.Security.Cryptography.X509Certificates

Partial Public Class frmForm15HSupplement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the background image of frmAssesseeIndex's btnImage onto the form, its panels, the
    ''' tab control and every button. Any error is shown in a message box, and control resumes at
    ''' ErrPart, which still clears blnFormChange.
    ''' </summary>
    Private Sub FrmForm15HSupplement_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler
        Me.MdiParent = MDIParent1
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        pnlBasicDetails.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        pnlBasicDetails.BackgroundImageLayout = ImageLayout.Stretch
        pnlIncomeDetails.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        pnlIncomeDetails.BackgroundImageLayout = ImageLayout.Stretch
        tab15H.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab15H.BackgroundImageLayout = ImageLayout.Stretch
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnFillFrom15H.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnGenerateXML.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnImportXML.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnValidateData.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnValidateXml.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDSC.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnAuthorizePerson.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExport15H.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnImportTabDelimitedBasicDetails.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnImportTabDelimitedIncomeDetails.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnUploadForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        ' The new InputMap is replaced at once by each grid's own map. Only the F2 binding to
        ' StartEditing is added: the basic grid uses its WhenFocused map and the income grid its
        ' WhenAncestorOfFocused map.
        Dim im As InputMap = New InputMap()
        im = sprBasicDetails.GetInputMap(InputMapMode.WhenFocused)
        im.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

        im = sprIncomeDetails.GetInputMap(InputMapMode.WhenAncestorOfFocused)
        im.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

        ' Each panel is 10 pixels narrower than the tab control, and each grid 10 narrower than
        ' its panel. For example, a 1000-wide tab gives 990-wide panels and 980-wide grids.
        pnlBasicDetails.Width = tab15H.Width - 10
        sprBasicDetails.Width = pnlBasicDetails.Width - 10
        pnlIncomeDetails.Width = tab15H.Width - 10
        sprIncomeDetails.Width = pnlIncomeDetails.Width - 10

        blnFormChange = False
        ' FY and TAN come from the index form's current selection. The FY label then forms part of
        ' every query key used in this file.
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        txtTAN.Text = frmAssesseeIndex.txtTAN.Text
        lblAssesseeName.Text = strAssesseeName
        CheckForm15G15HAuthorizePersonTable()
        Check15HMainTable()
        cboQuarter.SelectedIndex = 0
        cboReturnType.SelectedIndex = 0
        tab15H.SelectedIndex = 0

        'with FY
        Dim cmb As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        ' One combo cell type holding strAYList is shared by columns 8 and 23, which btnSave_Click
        ' saves as PY and LatestAsstYr. MaxDrop limits the open list to 10 visible items.
        cmb.Items = strAYList
        cmb.ListOffset = 0
        cmb.ListWidth = 0
        cmb.MaxDrop = 10
        sprBasicDetails_Sheet1.Columns(8).CellType = cmb
        sprBasicDetails_Sheet1.Columns(23).CellType = cmb

        'with Country
        Dim cmbCountry As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        ' Column 17 gets the country list and is saved as Country. Up to 20 entries show when it
        ' drops down.
        cmbCountry.Items = ClsError.arrCountryList
        cmbCountry.ListOffset = 0
        cmbCountry.ListWidth = 0
        cmbCountry.MaxDrop = 20
        sprBasicDetails_Sheet1.Columns(17).CellType = cmbCountry

        Me.Text = Me.Text & "- " & strAssesseeName
' Reached on success and after an error alike, so the form never opens flagged as changed.
ErrPart:
        blnFormChange = False
        Exit Sub

ErrHandler:
        MsgBox("Error at FrmForm15HSupplement : Form_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrPart
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' On SQL Server, an existing table gets its later columns added, and a missing table is
    ''' created whole. On MySQL, information_schema is searched within strMySQLDBname, with quotes
    ''' in that name doubled.
    ''' </summary>
    Private Sub CheckBasicDetilsTable()
        On Error GoTo ErrHandler
        Dim SQL As String

        DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then
            SQL = "Select * from sys.Tables where name ='TDS_Form15HSupBasicDetail'"
            Dim rd As SqlDataReader = Connect.GetReader(SQL)
            If rd.HasRows Then
                rd.Close()
                ' From here on, errors are skipped instead of reaching ErrHandler, so an ALTER
                ' that fails because the column already exists does not stop the remaining ALTERs.
                On Error Resume Next
                SQL = "Alter Table [TDS_Form15HSupBasicDetail] Add RecordType [nvarchar](20) NULL"
                Connect.RunSqlResumeNext(SQL)
                SQL = "Alter Table [TDS_Form15HSupBasicDetail] Add Aadhar [nvarchar](max) NULL"
                Connect.RunSqlResumeNext(SQL)
                SQL = "Alter Table [TDS_Form15HSupBasicDetail] Add PostOffice [nvarchar](max) NULL"
                Connect.RunSqlResumeNext(SQL)
                SQL = "Alter Table [TDS_Form15HSupBasicDetail] Add Country [nvarchar](max) NULL"
                Connect.RunSqlResumeNext(SQL)

                ' The table already exists, so the CREATE below is skipped.
                Exit Sub
            Else
                rd.Close()

                ' ID is an identity column and the clustered primary key. The other columns match
                ' the fields btnSave_Click and LoadBasicDetails use by name.
                SQL = "CREATE TABLE [dbo].[TDS_Form15HSupBasicDetail]([ID] [bigint] IDENTITY(1,1) NOT NULL," &
            "[AssesseeNo] [bigint] NOT NULL," &
            "[FY] [nvarchar](20) NOT NULL," &
            "[Quarter] [nvarchar](10) NULL," &
            "[ReturnType] [nvarchar](10) NULL," &
            "[RecordType] [nvarchar](20) NULL," &
            "[SNO] [bigint] NULL," &
            "[UIN] [nvarchar](125) NULL," &
            "[AssesseeName] [nvarchar](max) NULL," &
            "[PAN] [nvarchar](50) NULL," &
            "[DOB] [nvarchar](20) NULL," &
            "[Aadhar] [nvarchar](max) NULL," &
            "[PY] [nvarchar](10) NULL," &
            "[Flat] [nvarchar](200) NULL," &
            "[Road] [nvarchar](200) NULL," &
            "[Premises] [nvarchar](200) NULL," &
            "[Area] [nvarchar](200) NULL," &
            "[Town] [nvarchar](200) NULL," &
            "[State] [nvarchar](250) NULL," &
            "[PostOffice] [nvarchar](max) NULL," &
            "[Country] [nvarchar](max) NULL," &
        "[PIN] [nvarchar](10) NULL," &
        "[Email] [nvarchar](max) NULL," &
        "[STDCode] [nvarchar](10) NULL," &
        "[Phone] [nvarchar](50) NULL," &
        "[MobileNo] [nvarchar](50) NULL," &
         "[TaxAssessedFlag] [nvarchar](10) NULL," &
        "[LatestAsstYr] [nvarchar](50) NULL," &
        "[EstimatedInc] [float] NULL," &
        "[EstimatedTotalIncPrvYr] [float] NULL," &
        "[TotalNoOfForm15H] [bigint] NULL," &
        "[AggregateAmtForm15H] [float] NULL," &
        "[DeclarationDate] [nvarchar](20) NULL," &
        "[AmtOfIncPaid] [float] NULL," &
        "[DateIncPaid] [nvarchar](20) NULL," &
         "CONSTRAINT [PK_TDS_Form15HSupBasicDetail] PRIMARY KEY CLUSTERED " &
        "([ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                Connect.RunSql(SQL)

            End If
        Else
            SQL = "SELECT Table_name from information_schema.tables " &
                " Where table_schema = '" & Replace(strMySQLDBname, "'", "''") & "' AND TABLE_NAME = 'TDS_Form15HSupBasicDetail'"
            ' A non-empty table name back from the lookup means the table already exists in that
            ' schema.
            If Connect.Getsqlvalue(SQL, Nothing).ToString <> "" Then
                SQL = "Alter Table TDS_Form15HSupBasicDetail Add COLUMN Aadhar nvarchar(100) NULL"
                Connect.RunSqlResumeNext(SQL)
                SQL = "Alter Table TDS_Form15HSupBasicDetail Add COLUMN PostOffice nvarchar(100) NULL"
                Connect.RunSqlResumeNext(SQL)
                SQL = "Alter Table TDS_Form15HSupBasicDetail Add COLUMN Country nvarchar(100) NULL"
                Connect.RunSqlResumeNext(SQL)
                ' This step is applied only to an existing MySQL table; the CREATE path below
                ' declares ID as AUTO_INCREMENT itself.
                clsCreateTable.AddAutoIcrementinID("TDS_Form15HSupBasicDetail")

                Exit Sub
            Else
                ' IF NOT EXISTS keeps this statement harmless even if the table appears between
                ' the lookup and this call.
                SQL = "CREATE TABLE IF NOT EXISTS TDS_Form15HSupBasicDetail(" &
                "ID bigint NOT NULL AUTO_INCREMENT," &
                "AssesseeNo bigint NOT NULL," &
                "FY nvarchar(20) NOT NULL," &
                "Quarter nvarchar(10) NULL," &
                "ReturnType nvarchar(10) NULL," &
                 "RecordType nvarchar(20) NULL," &
                "SNO bigint NULL," &
                "UIN nvarchar(125) NULL," &
                "AssesseeName nvarchar(500) NULL," &
                "PAN nvarchar(50) NULL," &
                "DOB nvarchar(20) NULL," &
                "Aadhar nvarchar(100) NULL," &
                "PY nvarchar(10) NULL," &
                "Flat nvarchar(200) NULL," &
                "Road nvarchar(200) NULL," &
                "Premises nvarchar(200) NULL," &
                "Area nvarchar(200) NULL," &
                "Town nvarchar(200) NULL," &
                "State nvarchar(250) NULL," &
                "PIN nvarchar(10) NULL," &
                "PostOffice nvarchar(100) NULL," &
                "Country nvarchar(200) NULL," &
                "Email nvarchar(500) NULL," &
                "STDCode nvarchar(10) NULL," &
                "Phone nvarchar(50) NULL," &
                "MobileNo nvarchar(50) NULL," &
                "TaxAssessedFlag nvarchar(10) NULL," &
                "LatestAsstYr nvarchar(50) NULL," &
                "EstimatedInc Double NULL," &
                "EstimatedTotalIncPrvYr Double NULL," &
                "TotalNoOfForm15H bigint NULL," &
                "AggregateAmtForm15H Double NULL," &
                "DeclarationDate nvarchar(20) NULL," &
                "AmtOfIncPaid Double NULL," &
                "DateIncPaid nvarchar(20) NULL ,PRIMARY KEY (`ID`));"

                Connect.RunSql(SQL)
            End If
        End If

ErrPart:
        Exit Sub
ErrHandler:
        MsgBox("Error at FrmForm15HSupplement : CheckBasicDetilsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrPart
    End Sub

    ''' <summary>
    ''' Unlike the basic-details check, this one adds no columns to an existing table. On SQL Server
    ''' it only creates the table when sys.Tables has no row for it. On MySQL it goes straight to
    ''' CREATE TABLE IF NOT EXISTS.
    ''' </summary>
    Private Sub CheckIncomeDetailsTable()
        On Error GoTo ErrHandler
        Dim SQL As String

        DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then
            SQL = "Select * from sys.Tables where name ='TDS_Form15HSupIncomeDetail'"
            Dim rd As SqlDataReader = Connect.GetReader(SQL)
            If rd.HasRows Then
                rd.Close()
                Exit Sub
            Else
                rd.Close()

                SQL = "CREATE TABLE [dbo].[TDS_Form15HSupIncomeDetail]([ID] [bigint] IDENTITY(1,1) NOT NULL," &
                        "[AssesseeNo] [bigint] NOT NULL," &
                        "[FY] [nvarchar](10) NOT NULL," &
                        "[Quarter] [nvarchar](10) NULL," &
                        "[ReturnType] [nvarchar](10) NULL," &
                        "[SrNo] [bigint] NULL," &
                        "[UIN] [nvarchar](125) NULL," &
                        "[IdenficationNum] [nvarchar](125) NULL," &
                        "[NatureofIncome] [nvarchar](max) NULL," &
                        "[Section] [nvarchar](max) NULL," &
                        "[Amount] [float] NULL," &
                         "CONSTRAINT [PK_TDS_Form15HSupIncomeDetail] PRIMARY KEY CLUSTERED " &
                        "([ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                Connect.RunSql(SQL)

            End If
        Else
            SQL = "CREATE TABLE IF NOT EXISTS TDS_Form15HSupIncomeDetail(" &
                "ID bigint NOT NULL AUTO_INCREMENT," &
                "AssesseeNo bigint NOT NULL," &
                "FY nvarchar(10) NOT NULL," &
                "Quarter nvarchar(10) NULL," &
                "ReturnType nvarchar(10) NULL," &
                "SrNo bigint NULL," &
                "UIN nvarchar(125) NULL," &
                "IdenficationNum nvarchar(125) NULL," &
                 "NatureofIncome nvarchar(500) NULL," &
                "Section nvarchar(500) NULL," &
                "Amount Double NULL ,PRIMARY KEY (`ID`));"

            Connect.RunSql(SQL)
        End If
ErrPart:
        Exit Sub
ErrHandler:
        MsgBox("Error at FrmForm15HSupplement : CheckIncomeDetailsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrPart
    End Sub

    ''' <summary>
    ''' Saves both grids for the current assessee, FY, quarter and return type. Existing rows for
    ''' that key are loaded, the edited grid rows are merged in, and each table is written back.
    ''' Then the main row's AckNo is written, and the grids are reloaded through LoadDetails.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        On Error GoTo ErrHandler
        Dim i As Integer
        Dim SQL As String
        Dim tblBasicDetail As DataTable
        Dim rowData As DataRow
        Dim lngID As Long

        ' Both table checks run before the SELECTs below, so a first save on a fresh database
        ' finds both tables.
        DataGateway.CheckDatabaseConnection()
        CheckBasicDetilsTable()
        CheckIncomeDetailsTable()

        tblBasicDetail = New DataTable
        ' lblAssesseeNo.Text is placed unquoted, so it must hold a number. The text values have
        ' single quotes doubled before being quoted.
        SQL = "Select * from TDS_Form15HSupBasicDetail where AssesseeNo=" & lblAssesseeNo.Text & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'"
        tblBasicDetail = Connect.GetTable(SQL)

        'Save Basic Sheet
        For i = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
            ' Only rows whose column-0 tag is "1" are written. Column 0 holds the database ID:
            ' blank or 0 (Val gives 0) means a new row, anything else means that loaded row is
            ' updated.
            If sprBasicDetails_Sheet1.Cells(i, 0).Tag = "1" Then
                lngID = Val(sprBasicDetails_Sheet1.Cells(i, 0).Value)
                If lngID = 0 Then
                    rowData = tblBasicDetail.NewRow
                Else
                    ' Select returns only rows loaded for the current key. An ID not among them
                    ' indexes an empty array, the error jumps to ErrHandler, and none of the later
                    ' writes run.
                    rowData = tblBasicDetail.Select("ID=" & lngID.ToString)(0)
                End If

                rowData.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                rowData.Item("FY") = lblFY.Text
                rowData.Item("Quarter") = cboQuarter.Text
                rowData.Item("ReturnType") = cboReturnType.Text
                ' Original returns always store a blank RecordType; any other return type takes it
                ' from grid column 1.
                If cboReturnType.Text = "Original" Then
                    rowData.Item("RecordType") = ""
                Else
                    rowData.Item("RecordType") = sprBasicDetails_Sheet1.Cells(i, 1).Text
                End If
                ' Numeric cells go through Val, so a blank or non-numeric cell is stored as 0.
                rowData.Item("SNO") = Val(sprBasicDetails_Sheet1.Cells(i, 2).Value)
                rowData.Item("UIN") = sprBasicDetails_Sheet1.Cells(i, 3).Text
                rowData.Item("AssesseeName") = sprBasicDetails_Sheet1.Cells(i, 4).Text
                rowData.Item("PAN") = sprBasicDetails_Sheet1.Cells(i, 5).Text
                rowData.Item("DOB") = sprBasicDetails_Sheet1.Cells(i, 6).Text
                rowData.Item("Aadhar") = sprBasicDetails_Sheet1.Cells(i, 7).Text
                rowData.Item("PY") = sprBasicDetails_Sheet1.Cells(i, 8).Text
                rowData.Item("Flat") = sprBasicDetails_Sheet1.Cells(i, 9).Text
                rowData.Item("Road") = sprBasicDetails_Sheet1.Cells(i, 10).Text
                rowData.Item("Premises") = sprBasicDetails_Sheet1.Cells(i, 11).Text
                rowData.Item("Area") = sprBasicDetails_Sheet1.Cells(i, 12).Text
                rowData.Item("Town") = sprBasicDetails_Sheet1.Cells(i, 13).Text
                ' In the grid, PIN, PostOffice, State and Country sit in columns 14 to 17. That
                ' order differs from the table's, which does not matter because fields are set by
                ' name.
                rowData.Item("PIN") = sprBasicDetails_Sheet1.Cells(i, 14).Text
                rowData.Item("PostOffice") = sprBasicDetails_Sheet1.Cells(i, 15).Text
                rowData.Item("State") = sprBasicDetails_Sheet1.Cells(i, 16).Text
                rowData.Item("Country") = sprBasicDetails_Sheet1.Cells(i, 17).Text
                rowData.Item("Email") = sprBasicDetails_Sheet1.Cells(i, 18).Text
                rowData.Item("STDCode") = sprBasicDetails_Sheet1.Cells(i, 19).Text
                rowData.Item("Phone") = sprBasicDetails_Sheet1.Cells(i, 20).Text
                rowData.Item("MobileNo") = sprBasicDetails_Sheet1.Cells(i, 21).Text
                rowData.Item("TaxAssessedFlag") = sprBasicDetails_Sheet1.Cells(i, 22).Text
                rowData.Item("LatestAsstYr") = sprBasicDetails_Sheet1.Cells(i, 23).Text
                rowData.Item("EstimatedInc") = Val(sprBasicDetails_Sheet1.Cells(i, 24).Value)
                rowData.Item("EstimatedTotalIncPrvYr") = Val(sprBasicDetails_Sheet1.Cells(i, 25).Value)
                rowData.Item("TotalNoOfForm15H") = Val(sprBasicDetails_Sheet1.Cells(i, 26).Value)
                rowData.Item("AggregateAmtForm15H") = Val(sprBasicDetails_Sheet1.Cells(i, 27).Value)
                rowData.Item("DeclarationDate") = sprBasicDetails_Sheet1.Cells(i, 28).Text
                rowData.Item("AmtOfIncPaid") = Val(sprBasicDetails_Sheet1.Cells(i, 29).Value)
                rowData.Item("DateIncPaid") = sprBasicDetails_Sheet1.Cells(i, 30).Text
                ' Only new rows are added to the table. Rows found by ID are changed in place and
                ' so are picked up as modifications.
                If lngID = 0 Then tblBasicDetail.Rows.Add(rowData)
            End If
        Next
        ' The table goes to Connect.UpdateDataSet along with the SELECT it was loaded from.
        Connect.UpdateDataSet(SQL, tblBasicDetail)

        'Save IncomeDetails
        tblBasicDetail = New DataTable
        SQL = "Select * from TDS_Form15HSupIncomeDetail where AssesseeNo=" & lblAssesseeNo.Text & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'"
        tblBasicDetail = Connect.GetTable(SQL)

        For i = 0 To sprIncomeDetails_Sheet1.NonEmptyRowCount - 1
            If sprIncomeDetails_Sheet1.Cells(i, 0).Tag = "1" Then

                lngID = Val(sprIncomeDetails_Sheet1.Cells(i, 0).Value)
                If lngID = 0 Then
                    rowData = tblBasicDetail.NewRow
                Else
                    rowData = tblBasicDetail.Select("ID=" & lngID.ToString)(0)
                End If
                rowData.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                rowData.Item("FY") = lblFY.Text
                rowData.Item("Quarter") = cboQuarter.Text
                rowData.Item("ReturnType") = cboReturnType.Text
                ' SrNo comes from the grid position, not a cell, so the row at index 2 is stored
                ' as SrNo 3. Column 2 is not read. Column 4 goes to Section and column 5 to
                ' NatureofIncome.
                rowData.Item("SrNo") = (i + 1).ToString
                rowData.Item("UIN") = sprIncomeDetails_Sheet1.Cells(i, 1).Text
                rowData.Item("IdenficationNum") = sprIncomeDetails_Sheet1.Cells(i, 3).Text
                rowData.Item("Section") = sprIncomeDetails_Sheet1.Cells(i, 4).Text
                rowData.Item("NatureofIncome") = sprIncomeDetails_Sheet1.Cells(i, 5).Text
                rowData.Item("Amount") = Val(sprIncomeDetails_Sheet1.Cells(i, 6).Value)

                If lngID = 0 Then tblBasicDetail.Rows.Add(rowData)
            End If
        Next
        Connect.UpdateDataSet(SQL, tblBasicDetail)

        tblBasicDetail = New DataTable
        ' The main table holds one row per key. If none exists, a row with the key and AckNo is
        ' added; otherwise only the first row's AckNo is replaced.
        SQL = "Select * from TDS_Form15HSupMain where AssesseeNo=" & lblAssesseeNo.Text & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'"
        tblBasicDetail = Connect.GetTable(SQL)
        If tblBasicDetail.Rows.Count = 0 Then
            rowData = tblBasicDetail.NewRow
            rowData.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowData.Item("FY") = lblFY.Text
            rowData.Item("Quarter") = cboQuarter.Text
            rowData.Item("ReturnType") = cboReturnType.Text
            rowData.Item("AckNo") = txtAckNo.Text.Trim
            tblBasicDetail.Rows.Add(rowData)
        Else
            rowData = tblBasicDetail.Rows(0)
            rowData.Item("AckNo") = txtAckNo.Text.Trim
        End If
        Connect.UpdateDataSet(SQL, tblBasicDetail)

        ' The grids are reloaded from the database, and the change flag is cleared after that
        ' call, whatever the reload sets.
        LoadDetails()
        blnFormChange = False
        MsgBox("Data Saved Successfully", MsgBoxStyle.OkOnly)
ErrPart:
        Exit Sub

ErrHandler:
        MsgBox("Error at FrmForm15HSupplement : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrPart
    End Sub


    ''' <summary>
    ''' Fills the basic-details grid for the selected FY, quarter and return type. How it fills the
    ''' grid depends on the return type and on whether saved rows exist.
    ''' </summary>
    Private Sub LoadBasicDetails()
        On Error GoTo ErrHandler
        Dim SQL As String
        Dim tblBasicDetail As New DataTable
        Dim lngLinesChanged As Integer
        Dim i As Integer

        DataGateway.CheckDatabaseConnection()
        ' The table check runs even when a selector is empty, because the empty-selector exits
        ' come after it.
        CheckBasicDetilsTable()

        If lblFY.Text = "" Then Exit Sub
        If cboQuarter.Text = "" Then Exit Sub
        If cboReturnType.Text = "" Then Exit Sub

        SQL = "Select ID,RecordType,SNO,UIN,AssesseeName,PAN,DOB,Aadhar,PY,Flat,Road,Premises,Area,Town,PIN,PostOffice,State,Country,Email,STDCode,Phone,MobileNo,TaxAssessedFlag,LatestAsstYr, EstimatedInc, EstimatedTotalIncPrvYr, TotalNoOfForm15H, AggregateAmtForm15H,DeclarationDate,AmtOfIncPaid,DateIncPaid from TDS_Form15HSupBasicDetail where AssesseeNo=" & lblAssesseeNo.Text & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'"
        tblBasicDetail = Connect.GetTable(SQL)
        ' A Revised return with saved rows, or any Original return (even one with no rows), resets
        ' the grid and binds the query result. A Revised return with no saved rows, or any other
        ' return type, falls to the last branch and keeps the grid's current contents.
        If tblBasicDetail.Rows.Count > 0 And cboReturnType.Text = "Revised" Then
            ' Setting RowCount to 0 first drops the old rows. Resizing to 50 then gives a fresh
            ' grid before the data source is bound.
            sprBasicDetails_Sheet1.RowCount = 0
            sprBasicDetails_Sheet1.RowCount = 50
            sprBasicDetails_Sheet1.DataSource = tblBasicDetail
            ' One row is added after binding, and the loop then clears every tag so loaded rows
            ' count as unchanged until edited. Each row's height is set to its preferred height so
            ' longer text fits.
            sprBasicDetails_Sheet1.RowCount += 1
            For i = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                sprBasicDetails_Sheet1.Cells(i, 0).Tag = ""
                lngLinesChanged = sprBasicDetails_Sheet1.Rows(i).GetPreferredHeight
                sprBasicDetails_Sheet1.Rows(i).Height = lngLinesChanged
            Next
            PopulateUIN()
        ElseIf cboReturnType.Text = "Original" Then
            sprBasicDetails_Sheet1.RowCount = 0
            sprBasicDetails_Sheet1.RowCount = 50
            sprBasicDetails_Sheet1.DataSource = tblBasicDetail
            sprBasicDetails_Sheet1.RowCount += 1
            For i = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                sprBasicDetails_Sheet1.Cells(i, 0).Tag = ""
                lngLinesChanged = sprBasicDetails_Sheet1.Rows(i).GetPreferredHeight
                sprBasicDetails_Sheet1.Rows(i).Height = lngLinesChanged
            Next
            PopulateUIN()
        Else
            ' Every non-empty row is tagged "1", and its column-0 ID is cleared. Val then gives 0
            ' in btnSave_Click, so the rows on screen are inserted as new rows under the current
            ' return type.
            lblStatus.Text = "Data Copied from Original Return"
            For i = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                sprBasicDetails_Sheet1.Cells(i, 0).Tag = "1"
                sprBasicDetails_Sheet1.Cells(i, 0).Text = ""
            Next

        End If
ErrPart:
        ' Runs on every path, including errors and the early exits for empty selectors, so loading
        ' always leaves the form marked unchanged.
        blnFormChange = False
        Exit Sub

ErrHandler:
        MsgBox("Error at FrmForm15HSupplement : LoadBasicDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrPart
    End Sub


End Class
