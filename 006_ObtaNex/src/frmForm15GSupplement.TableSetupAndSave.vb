' Sets up and saves the Form 15G supplement screen. On load it applies the shared theme image and
' adds F2-to-edit to both spreads. It copies the financial year, TAN and assessee name from
' frmAssesseeIndex and makes sure the four backing tables exist, branching on blnIsMySql between
' SQL Server and MySQL DDL. Saving writes the edited basic-detail rows, the edited income rows and
' the acknowledgement number, each keyed by assessee number, FY, quarter and return type. It then
' calls LoadDetails. Every routine uses On Error GoTo: it shows a message naming the routine, then
' resumes at its exit label, so the steps after a failure are skipped.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Drawing.Image
Imports System.Security.Cryptography.X509Certificates
Imports FarPoint.Win.Spread
Imports System.XML
Imports System.Drawing.Printing

Partial Public Class frmForm15GSupplement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load runs the four table checks before it assigns combo selections and spread cell types.
    ''' Each check traps its own errors, so one failed check does not stop the rest of the load.
    ''' </summary>
    Private Sub FrmForm15GSupplement_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' On any untrapped error the handler resumes at L0, which clears blnFormChange and exits,
        ' so every setup step after the failing one is skipped.
        On Error GoTo err_Renamed
        Me.MdiParent = MDIParent1

        ' When theming is on, every panel, the tab control and every button reuse the single image
        ' from frmAssesseeIndex.btnImage, stretched on the containers.
        If blnNoTheme = False Then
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

            tab15G.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            tab15G.BackgroundImageLayout = ImageLayout.Stretch

            btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

            btnFillFrom15G.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnGenerateXML.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnImportXML.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnValidateData.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnValidateXml.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnDSC.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnAuthorizePerson.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnExport15G.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

            btnImportTabDelimitedBasicDetails.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnImportTabDelimitedIncomeDetails.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnUploadForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        End If

        ' The new InputMap is discarded at once. The spread's own map is fetched and changed in
        ' place. The basic-details spread uses the WhenFocused map and the income spread the
        ' WhenAncestorOfFocused map, so F2 is bound in different focus states for the two grids.
        Dim im As New InputMap
        im = sprBasicDetails.GetInputMap(InputMapMode.WhenFocused)
        im.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

        im = sprIncomeDetails.GetInputMap(InputMapMode.WhenAncestorOfFocused)
        im.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

        ' Each level is 10 pixels narrower than its container: a 1000-pixel tab gives a 990-pixel
        ' panel and a 980-pixel spread.
        pnlBasicDetails.Width = tab15G.Width - 10
        sprBasicDetails.Width = pnlBasicDetails.Width - 10

        pnlIncomeDetails.Width = tab15G.Width - 10
        sprIncomeDetails.Width = pnlIncomeDetails.Width - 10

        blnFormChange = False

        ' lblFY, together with the two combos and lblAssesseeNo, later forms the key that
        ' btnSave_Click filters and stamps every saved row with.
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        txtTAN.Text = frmAssesseeIndex.txtTAN.Text
        lblAssesseeName.Text = strAssesseeName
        ' Each check calls DataGateway.CheckDatabaseConnection itself, so the order of these four
        ' calls does not matter to them.
        CheckForm15G15HAuthorizePersonTable()
        Check15GMainTable()
        CheckBasicDetilsTable()
        CheckIncomeDetailsTable()

        ' Index 0 assumes both combos already hold items; an empty list raises an error and sends
        ' Load to its handler.
        cboQuarter.SelectedIndex = 0
        cboReturnType.SelectedIndex = 0

        tab15G.SelectedIndex = 0

        ' One combo cell type is shared by sheet columns 10 and 25, which btnSave_Click stores as
        ' PY and LatestAsstYr. Both therefore offer the same strAYList entries, showing at most 10
        ' at a time.
        Dim m1 As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        m1.Items = strAYList
        m1.ListOffset = 0
        m1.ListWidth = 0
        m1.MaxDrop = 10
        sprBasicDetails_Sheet1.Columns(10).CellType = m1
        sprBasicDetails_Sheet1.Columns(25).CellType = m1

        ' Column 19 is saved as Country, so its drop-down lists ClsError.arrCountryList, showing
        ' up to 20 entries before scrolling.
        Dim m As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        m.Items = ClsError.arrCountryList
        m.ListOffset = 0
        m.ListWidth = 0
        m.MaxDrop = 20
        sprBasicDetails_Sheet1.Columns(19).CellType = m

        ' The assessee name is appended to the caption once per load; for example, a caption "Form
        ' 15G" becomes "Form 15G- " followed by the name.
        Me.Text = Me.Text & "- " & strAssesseeName

