' Copies the Form 15G screen's text boxes and income grid into the report fields, makes sure the
' two storage tables exist, and saves the main form record. blnIsMySql picks the SQL dialect and
' reader type in every database step, so SQL Server and MySQL each have their own branch.
' SaveForm15G calls checkForm15GTable before it reads TDS_Form15GNew. After inserting a row it
' calls GetMaxId, which writes the new ID into lblID, so the next save selects that ID and edits
' the same row instead of adding another. checkForm15GIncomeTable only creates or upgrades
' TDS_Form15GIncome.
Imports System.Data.SqlClient
Partial Public Class FrmForm15G
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pushes each screen value into the report object ReportToView by field name through
    ''' SetCrText. Under On Error Resume Next, a failing step is skipped and the remaining fields
    ''' still fill. That includes a field name the report does not have, so a misspelled name fails
    ''' without any message.
    ''' </summary>
    Private Sub Populate15G()
        On Error Resume Next
        SetCrText(ReportToView, "txtCNameOfAssessee", txtNameOfAssessee.Text)
        SetCrText(ReportToView, "txtCPAN", txtPAN.Text)
        SetCrText(ReportToView, "txtCStatus", cmbStatus.Text)
        SetCrText(ReportToView, "txtPY", txtPY.Text)
        SetCrText(ReportToView, "txtCResidentalStatus", txtResStatus.Text)
        SetCrText(ReportToView, "txtCFlat", txtFlat.Text)
        SetCrText(ReportToView, "txtCPremises", txtPremises.Text)
        SetCrText(ReportToView, "txtCRoad", txtRoad.Text)
        SetCrText(ReportToView, "txtCArea", txtArea.Text)
        SetCrText(ReportToView, "txtCCity", txtCity.Text)
        SetCrText(ReportToView, "txtCState", cboState.Text)
        SetCrText(ReportToView, "txtCPIN", txtPIN.Text)
        SetCrText(ReportToView, "txtCMail", txtEmail.Text)
        ' STD code and number are joined with a hyphen, so two empty boxes still print a lone "-".
        SetCrText(ReportToView, "txtCTelephone", txtSTD.Text & "-" & txtTelephone.Text)
        SetCrText(ReportToView, "txtMobile1", txtMobile.Text)
        ' Only the box that matches the combo text gets the mark character; any other text leaves
        ' both boxes unset.
        If cboAssessedToTax.Text = "Yes" Then
            SetCrText(ReportToView, "txtYes", "ü")
        ElseIf cboAssessedToTax.Text = "No" Then
            SetCrText(ReportToView, "txtNo", "ü")
        End If
        SetCrText(ReportToView, "txtLatestAYAssessed", txtLatestAY.Text)
        SetCrText(ReportToView, "txtEstimatedIncome", txtEstimatedIncomeForDeclaration.Text)
        SetCrText(ReportToView, "txtEstimatedTotalIncomeOfPY", txtEstimatedTotalIncomeOfPY.Text)
        SetCrText(ReportToView, "txtEstimatedTotalIncomeOfPY", txtEstimatedTotalIncomeOfPY.Text)
        SetCrText(ReportToView, "txtTotalNoOfForm15G", txtTotalNoOfForm15G.Text)
        SetCrText(ReportToView, "txtForm15GAgrIncome", txtForm15GAgrIncome.Text)
        SetCrText(ReportToView, "txtCName", txtName.Text)
        SetCrText(ReportToView, "txtCPreviousYear", txtEndingYear.Text)
        SetCrText(ReportToView, "txtCAssessementYear", txtAssessementyearD.Text)
        SetCrText(ReportToView, "txtCPreviousYear2", txtPreviousYear.Text)
        SetCrText(ReportToView, "txtCAssessementYear2", txtAssessementYear2.Text)
        SetCrText(ReportToView, "txtCPlace", txtPlace.Text)
        SetCrText(ReportToView, "txtCDate", txtDate.Text)
        SetCrText(ReportToView, "txtCNameOfPerson2", txtNameOfPerson.Text)
        SetCrText(ReportToView, "txtUIN", txtUINo.Text)
        SetCrText(ReportToView, "txtCPANOfPerson2", txtPanOfPerson.Text)
        SetCrText(ReportToView, "txtCAddress2", txtAddress.Text)
        SetCrText(ReportToView, "txtCTAN2", txtTANOfPerson.Text)
        SetCrText(ReportToView, "txtCEmail2", txtEmail2.Text)
        SetCrText(ReportToView, "txtCTelephone2", txtSTD2.Text & "-" & txtTelephone2.Text)
        SetCrText(ReportToView, "txtMobile2", txtMobile2.Text)
        SetCrText(ReportToView, "txtCAmount2", txtAmountOfIncomePaid.Text)
        SetCrText(ReportToView, "txtdeclaration2", txtDateOfDeclarationReceived.Text)
        SetCrText(ReportToView, "txtCDateOfIncome2", txtDateofIncomeCredited.Text)
        SetCrText(ReportToView, "txtCPlace2", txtPlace2.Text)
        SetCrText(ReportToView, "txtCDate2", txtDate2.Text)
        ' Row fields are addressed by name with a 1-based suffix. When the grid holds more than 12
        ' non-empty rows, no row fields are filled, and the txtDA object is un-suppressed instead.
        If sprIncome_Sheet1.NonEmptyRowCount > 12 Then
            ReportToView.ReportDefinition.ReportObjects.Item("txtDA").ObjectFormat.EnableSuppress = False
        Else
            ' Grid row i fills the fields with suffix i+1 from grid columns 1 to 4; column 0 is
            ' not read. With 3 non-empty rows, rows 0 to 2 fill txtID1 to txtID3 and the matching
            ' Nature, Section and Amount fields. With 0 rows the loop runs 0 To -1 and does
            ' nothing.
            For i As Integer = 0 To sprIncome_Sheet1.NonEmptyRowCount - 1
                SetCrText(ReportToView, "txtID" & (i + 1).ToString, sprIncome_Sheet1.Cells(i, 1).Text)
                SetCrText(ReportToView, "txtNature" & (i + 1).ToString, sprIncome_Sheet1.Cells(i, 2).Text)
                SetCrText(ReportToView, "txtSection" & (i + 1).ToString, sprIncome_Sheet1.Cells(i, 3).Text)
                SetCrText(ReportToView, "txtAmount" & (i + 1).ToString, sprIncome_Sheet1.Cells(i, 4).Text)
            Next i
        End If
    End Sub
    ''' <summary>
    ''' Ensures TDS_Form15GIncome exists with an FY column. An existing table is upgraded in place
    ''' and the method returns. A missing one is created with FY already in its column list.
    ''' </summary>
    Private Sub checkForm15GIncomeTable()
        On Error GoTo PROC_ERR
        CheckDatabaseConnection()
        Dim strSql As String
        Dim strTableName As String
        Dim rdr2 As SqlDataReader
        strTableName = "TDS_Form15GIncome"
        ' True selects MySQL syntax and the information_schema lookup; False selects sys.Tables
        ' and bracketed SQL Server names.
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            rdr2 = GetReader(strSql)
            ' Any row from sys.Tables means the table exists. The reader is closed before the next
            ' commands so the connection is free for them.
            If rdr2.HasRows Then
                rdr2.Close()
                ' From here errors are ignored, so an ALTER that fails because FY already exists
                ' does not stop the backfill that follows.
                On Error Resume Next
                strSql = "Alter Table [" & strTableName & "] Add [FY] [nvarchar](20) NULL"
                RunSqlResumeNext(strSql)
                ' Rows stored before FY existed get the fixed FY value. The IS NULL filter leaves
                ' rows that already carry a year untouched, so running this again changes nothing.
                strSql = "Update [" & strTableName & "] Set [FY] ='2015-2016' Where [FY] IS NULL"
                RunSqlResumeNext(strSql)
                Exit Sub
            End If
            rdr2.Close()
            ' The CREATE statement includes FY, so a table made here can be saved to at once.
            strSql = "CREATE TABLE [dbo].[TDS_Form15GIncome](" &
                              vbTab & "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                              vbTab & "[AssesseeNo] [bigint] NULL," &
                              vbTab & "[FY] [nvarchar](20) NULL," &
                              vbTab & "[PAN] [nvarchar](50) NULL," &
                              vbTab & "[SrNo] [bigint] NULL," &
                              vbTab & "[IDNoOfAccount] [nvarchar](max) NULL," &
                              vbTab & "[NatureOfIncome] [nvarchar](max) NULL," &
                              vbTab & "[SectionUnderWhichTaxDeductible] [nvarchar](max) NULL," &
                              vbTab & "[AmountOfIncome] [float] NULL," &
                              vbTab & "[ParentID] [bigint] NULL, CONSTRAINT [PK_TDS_Form15GCome] PRIMARY KEY CLUSTERED (" &
                              vbTab & "[ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            RunSqlResumeNext(strSql)
        Else
            ' Looks for the table inside the current MySQL database; the database name has its
            ' single quotes doubled so it stays inside the string literal.
            strSql = "SELECT Table_name from information_schema.tables  Where table_schema = '" & Replace(strMySQLDBname, "'", "''") & "' AND  TABLE_NAME ='" & strTableName & "' "
            ' A non-empty result means the table exists, and it takes the same upgrade path as on
            ' SQL Server.
            If Getsqlvalue(strSql, Nothing).ToString <> "" Then
                On Error Resume Next
                ' MySQL needs ADD COLUMN here. If the column is already present, the error is
                ' passed over by the Resume Next above.
                strSql = "Alter Table " & strTableName & " Add COLUMN FY nvarchar(20) NULL"
                RunSql(strSql)
                strSql = "Update " & strTableName & " Set FY ='2015-2016' Where FY IS NULL"
                RunSql(strSql)
                Exit Sub
            End If
            ' MySQL has no nvarchar(max), so the long text columns use nvarchar(500). IF NOT
            ' EXISTS keeps the create harmless if the table appeared after the check.
            strSql = "CREATE TABLE IF NOT EXISTS TDS_Form15GIncome(" & vbCrLf & _
                    "ID bigint NOT NULL AUTO_INCREMENT," & vbCrLf & _
                    "AssesseeNo bigint NULL," & vbCrLf & _
                    "FY nvarchar(20) NULL," & vbCrLf & _
                    "PAN nvarchar(50) NULL," & vbCrLf & _
                    "SrNo bigint NULL," & vbCrLf & _
                    "IDNoOfAccount nvarchar(500) NULL," & vbCrLf & _
                    "NatureOfIncome nvarchar(500) NULL," & vbCrLf & _
                    "SectionUnderWhichTaxDeductible nvarchar(500) NULL," & vbCrLf & _
                    "AmountOfIncome Double NULL," & vbCrLf & _
                    "ParentID bigint NULL,PRIMARY KEY (`ID`));"
            RunSql(strSql)
        End If
PROC_EXIT:
        Exit Sub
' Shows the error with the method name, then resumes at PROC_EXIT, so the caller carries on as if
' the step had finished.
PROC_ERR:
        MsgBox("Error at frmForm15G : checkForm15GIncomeTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Ensures the main TDS_Form15GNew table exists, creating it on first use. Unlike the income
    ''' table, an existing table is left as it is and gets no added columns.
    ''' </summary>
    Private Sub checkForm15GTable()
        On Error GoTo PROC_ERR
        CheckDatabaseConnection()
        Dim strSql As String
        Dim strTableName As String
        Dim rdr2 As SqlDataReader
        strTableName = "TDS_Form15GNew"
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            rdr2 = GetReader(strSql)
            ' Closing the reader on both paths frees the connection before returning or running
            ' the create.
            If rdr2.HasRows Then
                rdr2.Close()
                Exit Sub
            End If
            rdr2.Close()

            ' Each column name here is assigned by name in SaveForm15G. A column renamed here but
            ' not there makes that assignment throw, and the save stops at its error handler.
            strSql = "CREATE TABLE [dbo].[TDS_Form15GNew](" &
                             "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                             vbTab & "[AssesseeNo] [bigint] NULL," &
                             vbTab & "[FY] [nvarchar](20) NULL," &
                             "[NameOfAssessee] [nvarchar](max) NULL," &
                             vbTab & "[PAN] [nvarchar](20) NULL,   " &
                             " [Status] [nvarchar](max) NULL,   " &
                             " [PY] [nvarchar](20) NULL," &
                             vbTab & "[RStatus] [nvarchar](max) NULL," &
                             vbTab & "[Flat] [nvarchar](100) NULL," &
                             vbTab & "[Premises] [nvarchar](max) NULL," &
                             vbTab & "[Road] [nvarchar](max) NULL," &
                             vbTab & "[Area] [nvarchar](max) NULL," &
                             vbTab & "[Town] [nvarchar](max) NULL," &
                             vbTab & "[state] [nvarchar](max) NULL," &
                             vbTab & "[PIN] [nvarchar](20) NULL," &
                             vbTab & "[Email] [nvarchar](max) NULL," &
                             vbTab & "[STD] [nvarchar](50) NULL," &
                             vbTab & "[Telephone] [nvarchar](50) NULL," &
                             vbTab & "[Mobile] [nvarchar](50) NULL," &
                             vbTab & "[WhetherAssessedToTax] [nvarchar](10) NULL," &
                             vbTab & "[LatestAYAssessed] [nvarchar](10) NULL," &
                             vbTab & "[EstimatedIncomeForDeclaration] [float] NULL," &
                             vbTab & "[EstimatedTotalIncomeOfPY] [float] NULL," &
                             vbTab & "[TotalNoOf15G] [nvarchar](50) NULL," &
                             vbTab & "[Form15GAgrIncome] [float] NULL," &
                             vbTab & "[VerificationName] [nvarchar](max) NULL," &
                             vbTab & "[VerificationEndingYear] [nvarchar](10) NULL," &
                             vbTab & "[VerificationAssessementyear] [nvarchar](10) NULL," &
                             vbTab & "[VerificationPreviousYear] [nvarchar](10) NULL," &
                             vbTab & "[VerificationAssessementyear2] [nvarchar](10) NULL," &
                             vbTab & "[Place1] [nvarchar](max) NULL," &
                             vbTab & "[Date1] [nvarchar](20) NULL," &
                             vbTab & "[NameOfPerson] [nvarchar](max) NULL," &
                             vbTab & "[UINumber] [nvarchar](50) NULL," &
                             vbTab & "[PAN2] [nvarchar](50) NULL," &
                             vbTab & "[TAN2] [nvarchar](50) NULL," &
                             vbTab & "[Address2] [nvarchar](max) NULL," &
                             vbTab & "[Email2] [nvarchar](max) NULL," &
                             vbTab & "[STD2] [nvarchar](20) NULL," &
                             vbTab & "[Telephone2] [nvarchar](20) NULL," &
                             vbTab & "[Mobile2] [nvarchar](20) NULL," &
                             vbTab & "[AmountOfIncomePaid] [float] NULL," &
                             vbTab & "[DateofDeclarationReceived] [nvarchar](20) NULL," &
                             vbTab & "[DateofIncomeCredited] [nvarchar](20) NULL," &
                             vbTab & "[Place2] [nvarchar](max) NULL," &
                             vbTab & "[Date2] [nvarchar](20) NULL," &
                             vbTab & "CONSTRAINT [PK_TDS_Form15GNew] PRIMARY KEY CLUSTERED (" &
                             vbTab & "[ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON," &
                             " ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
            RunSql(strSql)
        Else
            ' The MySQL branch relies on IF NOT EXISTS instead of a catalog lookup. Its
            ' nvarchar(max) columns become nvarchar(300), so the two column lists must be changed
            ' together.
            strSql = "CREATE TABLE IF NOT EXISTS TDS_Form15GNew(" & vbCrLf & _
                     "ID bigint NOT NULL AUTO_INCREMENT," & vbCrLf & _
                     "AssesseeNo bigint NULL," & vbCrLf & _
                     "FY nvarchar(20) NULL," & vbCrLf & _
                    "NameOfAssessee nvarchar(300) NULL," & vbCrLf & _
                     "PAN nvarchar(20) NULL," & vbCrLf & _
                     "Status nvarchar(300) NULL," & vbCrLf & _
                     "PY nvarchar(20) NULL," & vbCrLf & _
                     "RStatus nvarchar(300) NULL," & vbCrLf & _
                     "Flat nvarchar(100) NULL," & vbCrLf & _
                     "Premises nvarchar(300) NULL," & vbCrLf & _
                     "Road nvarchar(300) NULL," & vbCrLf & _
                     "Area nvarchar(300) NULL," & vbCrLf & _
                     "Town nvarchar(300) NULL," & vbCrLf & _
                     "state nvarchar(300) NULL," & vbCrLf & _
                     "PIN nvarchar(20) NULL," & vbCrLf & _
                     "Email nvarchar(300) NULL," & vbCrLf & _
                     "STD nvarchar(50) NULL," & vbCrLf & _
                     "Telephone nvarchar(50) NULL," & vbCrLf & _
                     "Mobile nvarchar(50) NULL," & vbCrLf & _
                     "WhetherAssessedToTax nvarchar(10) NULL," & vbCrLf & _
                     "LatestAYAssessed nvarchar(10) NULL," & vbCrLf & _
                     "EstimatedIncomeForDeclaration Double NULL," & vbCrLf & _
                     "EstimatedTotalIncomeOfPY Double NULL," & vbCrLf & _
                     "TotalNoOf15G nvarchar(50) NULL," & vbCrLf & _
                     "Form15GAgrIncome Double NULL," & vbCrLf & _
                     "VerificationName nvarchar(300) NULL," & vbCrLf & _
                     "VerificationEndingYear nvarchar(10) NULL," & vbCrLf & _
                     "VerificationAssessementyear nvarchar(10) NULL," & vbCrLf & _
                     "VerificationPreviousYear nvarchar(10) NULL," & vbCrLf & _
                     "VerificationAssessementyear2 nvarchar(10) NULL," & vbCrLf & _
                     "Place1 nvarchar(300) NULL," & vbCrLf & _
                     "Date1 nvarchar(20) NULL," & vbCrLf & _
                     "NameOfPerson nvarchar(300) NULL," & vbCrLf & _
                     "UINumber nvarchar(50) NULL," & vbCrLf & _
                     "PAN2 nvarchar(50) NULL," & vbCrLf & _
                     "TAN2 nvarchar(50) NULL," & vbCrLf & _
                     "Address2 nvarchar(300) NULL," & vbCrLf & _
                     "Email2 nvarchar(300) NULL," & vbCrLf & _
                     "STD2 nvarchar(20) NULL," & vbCrLf & _
                     "Telephone2 nvarchar(20) NULL," & vbCrLf & _
                     "Mobile2 nvarchar(20) NULL," & vbCrLf & _
                     "AmountOfIncomePaid Double NULL," & vbCrLf & _
                     "DateofDeclarationReceived nvarchar(20) NULL," & vbCrLf & _
                     "DateofIncomeCredited nvarchar(20) NULL," & vbCrLf & _
                     "Place2 nvarchar(300) NULL," & vbCrLf & _
                     "Date2 nvarchar(20) NULL " & _
                     ",PRIMARY KEY (`ID`));"
            RunSql(strSql)
        End If
PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmForm15G : checkForm15GTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Inserts or updates one TDS_Form15GNew row from the screen, keyed by the ID shown in lblID.
    ''' Val turns an empty or non-numeric label into 0. That matches no row, because IDs come from
    ''' IDENTITY(1,1) or AUTO_INCREMENT, so a new row is built.
    ''' </summary>
    Private Sub SaveForm15G()
        On Error GoTo PROC_ERR
        Dim strSql As String = ""
        Dim daTable As DataTable = New DataTable
        Dim drw As DataRow
        Dim ifNew As Boolean = False
        CheckDatabaseConnection()
        ' The table is ensured before the select, so the first save on a fresh database does not
        ' fail on a missing table.
        checkForm15GTable()


        ' The same select text is later passed to UpdateDataSet together with the filled table.
        strSql = "Select * From TDS_Form15GNew Where ID = " & Val(lblID.Text).ToString & ""
        daTable = GetTable(strSql)


        ' When a row was found and lblID is not empty, that loaded row is edited in place.
        ' Otherwise a fresh row is built from the table's schema.
        If daTable.Rows.Count = 0 Then
            drw = daTable.NewRow
        Else
            If lblID.Text = "" Then
                drw = daTable.NewRow
            Else
                drw = daTable.Rows(0)
            End If
        End If
        ' Numeric columns store Val of the text, so "1,500" becomes 1 and a blank box becomes 0.
        ' Text columns store the box contents as typed.
        drw("AssesseeNo") = Val(lblAssesseeNo.Text)
        drw("FY") = lblFY.Text
        drw("NameOfAssessee") = txtNameOfAssessee.Text
        drw("PAN") = txtPAN.Text
        drw("Status") = cmbStatus.Text
        drw("PY") = txtPY.Text
        drw("RStatus") = txtResStatus.Text
        drw("Flat") = txtFlat.Text
        drw("Premises") = txtPremises.Text
        drw("Road") = txtRoad.Text
        drw("Area") = txtArea.Text
        drw("Town") = txtCity.Text
        drw("state") = cboState.Text
        drw("PIN") = txtPIN.Text
        drw("Email") = txtEmail.Text
        drw("STD") = txtSTD.Text
        drw("Telephone") = txtTelephone.Text
        drw("Mobile") = txtMobile.Text
        drw("WhetherAssessedToTax") = cboAssessedToTax.Text
        drw("LatestAYAssessed") = txtLatestAY.Text
        drw("EstimatedIncomeForDeclaration") = Val(txtEstimatedIncomeForDeclaration.Text)
        drw("EstimatedTotalIncomeOfPY") = Val(txtEstimatedTotalIncomeOfPY.Text)
        drw("TotalNoOf15G") = txtTotalNoOfForm15G.Text
        drw("Form15GAgrIncome") = Val(txtForm15GAgrIncome.Text)
        drw("VerificationName") = txtName.Text
        drw("VerificationEndingYear") = txtEndingYear.Text
        drw("VerificationAssessementyear") = txtAssessementyearD.Text
        drw("VerificationPreviousYear") = txtPreviousYear.Text
        drw("VerificationAssessementyear2") = txtAssessementYear2.Text
        drw("Place1") = txtPlace.Text
        drw("Date1") = txtDate.Text
        drw("NameOfPerson") = txtNameOfPerson.Text
        drw("UINumber") = txtUINo.Text
        drw("PAN2") = txtPanOfPerson.Text
        drw("TAN2") = txtTANOfPerson.Text
        drw("Address2") = txtAddress.Text
        drw("Email2") = txtEmail2.Text
        drw("STD2") = txtSTD2.Text
        drw("Telephone2") = txtTelephone2.Text
        drw("Mobile2") = txtMobile2.Text
        drw("AmountOfIncomePaid") = Val(txtAmountOfIncomePaid.Text)
        drw("DateofDeclarationReceived") = txtDateOfDeclarationReceived.Text
        drw("DateofIncomeCredited") = txtDateofIncomeCredited.Text
        drw("Place2") = txtPlace2.Text
        drw("Date2") = txtDate2.Text

        ' A new row is attached only when the select returned nothing; ifNew records that the
        ' generated ID must be read back after the write.
        If daTable.Rows.Count = 0 Then
            daTable.Rows.Add(drw)
            ifNew = True
        End If
        UpdateDataSet(strSql, daTable)
        ' Refreshing lblID after an insert makes the next save select and update this row rather
        ' than insert again.
        If ifNew = True Then GetMaxId()
PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmForm15G : SaveForm15G " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Reads the highest ID for the current FY and assessee into lblID and treats it as the row
    ''' SaveForm15G just inserted. If nothing matches, MAX returns NULL and CStr fails. The handler
    ''' then shows the error and lblID keeps its old text.
    ''' </summary>
    Private Sub GetMaxId()
        On Error GoTo PROC_ERR
        Dim strSql As String
        ' FY has its single quotes doubled and AssesseeNo goes through Val, as in SaveForm15G, so
        ' the lookup compares against the values that were stored.
        strSql = "Select Max(ID)as MID From TDS_Form15GNew Where FY ='" & Replace(lblFY.Text, "'", "''") & "' And AssesseeNo=" & Val(lblAssesseeNo.Text).ToString & ""
        ' The reader type follows the database: SqlDataReader from GetReader for SQL Server,
        ' MySqlDataReader from GetReaderMysql otherwise.
        If blnIsMySql = False Then
            Dim rdr2 As SqlDataReader
            rdr2 = GetReader(strSql)
            CheckDatabaseConnection()
            ' An aggregate query returns one row even when no data matches, so Read succeeds and a
            ' NULL MID reaches CStr.
            If rdr2.Read Then lblID.Text = CStr(rdr2("MID"))
            rdr2.Close()
        Else
            Dim rdr2 As MySql.Data.MySqlClient.MySqlDataReader
            rdr2 = GetReaderMysql(strSql)
            CheckDatabaseConnection()
            If rdr2.Read Then lblID.Text = CStr(rdr2("MID"))
            rdr2.Close()
        End If
PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmForm15G : GetMaxId " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub
End Class