L0:
        ' blnFormChange is cleared here as well as above. Whatever the combo and spread setup did
        ' to the flag, the form therefore opens marked unchanged, on the error path as well.
        blnFormChange = False
        Exit Sub
err_Renamed:
        MsgBox("Error at FrmForm15GSupplement : Form_Load " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' On SQL Server an existing table gets five ALTER ADD statements on every load, whether or not
    ''' those columns are already present. A missing table is created with the full column set,
    ''' including those five. On MySQL the same pattern is used through information_schema.
    ''' </summary>
    Private Sub CheckBasicDetilsTable()
        On Error GoTo err_Renamed

        Dim strsql As String

        DataGateway.CheckDatabaseConnection()

        If blnIsMySql = False Then
            ' Any returned row means a table with this name exists in sys.Tables; its schema is
            ' not checked.
            strsql = "Select * from sys.Tables where name ='TDS_Form15GSupBasicDetail'"
            Dim oDR As SqlClient.SqlDataReader
            oDR = Connect.GetReader(strsql)

            ' The reader is closed in both branches before more SQL runs. An open SqlDataReader
            ' blocks other commands on a connection it shares unless MARS is on.
            If oDR.HasRows = True Then
                oDR.Close()
                ' The ALTERs go through RunSqlResumeNext, while the CREATE below uses RunSql. A
                ' failure in one ALTER therefore takes a different path from a failure to create
                ' the table.
                strsql = "Alter Table [TDS_Form15GSupBasicDetail] Add RecordType [nvarchar](20) NULL"
                Connect.RunSqlResumeNext(strsql)
                strsql = "Alter Table [TDS_Form15GSupBasicDetail] Add PANSubStatus [nvarchar](max) NULL"
                Connect.RunSqlResumeNext(strsql)
                strsql = "Alter Table [TDS_Form15GSupBasicDetail] Add Aadhar [nvarchar](max) NULL"
                Connect.RunSqlResumeNext(strsql)
                strsql = "Alter Table [TDS_Form15GSupBasicDetail] Add PostOffice [nvarchar](max) NULL"
                Connect.RunSqlResumeNext(strsql)
                strsql = "Alter Table [TDS_Form15GSupBasicDetail] Add Country [nvarchar](max) NULL"
                Connect.RunSqlResumeNext(strsql)
                Exit Sub
            Else
                oDR.Close()
                ' Only ID, AssesseeNo and FY are NOT NULL. Amounts are float, while every date,
                ' including DeclarationDate and DateIncPaid, is stored as text.
                strsql = "CREATE TABLE [dbo].[TDS_Form15GSupBasicDetail]([ID] [bigint] IDENTITY(1,1) NOT NULL," &
                    "[AssesseeNo] [bigint] NOT NULL,[FY] [nvarchar](20) NOT NULL,[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[RecordType] [nvarchar](20) NULL,[SNO] [bigint] NULL," &
                    "[UIN] [nvarchar](125) NULL,[AssesseeName] [nvarchar](max) NULL,[PAN] [nvarchar](50) NULL,[PANStatus] [nvarchar](50) NULL,[Aadhar] [nvarchar](max) NULL,[PANSubStatus] [nvarchar](max) NULL," &
                    "[PY] [nvarchar](10) NULL,[ResidentialStatus] [nvarchar](50) NULL,[Flat] [nvarchar](200) NULL,[Road] [nvarchar](200) NULL,[Premises] [nvarchar](200) NULL," &
                    "[Area] [nvarchar](200) NULL,[Town] [nvarchar](200) NULL,[State] [nvarchar](250) NULL," &
                    "[PostOffice] [nvarchar](max) NULL,[Country] [nvarchar](max) NULL,[PIN] [nvarchar](20) NULL,[Email] [nvarchar](max) NULL," &
                    "[STDCode] [nvarchar](10) NULL,[Phone] [nvarchar](50) NULL,[MobileNo] [nvarchar](50) NULL,[TaxAssessedFlag] [nvarchar](10) NULL," &
                    "[LatestAsstYr] [nvarchar](20) NULL,[EstimatedInc] [float] NULL,[EstimatedTotalIncPrvYr] [float] NULL,[TotalNoOfForm15g] [bigint] NULL," &
                    "[AggregateAmtForm15g] [float] NULL,[DeclarationDate] [nvarchar](10) NULL,[AmtOfIncPaid] [float] NULL,[DateIncPaid] [nvarchar](20) NULL," &
                    "CONSTRAINT [PK_TDS_Form15GSupBasicDetail] PRIMARY KEY CLUSTERED ([ID] Asc)WITH " &
                    "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

                Connect.RunSql(strsql)

            End If
        Else
            ' The database name has single quotes doubled before it is embedded. A non-empty
            ' scalar result is taken to mean that the table was found.
            strsql = "SELECT Table_name from information_schema.tables  Where table_schema = '" & Replace(strMySQLDBname, "'", "''") & "' AND TABLE_NAME = 'TDS_Form15GSupBasicDetail'"
            If (Connect.Getsqlvalue(strsql, Nothing).ToString <> "") Then
                ' The MySQL columns use nvarchar(100) where the SQL Server ones use nvarchar(max).
                ' After the adds, the table name is passed to clsCreateTable.AddAutoIcrementinID,
                ' which happens only on the existing-table path here.
                strsql = "Alter Table TDS_Form15GSupBasicDetail Add COLUMN RecordType nvarchar(20) NULL"
                Connect.RunSqlResumeNext(strsql)
                strsql = "Alter Table TDS_Form15GSupBasicDetail Add COLUMN PANSubStatus nvarchar(100) NULL"
                Connect.RunSqlResumeNext(strsql)
                strsql = "Alter Table TDS_Form15GSupBasicDetail Add COLUMN Aadhar nvarchar(100) NULL"
                Connect.RunSqlResumeNext(strsql)
                strsql = "Alter Table TDS_Form15GSupBasicDetail Add COLUMN PostOffice nvarchar(100) NULL"
                Connect.RunSqlResumeNext(strsql)
                strsql = "Alter Table TDS_Form15GSupBasicDetail Add COLUMN Country nvarchar(100) NULL"
                Connect.RunSqlResumeNext(strsql)
                Call clsCreateTable.AddAutoIcrementinID("TDS_Form15GSupBasicDetail")
            Else
                ' The column order differs from the SQL Server version. btnSave_Click addresses
                ' every column by name, so the order has no effect on saving.
                strsql = "CREATE TABLE IF NOT EXISTS TDS_Form15GSupBasicDetail(ID bigint NOT NULL AUTO_INCREMENT," &
                          "AssesseeNo bigint NOT NULL,FY nvarchar(20) NOT NULL,Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,RecordType nvarchar(20) NULL,SNO bigint NULL,UIN nvarchar(125) NULL," &
                          "AssesseeName nvarchar(300) NULL,PAN nvarchar(50) NULL,PANSubStatus nvarchar(100) NULL,PANStatus nvarchar(50) NULL,Aadhar nvarchar(100) NULL," &
                          "PY nvarchar(10) NULL,ResidentialStatus nvarchar(50) NULL,Flat nvarchar(200) NULL,Road nvarchar(200) NULL,Premises nvarchar(200) NULL," &
                          "Area nvarchar(200) NULL,Town nvarchar(200) NULL,PostOffice nvarchar(100) NULL,Country nvarchar(200) NULL,State nvarchar(250) NULL,PIN nvarchar(20) NULL,Email nvarchar(300) NULL," &
                          "STDCode nvarchar(10) NULL,Phone nvarchar(50) NULL,MobileNo nvarchar(50) NULL,TaxAssessedFlag nvarchar(10) NULL," &
                          "LatestAsstYr nvarchar(20) NULL,EstimatedInc Double NULL,EstimatedTotalIncPrvYr Double NULL,TotalNoOfForm15g bigint NULL," &
                          "AggregateAmtForm15g Double NULL,DeclarationDate nvarchar(10) NULL,AmtOfIncPaid Double NULL,DateIncPaid nvarchar(20) NULL" &
                          " ,PRIMARY KEY (`ID`));"
                Connect.RunSqlResumeNext(strsql)
            End If
        End If
L0:
        Exit Sub
err_Renamed:
        MsgBox("Error at FrmForm15GSupplement : CheckBasicDetilsTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Holds the per-key row that btnSave_Click fills with the acknowledgement number. On SQL
    ''' Server an existing table is left untouched, with no column adds. On MySQL CREATE TABLE IF
    ''' NOT EXISTS runs on every load without a prior lookup.
    ''' </summary>
    Private Sub Check15GMainTable()
        On Error GoTo err_Renamed

        Dim strsql As String

        DataGateway.CheckDatabaseConnection()

        If blnIsMySql = False Then
            strsql = "Select * from sys.Tables where name ='TDS_Form15GSupMain'"
            Dim oDR As SqlClient.SqlDataReader
            oDR = Connect.GetReader(strsql)

            If oDR.HasRows = True Then
                oDR.Close()
                Exit Sub
            Else
                oDR.Close()
                strsql = "CREATE TABLE [dbo].[TDS_Form15GSupMain]([ID] [bigint] IDENTITY(1,1) NOT NULL," &
                    "[AssesseeNo] [bigint] NOT NULL,[FY] [nvarchar](20) NOT NULL,[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[AckNo] [nvarchar](125) NULL," &
                    "CONSTRAINT [PK_TDS_Form15GSupMain] PRIMARY KEY CLUSTERED([ID] Asc)WITH " &
                    "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                Connect.RunSql(strsql)
            End If
        Else
            ' Unlike the other three MySQL branches, no clsCreateTable.AddAutoIcrementinID call
            ' follows this CREATE.
            strsql = "CREATE TABLE IF NOT EXISTS TDS_Form15GSupMain(ID bigint NOT NULL AUTO_INCREMENT," &
                          "AssesseeNo bigint NOT NULL,FY nvarchar(20) NOT NULL,Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,AckNo nvarchar(125) NULL" &
                          " ,PRIMARY KEY (`ID`));"
            Connect.RunSql(strsql)
        End If

L0:
        Exit Sub
err_Renamed:
        MsgBox("Error at FrmForm15GSupplement : Check15GMainTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Creates the income-detail table when it is missing. SQL Server checks sys.Tables first.
    ''' MySQL relies on IF NOT EXISTS and then calls clsCreateTable.AddAutoIcrementinID on every
    ''' load.
    ''' </summary>
    Private Sub CheckIncomeDetailsTable()
        On Error GoTo err_Renamed

        Dim strsql As String

        DataGateway.CheckDatabaseConnection()

        If blnIsMySql = False Then
            strsql = "Select * from sys.Tables where name ='TDS_Form15GSupIncomeDetail'"
            Dim oDR As SqlClient.SqlDataReader
            oDR = Connect.GetReader(strsql)

            If oDR.HasRows = True Then
                oDR.Close()
                Exit Sub
            Else
                oDR.Close()
                ' In this table FY is nvarchar(10), while the basic-detail and main tables use
                ' nvarchar(20); btnSave_Click writes the same lblFY text to all three.
                strsql = "CREATE TABLE [dbo].[TDS_Form15GSupIncomeDetail]([ID] [bigint] IDENTITY(1,1) NOT NULL," &
                    "[AssesseeNo] [bigint] NOT NULL,[FY] [nvarchar](10) NOT NULL,[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[SrNo] [bigint] NULL,[UIN] [nvarchar](125) NULL," &
                    "[IdenficationNum] [nvarchar](125) NULL,[NatureofIncome] [nvarchar](max) NULL,[Section] [nvarchar](max) NULL,[Amount] [float] NULL," &
                    "CONSTRAINT [PK_TDS_Form15GSupIncomeDetail] PRIMARY KEY CLUSTERED ([ID] Asc)WITH " &
                    "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                Connect.RunSql(strsql)
            End If
        Else
            strsql = "CREATE TABLE IF NOT EXISTS TDS_Form15GSupIncomeDetail(ID bigint NOT NULL AUTO_INCREMENT," &
                          "AssesseeNo bigint NOT NULL,FY nvarchar(10) NOT NULL,Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,SrNo bigint NULL,UIN nvarchar(125) NULL," &
                          "IdenficationNum nvarchar(125) NULL,NatureofIncome nvarchar(500) NULL,Section nvarchar(500) NULL,Amount Double NULL" &
                          " ,PRIMARY KEY (`ID`));"
            Connect.RunSql(strsql)
            Call clsCreateTable.AddAutoIcrementinID("TDS_Form15GSupIncomeDetail")
        End If
L0:
        Exit Sub
err_Renamed:
        MsgBox("Error at FrmForm15GSupplement : CheckIncomeDetailsTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' The FormType column lets one table hold authorised-person rows for both form families. Apart
    ''' from ID every column is nullable, and this file only creates the table and never writes to
    ''' it.
    ''' </summary>
    Private Sub CheckForm15G15HAuthorizePersonTable()
        On Error GoTo err_Renamed

        Dim strsql As String

        DataGateway.CheckDatabaseConnection()

        If blnIsMySql = False Then
            strsql = "Select * from sys.Tables where name ='TDS_Form15G15HAuthorizePerson'"
            Dim oDR As SqlClient.SqlDataReader
            oDR = Connect.GetReader(strsql)

            If oDR.HasRows = True Then
                oDR.Close()
                Exit Sub
            Else
                oDR.Close()
                strsql = "CREATE TABLE [dbo].[TDS_Form15G15HAuthorizePerson]([ID] [bigint] IDENTITY(1,1) NOT NULL," &
                    "[AssesseeNo] [bigint] NULL,[FY] [nvarchar](20) NULL,[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[FormType] [nvarchar](10) NULL,[PRName] [nvarchar](100) NULL," &
                    "[PRPAN] [nvarchar](20) NULL,[PRAddress] [nvarchar](max) NULL,[PREmail] [nvarchar](100) NULL,[PRSTD] [nvarchar](10) NULL,[PRPhone] [nvarchar](50) NULL," &
                    "[PRMobile] [nvarchar](50) NULL,[PRPlace] [nvarchar](50) NULL,[PRSignDate] [nvarchar](50) NULL," &
                     "CONSTRAINT [PK_TDS_Form15G15HAuthorizePerson] PRIMARY KEY CLUSTERED ([ID] ASC)WITH " &
                     "(PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                Connect.RunSql(strsql)
            End If
        Else
            ' MySQL runs CREATE TABLE IF NOT EXISTS and then clsCreateTable.AddAutoIcrementinID on
            ' every load, whether or not the table was just created.
            strsql = "CREATE TABLE IF NOT EXISTS TDS_Form15G15HAuthorizePerson(ID bigint NOT NULL AUTO_INCREMENT," &
                          "AssesseeNo bigint NULL,FY nvarchar(20) NULL,Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,FormType nvarchar(10) NULL,PRName nvarchar(100) NULL," &
                          "PRPAN nvarchar(20) NULL,PRAddress nvarchar(500) NULL,PREmail nvarchar(100) NULL,PRSTD nvarchar(10) NULL,PRPhone nvarchar(50) NULL," &
                          "PRMobile nvarchar(50) NULL,PRPlace nvarchar(50) NULL,PRSignDate nvarchar(50) NULL" &
                          " ,PRIMARY KEY (`ID`));"
            Connect.RunSql(strsql)
            Call clsCreateTable.AddAutoIcrementinID("TDS_Form15G15HAuthorizePerson")
        End If
L0:
        Exit Sub
err_Renamed:
        MsgBox("Error at FrmForm15GSupplement : CheckForm15G15HAuthorizePersonTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Saves in three stages: basic details, income details, then the main row. Each stage loads
    ''' the rows matching the current key, applies the sheet's changes and pushes them back with
    ''' Connect.UpdateDataSet. An error jumps to the handler, and stages already written stay saved.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        On Error GoTo err_Renamed

        Dim strsql As String
        Dim oRow As DataRow
        Dim lngID As Long

        ' AssesseeNo goes through Val, so a blank or non-numeric label becomes 0. The text parts
        ' have their single quotes doubled.
        strsql = "Select * from TDS_Form15GSupBasicDetail where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'"
        Dim dtBasicDtl As DataTable
        dtBasicDtl = Connect.GetTable(strsql)

        ' Only rows whose column 0 Tag is "1" are inserted or updated. Untagged rows, and loaded
        ' rows missing from the sheet, are left as they are in the table.
        For i As Integer = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
            'SET THE DATA IN ALREADY CREATED ROWS OF RECORDSET, THAT IS AVOID DID COMBINED IN SAVE AND UPDATE.

            If sprBasicDetails_Sheet1.Cells(i, 0).Tag = "1" Then

                ' Column 0 carries the database ID; 0 or blank means a new row. For a value of 57,
                ' Select("ID=57")(0) picks the loaded row. If no loaded row has that ID under the
                ' current key, indexing the empty result raises an error, and this stage's changes
                ' are never pushed.
                lngID = Val(sprBasicDetails_Sheet1.Cells(i, 0).Value)
                If lngID = 0 Then
                    'MAKE NEW ROW AND SET DATA
                    oRow = dtBasicDtl.NewRow
                Else
                    oRow = dtBasicDtl.Select("ID=" & lngID.ToString)(0)
                End If
                oRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                oRow("FY") = lblFY.Text
                oRow("Quarter") = cboQuarter.Text
                oRow("ReturnType") = cboReturnType.Text
                ' For the "Original" return type RecordType is stored as blank; otherwise it takes
                ' sheet column 1.
                If cboReturnType.Text = "Original" Then
                    oRow("RecordType") = ""
                Else
                    oRow("RecordType") = sprBasicDetails_Sheet1.Cells(i, 1).Text
                End If

                ' Numeric cells go through Val, so an empty cell stores 0 and "12abc" stores 12.
                ' Sheet columns 2 to 32 map to fields in order, with PIN at 16 ahead of PostOffice
                ' at 17.
                oRow("SNO") = Val(sprBasicDetails_Sheet1.Cells(i, 2).Value)
                oRow("UIN") = sprBasicDetails_Sheet1.Cells(i, 3).Text
                oRow("AssesseeName") = sprBasicDetails_Sheet1.Cells(i, 4).Text
                oRow("PAN") = sprBasicDetails_Sheet1.Cells(i, 5).Text
                oRow("PANStatus") = sprBasicDetails_Sheet1.Cells(i, 6).Text
                oRow("PANSubStatus") = sprBasicDetails_Sheet1.Cells(i, 7).Text
                oRow("Aadhar") = sprBasicDetails_Sheet1.Cells(i, 8).Text
                oRow("ResidentialStatus") = sprBasicDetails_Sheet1.Cells(i, 9).Text
                oRow("PY") = sprBasicDetails_Sheet1.Cells(i, 10).Text
                oRow("Flat") = sprBasicDetails_Sheet1.Cells(i, 11).Text
                oRow("Road") = sprBasicDetails_Sheet1.Cells(i, 12).Text
                oRow("Premises") = sprBasicDetails_Sheet1.Cells(i, 13).Text
                oRow("Area") = sprBasicDetails_Sheet1.Cells(i, 14).Text
                oRow("Town") = sprBasicDetails_Sheet1.Cells(i, 15).Text
                oRow("PIN") = sprBasicDetails_Sheet1.Cells(i, 16).Text
                oRow("PostOffice") = sprBasicDetails_Sheet1.Cells(i, 17).Text
                oRow("State") = sprBasicDetails_Sheet1.Cells(i, 18).Text
                oRow("Country") = sprBasicDetails_Sheet1.Cells(i, 19).Text
                oRow("Email") = sprBasicDetails_Sheet1.Cells(i, 20).Text
                oRow("STDCode") = sprBasicDetails_Sheet1.Cells(i, 21).Text
                oRow("Phone") = sprBasicDetails_Sheet1.Cells(i, 22).Text
                oRow("MobileNo") = sprBasicDetails_Sheet1.Cells(i, 23).Text
                oRow("TaxAssessedFlag") = sprBasicDetails_Sheet1.Cells(i, 24).Text
                oRow("LatestAsstYr") = sprBasicDetails_Sheet1.Cells(i, 25).Text
                oRow("EstimatedInc") = Val(sprBasicDetails_Sheet1.Cells(i, 26).Value)
                oRow("EstimatedTotalIncPrvYr") = Val(sprBasicDetails_Sheet1.Cells(i, 27).Value)
                oRow("TotalNoOfForm15g") = Val(sprBasicDetails_Sheet1.Cells(i, 28).Value)
                oRow("AggregateAmtForm15g") = Val(sprBasicDetails_Sheet1.Cells(i, 29).Value)
                oRow("DeclarationDate") = sprBasicDetails_Sheet1.Cells(i, 30).Text
                oRow("AmtOfIncPaid") = Val(sprBasicDetails_Sheet1.Cells(i, 31).Value)
                oRow("DateIncPaid") = sprBasicDetails_Sheet1.Cells(i, 32).Text


                ' Only a new row needs adding here; a row found by Select already belongs to the
                ' table and is saved as a modification.
                If lngID = 0 Then
                    dtBasicDtl.Rows.Add(oRow)
                End If
            End If
        Next i

        ' UpdateDataSet receives the same SELECT text that loaded this table, together with the
        ' changed table.
        Connect.UpdateDataSet(strsql, dtBasicDtl)

        ' The variable is reused for the income table, and the new DataTable is replaced at once
        ' by the query result.
        dtBasicDtl = New DataTable
        strsql = "Select * from TDS_Form15GSupIncomeDetail where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'"
        dtBasicDtl = Connect.GetTable(strsql)

        For i As Integer = 0 To sprIncomeDetails_Sheet1.NonEmptyRowCount - 1
            'SET THE DATA IN ALREADY CREATED ROWS OF RECORDSET, THAT IS AVOID DID COMBINED IN SAVE AND UPDATE.

            If sprIncomeDetails_Sheet1.Cells(i, 0).Tag = "1" Then

                lngID = Val(sprIncomeDetails_Sheet1.Cells(i, 0).Value)
                If lngID = 0 Then
                    'MAKE NEW ROW AND SET DATA
                    oRow = dtBasicDtl.NewRow
                Else
                    oRow = dtBasicDtl.Select("ID=" & lngID.ToString)(0)
                End If
                oRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                oRow("FY") = lblFY.Text
                oRow("Quarter") = cboQuarter.Text
                oRow("ReturnType") = cboReturnType.Text

                ' SrNo comes from the row position and not from the sheet: row 0 saves 1, and row
                ' 4 saves 5, even if some rows in between are untagged and unsaved.
                oRow("SrNo") = (i + 1).ToString
                ' Income sheet column 2 is not stored; the columns map as 1 UIN, 3
                ' IdenficationNum, 4 Section, 5 NatureofIncome and 6 Amount.
                oRow("UIN") = sprIncomeDetails_Sheet1.Cells(i, 1).Text
                oRow("IdenficationNum") = sprIncomeDetails_Sheet1.Cells(i, 3).Text
                oRow("Section") = sprIncomeDetails_Sheet1.Cells(i, 4).Text
                oRow("NatureofIncome") = sprIncomeDetails_Sheet1.Cells(i, 5).Text
                oRow("Amount") = Val(sprIncomeDetails_Sheet1.Cells(i, 6).Value)

                If lngID = 0 Then
                    dtBasicDtl.Rows.Add(oRow)
                End If
            End If
        Next i
        Connect.UpdateDataSet(strsql, dtBasicDtl)

        dtBasicDtl = New DataTable
        strsql = "Select * from TDS_Form15GSupMain where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'"
        dtBasicDtl = Connect.GetTable(strsql)

        ' The main table is upserted. With no row for the key, one is inserted with the trimmed
        ' AckNo. Otherwise only AckNo on the first matching row is overwritten.
        If dtBasicDtl.Rows.Count = 0 Then
            oRow = dtBasicDtl.NewRow
            oRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            oRow("FY") = lblFY.Text
            oRow("Quarter") = cboQuarter.Text
            oRow("ReturnType") = cboReturnType.Text
            oRow("AckNo") = txtAckNo.Text.Trim
            dtBasicDtl.Rows.Add(oRow)
        Else
            oRow = dtBasicDtl.Rows(0)
            oRow("AckNo") = txtAckNo.Text.Trim
        End If
        Connect.UpdateDataSet(strsql, dtBasicDtl)

        ' Runs only after all three updates succeed, because any earlier error jumps past it to
        ' the handler.
        LoadDetails()

        blnFormChange = False
        MsgBox("Data Saved Successfully")

L0:
        ' The flag is cleared again here, which the error path reaches too through Resume L0, so a
        ' failed save also leaves the form marked unchanged.
        blnFormChange = False
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm15GSupplement : btnSave_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
