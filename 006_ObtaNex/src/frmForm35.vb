' Edits, stores and prints one Form 35 record for each assessee number and assessment year. On
' load the form makes sure the TDS_Form35 table exists and fills name, PAN and address fields from
' frmAssesseeIndex. It then picks the second year in the list, and that change calls LoadForm35,
' which replaces those defaults with any stored row. Saving deletes the stored row for the same
' assessee number and year and inserts one built from the controls, so after a successful save the
' pair has exactly one row. Preview and Print run the same steps: check the license, save changed
' margins, rebuild the shared Report.ReportToView from Form35.rpt, fill it through Populate35, and
' hand it to a viewer form.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine


Public Class frmForm35

    ''' <summary>
    ''' Set by the txtLeft and txtTop TextChanged handlers. While it is True, Preview and Print
    ''' write the margin boxes back through Report.AddUpdateMargin before they build the report.
    ''' Only frmForm35_Load clears it, right after it has filled the boxes itself.
    ''' </summary>
    Dim blnMarginChange As Boolean
    ' True only when the last SaveForm35 call stored its row.
    Dim blnSaved As Boolean
    ''' <summary>
    ''' Builds the report in a fixed order: license check, margin save, report reload, data fill, A4
    ''' paper and margins, then frmPreview shown with the report as its viewer source. Any runtime
    ''' error jumps to L1, which shows the message and resumes at L0 to leave the handler.
    ''' </summary>
    Private Sub cmdPreview_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        ' Stops only one case: blnETDSStandard is False, the license type is LIC_VERSION, and the
        ' product is ETDS_STANDARD. Any other product or license type falls through and the report
        ' is built.
        If TaxPro_TDS.blnETDSStandard = False And TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.LIC_VERSION Then
            Select Case TaxPro_TDS.LicenseProduct
                Case TaxPro_TDS.License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select

        End If

        ' PageMargins is declared without New, so it is a value type. The fields not set below
        ' (right and bottom) stay 0 when the structure goes to ApplyPageMargins.
        Dim Margin As PageMargins

        ' Margins are saved under the key Form35 before the report is built; frmForm35_Load reads
        ' that same key through GetMargin. Val turns non-numeric text into 0. CShort raises an
        ' overflow for values outside the Short range, and that lands in the L1 handler before any
        ' report work.
        If blnMarginChange Then Report.AddUpdateMargin("Form35", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))

        ' ReportToView lives in Report and is shared. Any document left by an earlier preview or
        ' print is therefore closed and disposed before a new one replaces it.
        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        ' The layout file is looked up in a Reports folder under the application start-up
        ' directory. If the file is missing, Load raises and the L1 handler reports it.
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form35.rpt")
        ' This call must come after Load, because Populate35 sets the data source and text objects
        ' on the freshly loaded document.
        Populate35()
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        ' The conversion factor 56.7 turns each box value into twips, the unit Crystal page
        ' margins use; about 56.7 twips make one millimetre. A left value of 10 becomes
        ' CInt(567.0) = 567, and 12.5 becomes 708.75, which rounds to 709.
        Margin.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        Margin.topMargin = CInt(Val(txtTop.Text) * 56.7)

        Report.ReportToView.PrintOptions.ApplyPageMargins(Margin)

        ' Only the viewer's report source is set here. frmPreview is used through its default
        ' instance, so repeated previews reuse that one window.
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm35 : cmdPreview_Click_1 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Gives the report the stored row for the current assessee number and year as its data source.
    ''' It then overwrites the named text objects with what the controls show right now, saved or
    ''' not. Because of On Error Resume Next, a step that raises is skipped without any message and
    ''' the remaining steps still run.
    ''' </summary>
    Private Sub Populate35()
        On Error Resume Next
        Dim dtForm35 As New DataTable
        Dim strQuery As String

        ' Uses the same key as save and load. Val gives 0 for a non-numeric label, and doubling
        ' single quotes keeps a year text that contains an apostrophe inside the string literal.
        ' Only this query gives the table the alias Form_No_35.
        strQuery = "SELECT * From TDS_Form35  Form_No_35 WHERE AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"

        dtForm35 = GetTable(strQuery)
        Report.ReportToView.SetDataSource(dtForm35)
        ' Each SetCrText call pairs a report text object name with a control's current text. The
        ' year-like objects take their values from the masked boxes mskYear, mskAppealAY and
        ' mskPendingAY.
        SetCrText(Report.ReportToView, "txtAppealCity", txtAppealCity.Text)
        SetCrText(Report.ReportToView, "txtNo", txtNo.Text)
        SetCrText(Report.ReportToView, "txtDesignation", txtDesignation.Text)
        SetCrText(Report.ReportToView, "txtYear", mskYear.Text)
        SetCrText(Report.ReportToView, "txtName", txtName.Text)
        SetCrText(Report.ReportToView, "txtOffName", txtOffName.Text)
        SetCrText(Report.ReportToView, "txtAddr1", txtAddr1.Text)
        SetCrText(Report.ReportToView, "txtAddr2", txtAddr2.Text)
        SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)
        SetCrText(Report.ReportToView, "txtAppealAY", mskAppealAY.Text)
        SetCrText(Report.ReportToView, "txtAssessingOfficer", txtAssessingOfficer.Text)
        SetCrText(Report.ReportToView, "txtOrderDetails", txtOrderDetails.Text)
        SetCrText(Report.ReportToView, "txtTDSDate", txtTDSDate.Text)
        SetCrText(Report.ReportToView, "txtDemandNoticeDate", txtDemandNoticeDate.Text)
        SetCrText(Report.ReportToView, "txtIntimationDate", txtIntimationDate.Text)
        SetCrText(Report.ReportToView, "txtAppealSection", txtAppealSection.Text)
        SetCrText(Report.ReportToView, "txtReturnDetails", txtReturnDetails.Text)
        SetCrText(Report.ReportToView, "txtAdvTaxPayable", txtAdvTaxPayable.Text)
        SetCrText(Report.ReportToView, "txtReliefClaimed", txtReliefClaimed.Text)
        SetCrText(Report.ReportToView, "txtCommissionerPending", txtCommissionerPending.Text)
        SetCrText(Report.ReportToView, "txtPendingAY", mskPendingAY.Text)
        SetCrText(Report.ReportToView, "txtAssessingOfficerPending", txtAssessingOfficerPending.Text)
        SetCrText(Report.ReportToView, "txtSectionPending", txtSectionPending.Text)

        SetCrText(Report.ReportToView, "txtOfficeName", txtOfficeName.Text)
        SetCrText(Report.ReportToView, "txtMailingAddr1", txtMailingAddr1.Text)
        SetCrText(Report.ReportToView, "txtMailingAddr2", txtMailingAddr2.Text)
        SetCrText(Report.ReportToView, "txtVerificationName", txtVerificationName.Text)
        SetCrText(Report.ReportToView, "txtVerificationPlace", txtVerificationPlace.Text)

        ' If IsDate cannot parse the verification date, for example when the text is 'abc', the
        ' box is cleared on the form and the report text object keeps whatever the layout holds.
        If IsDate(txtVerificationDate.Text) Then
            SetCrText(Report.ReportToView, "txtVerificationDate", txtVerificationDate.Text)
        Else
            txtVerificationDate.Text = ""
        End If


        SetCrText(Report.ReportToView, "txtVerificationStatus", txtVerificationStatus.Text)
    End Sub
    ''' <summary>
    ''' Creates TDS_Form35 when it is absent, with one column per form field; AssesseeNo is the only
    ''' NOT NULL column. It runs at form load and again at the start of every save and load, so
    ''' neither of those ever queries a missing table. On SQL Server the table is looked up in
    ''' sys.Tables first; on MySQL, CREATE TABLE IF NOT EXISTS does that check itself.
    ''' </summary>
    Private Sub checkForm35Table()
        On Error GoTo L1
        Dim strTable As String
        Dim strQuery As String

        ' The connection is checked first because both branches send their statements through the
        ' shared GetReader and RunSql helpers.
        CheckDatabaseConnection()
        strTable = "TDS_Form35"
        If blnIsMySql = False Then
            strQuery = "Select * from sys.Tables where name ='" & strTable & "'"
            Dim dtrTbl As SqlClient.SqlDataReader
            dtrTbl = GetReader(strQuery)
            ' A returned row means the table already exists. The reader is closed on this path and
            ' on the one below before any further statement runs.
            If dtrTbl.HasRows Then
                dtrTbl.Close()
                Exit Sub
            End If
            dtrTbl.Close()
            'Create Form 35 Table
            strQuery = "CREATE TABLE [dbo].[" & strTable & "](" & _
                "[AssesseeNo] [bigint] NOT NULL,[AY] [nvarchar](50) NULL,[AppealCity] [nvarchar](50) NULL,[No] [nvarchar](50) NULL," & _
                "[Designation] [nvarchar](150) NULL,[Year] [nvarchar](20) NULL,[Name] [nvarchar](150) NULL,[OffName] [nvarchar](150) NULL," & _
                "[Addr1] [nvarchar](max) NULL,[Addr2] [nvarchar](max) NULL,[AppealAY] [nvarchar](20) NULL,[AssessingOfficer] [nvarchar](max) NULL," & _
                "[OrderDetails] [nvarchar](max) NULL,[TDSDate] [nvarchar](50) NULL,[DemandNoticeDate] [nvarchar](50) NULL,[IntimationDate] [nvarchar](50) NULL," & _
                "[AppealSection] [nvarchar](max) NULL,[ReturnDetails] [nvarchar](max) NULL,[AdvTaxPayable] [nvarchar](max) NULL,[ReliefClaimed] [nvarchar](max) NULL," & _
                "[CommissionerPending] [nvarchar](max) NULL,[PendingAY] [nvarchar](50) NULL,[AssessingOfficerPending] [nvarchar](max) NULL,[SectionPending] [nvarchar](max) NULL," & _
                "[OfficeName] [nvarchar](max) NULL,[MailingAddr1] [nvarchar](max) NULL,[MailingAddr2] [nvarchar](max) NULL,[GroundsOfAppeal] [nvarchar](max) NULL," & _
                "[VerificationName] [nvarchar](max) NULL,[VerificationPlace] [nvarchar](max) NULL,[VerificationDate] [nvarchar](max) NULL,[VerificationStatus] [nvarchar](max) NULL" & _
                ") ON [PRIMARY]"
            ' On SQL Server most text columns are nvarchar(max), while the MySQL statement below
            ' limits the same columns to 300 characters.
            RunSql(strQuery)
        Else
            ' IF NOT EXISTS turns the statement into a no-op when the table is already there, so
            ' MySQL needs no separate existence query.
            strQuery = "CREATE TABLE IF NOT EXISTS " & strTable & _
            "(AssesseeNo bigint NOT NULL,AY nvarchar(50) NULL,AppealCity nvarchar(50) NULL,No nvarchar(50) NULL," & _
    "Designation nvarchar(150) NULL,Year nvarchar(20) NULL,Name nvarchar(150) NULL,OffName nvarchar(150) NULL," & _
    "Addr1 nvarchar(300) NULL,Addr2 nvarchar(300) NULL,AppealAY nvarchar(20) NULL,AssessingOfficer nvarchar(300) NULL," & _
    "OrderDetails nvarchar(300) NULL,TDSDate nvarchar(50) NULL,DemandNoticeDate nvarchar(50) NULL,IntimationDate nvarchar(50) NULL," & _
    "AppealSection nvarchar(300) NULL,ReturnDetails nvarchar(300) NULL,AdvTaxPayable nvarchar(300) NULL,ReliefClaimed nvarchar(300) NULL," & _
    "CommissionerPending nvarchar(300) NULL,PendingAY nvarchar(50) NULL,AssessingOfficerPending nvarchar(300) NULL,SectionPending nvarchar(300) NULL," & _
    "OfficeName nvarchar(300) NULL,MailingAddr1 nvarchar(300) NULL,MailingAddr2 nvarchar(300) NULL,GroundsOfAppeal nvarchar(300) NULL," & _
    "VerificationName nvarchar(300) NULL,VerificationPlace nvarchar(300) NULL,VerificationDate nvarchar(300) NULL,VerificationStatus nvarchar(300) NULL" & _
    ")"

            RunSql(strQuery)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm35: checkForm35Table " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    'Saving form 35 table
    Private Sub SaveForm35()
        ' Replaces the stored row for the current assessee number and year with one built from the
        ' controls. It deletes first, then fetches the now-empty result to get the column layout.
        ' It adds one new row and writes the table back through UpdateDataSet, passing the same
        ' select text.
        On Error GoTo L1
        ' Reset first, so a run that errors out before the UpdateDataSet call leaves the flag
        ' False and cmdSave_Click_1 shows no success message.
        blnSaved = False
        Dim strQuery As String
        Dim dtForm35 As New DataTable
        Dim drwForm35 As DataRow
        Dim blnFirst As Boolean = False
        CheckDatabaseConnection()

        ' Makes sure the table exists before the delete, which would fail on a database that does
        ' not have it yet.
        checkForm35Table()
        ' Every row for the pair is removed first, so the single row added below becomes the
        ' pair's only row whether or not one existed before.
        strQuery = "delete From TDS_Form35 Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        RunSql(strQuery)
        ' After the delete this select returns no rows. It supplies the column layout for NewRow
        ' and the command text handed to UpdateDataSet.
        strQuery = "Select * From TDS_Form35 Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"

        dtForm35 = GetTable(strQuery)
        drwForm35 = dtForm35.NewRow()

        ' AssesseeNo is numeric and the only NOT NULL column. Val gives 0 for non-numeric label
        ' text, so the row would be stored under assessee number 0.
        drwForm35.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        ' The year is stored exactly as shown. Only the SQL text doubles its quotes, so the row
        ' itself holds the unescaped year.
        drwForm35.Item("AY") = cboAssessmentYear.Text
        drwForm35.Item("AppealCity") = txtAppealCity.Text
        drwForm35.Item("No") = txtNo.Text
        drwForm35.Item("Designation") = txtDesignation.Text
        drwForm35.Item("Year") = mskYear.Text

        drwForm35.Item("Name") = txtName.Text
        drwForm35.Item("OffName") = txtOffName.Text
        drwForm35.Item("Addr1") = txtAddr1.Text
        drwForm35.Item("Addr2") = txtAddr2.Text
        drwForm35.Item("AppealAY") = mskAppealAY.Text

        drwForm35.Item("AssessingOfficer") = txtAssessingOfficer.Text
        drwForm35.Item("OrderDetails") = txtOrderDetails.Text
        drwForm35.Item("TDSDate") = txtTDSDate.Text
        drwForm35.Item("DemandNoticeDate") = txtDemandNoticeDate.Text
        drwForm35.Item("IntimationDate") = txtIntimationDate.Text

        drwForm35.Item("AppealSection") = txtAppealSection.Text
        drwForm35.Item("ReturnDetails") = txtReturnDetails.Text
        drwForm35.Item("AdvTaxPayable") = txtAdvTaxPayable.Text
        drwForm35.Item("ReliefClaimed") = txtReliefClaimed.Text

        drwForm35.Item("CommissionerPending") = txtCommissionerPending.Text
        drwForm35.Item("PendingAY") = mskPendingAY.Text
        drwForm35.Item("AssessingOfficerPending") = txtAssessingOfficerPending.Text
        drwForm35.Item("SectionPending") = txtSectionPending.Text

        drwForm35.Item("OfficeName") = txtOfficeName.Text
        drwForm35.Item("MailingAddr1") = txtMailingAddr1.Text
        drwForm35.Item("MailingAddr2") = txtMailingAddr2.Text
        drwForm35.Item("GroundsOfAppeal") = txtGroundsOfAppeal.Text

        drwForm35.Item("VerificationName") = txtVerificationName.Text
        drwForm35.Item("VerificationPlace") = txtVerificationPlace.Text
        ' Stored exactly as typed. The IsDate check that Populate35 applies happens only when a
        ' report is built.
        drwForm35.Item("VerificationDate") = txtVerificationDate.Text

        drwForm35.Item("VerificationStatus") = txtVerificationStatus.Text

        ' The table now holds this one row in the Added state and nothing else, because the select
        ' above returned no rows.
        dtForm35.Rows.Add(drwForm35)
        ' UpdateDataSet reports its own error and returns False when the row was not stored.
        blnSaved = UpdateDataSet(strQuery, dtForm35)
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm35 : SaveForm35 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    'Loading form 35 table

    Private Sub LoadForm35()
        ' Copies the first stored row for the current assessee number and year into the controls.
        ' When no row exists, nothing is touched and the controls keep their current values: the
        ' assessee defaults from load, or whatever the previous year left on screen.
        On Error GoTo L1
        Dim strQuery As String
        Dim dtForm35 As New DataTable

        CheckDatabaseConnection()

        ' The table check runs here as well, so a year change never queries a table that does not
        ' exist.
        checkForm35Table()

        strQuery = "Select * From TDS_Form35 Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"

        dtForm35 = GetTable(strQuery)
        ' Only row 0 is read, even if the query returns more rows.
        If dtForm35.Rows.Count > 0 Then
            ' IIf evaluates both of its arguments, which does no harm here because Item returns
            ' DBNull for a null column instead of raising. A DBNull value becomes an empty string.
            cboAssessmentYear.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("AY")), "", dtForm35.Rows(0).Item("AY"))
            txtAppealCity.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("AppealCity")), "", dtForm35.Rows(0).Item("AppealCity"))
            txtNo.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("No")), "", dtForm35.Rows(0).Item("No"))
            txtDesignation.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("Designation")), "", dtForm35.Rows(0).Item("Designation"))
            mskYear.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("Year")), "", dtForm35.Rows(0).Item("Year"))

            txtName.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("Name")), "", dtForm35.Rows(0).Item("Name"))
            txtOffName.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("OffName")), "", dtForm35.Rows(0).Item("OffName"))
            txtAddr1.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("Addr1")), "", dtForm35.Rows(0).Item("Addr1"))
            txtAddr2.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("Addr2")), 0, dtForm35.Rows(0).Item("Addr2"))
            mskAppealAY.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("AppealAY")), "", dtForm35.Rows(0).Item("AppealAY"))

            txtAssessingOfficer.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("AssessingOfficer")), 0, dtForm35.Rows(0).Item("AssessingOfficer"))
            txtOrderDetails.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("OrderDetails")), "", dtForm35.Rows(0).Item("OrderDetails"))
            txtTDSDate.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("TDSDate")), "", dtForm35.Rows(0).Item("TDSDate"))
            txtDemandNoticeDate.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("DemandNoticeDate")), "", dtForm35.Rows(0).Item("DemandNoticeDate"))
            txtIntimationDate.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("IntimationDate")), "", dtForm35.Rows(0).Item("IntimationDate"))

            txtAppealSection.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("AppealSection")), "", dtForm35.Rows(0).Item("AppealSection"))
            txtReturnDetails.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("ReturnDetails")), "", dtForm35.Rows(0).Item("ReturnDetails"))
            txtAdvTaxPayable.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("AdvTaxPayable")), 0, dtForm35.Rows(0).Item("AdvTaxPayable"))
            txtReliefClaimed.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("ReliefClaimed")), 0, dtForm35.Rows(0).Item("ReliefClaimed"))


            txtCommissionerPending.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("CommissionerPending")), "", dtForm35.Rows(0).Item("CommissionerPending"))
            mskPendingAY.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("PendingAY")), "", dtForm35.Rows(0).Item("PendingAY"))
            txtAssessingOfficerPending.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("AssessingOfficerPending")), "", dtForm35.Rows(0).Item("AssessingOfficerPending"))
            txtSectionPending.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("SectionPending")), 0, dtForm35.Rows(0).Item("SectionPending"))


            txtOfficeName.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("OfficeName")), 0, dtForm35.Rows(0).Item("OfficeName"))
            txtMailingAddr1.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("MailingAddr1")), "", dtForm35.Rows(0).Item("MailingAddr1"))
            txtMailingAddr2.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("MailingAddr2")), "", dtForm35.Rows(0).Item("MailingAddr2"))

            txtGroundsOfAppeal.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("GroundsOfAppeal")), 0, dtForm35.Rows(0).Item("GroundsOfAppeal"))


            txtVerificationName.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("VerificationName")), "", dtForm35.Rows(0).Item("VerificationName"))
            txtVerificationPlace.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("VerificationPlace")), "", dtForm35.Rows(0).Item("VerificationPlace"))
            txtVerificationDate.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("VerificationDate")), "", dtForm35.Rows(0).Item("VerificationDate"))
            txtVerificationStatus.Text = IIf(IsDBNull(dtForm35.Rows(0).Item("VerificationStatus")), "", dtForm35.Rows(0).Item("VerificationStatus"))

        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm35: LoadForm35" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' The order of steps matters. The table check comes first. The assessee defaults are filled
    ''' before SelectedIndex is set to 1, so LoadForm35, fired by that change, can overwrite them
    ''' with a stored row. The margin flag is cleared last, because filling txtLeft and txtTop
    ''' raises their TextChanged handlers.
    ''' </summary>
    Private Sub frmForm35_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L1
        Dim nLeft As Short
        Dim ntop As Short
        checkForm35Table()
        Me.MdiParent = MDIParent1

        ' Colours and stretched background images come from frmAssesseeIndex's default instance
        ' and are applied to the form, both panels and the four buttons.
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Me.Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Me.Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.Panel2.BackgroundImageLayout = ImageLayout.Stretch

        Me.btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' Filing details come from the assessee currently shown on frmAssesseeIndex. Its office
        ' name fills both txtOffName and txtOfficeName, and both address pairs get the same two
        ' comma-joined lines.
        txtName.Text = strAssesseeName
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtOffName.Text = frmAssesseeIndex.txtOfficeName.Text
        txtOfficeName.Text = frmAssesseeIndex.txtOfficeName.Text
        txtAddr1.Text = frmAssesseeIndex.txtFlat.Text & ", " & frmAssesseeIndex.txtPremises.Text & ", " & frmAssesseeIndex.txtRoad.Text


        ' The second address line reads 'area, city, district, Pin:pin, state'. Empty parts still
        ' keep their separators, so an empty district gives 'area, city, , Pin:' followed by the
        ' PIN and state.
        txtAddr2.Text = frmAssesseeIndex.txtArea.Text & ", " & frmAssesseeIndex.txtCity.Text & ", " & frmAssesseeIndex.txtDistrict.Text & ", Pin:" & frmAssesseeIndex.mskPIN.Text & ", " & frmAssesseeIndex.cboState.Text
        txtMailingAddr1.Text = frmAssesseeIndex.txtFlat.Text & ", " & frmAssesseeIndex.txtPremises.Text & ", " & frmAssesseeIndex.txtRoad.Text
        txtMailingAddr2.Text = frmAssesseeIndex.txtArea.Text & ", " & frmAssesseeIndex.txtCity.Text & ", " & frmAssesseeIndex.txtDistrict.Text & ", Pin:" & frmAssesseeIndex.mskPIN.Text & ", " & frmAssesseeIndex.cboState.Text

        ' Index 1 is the second entry in the list. Moving to it raises
        ' cboAssessmentYear_SelectedIndexChanged, which loads the stored row. If the list has
        ' fewer than two items, this line raises and control jumps to L1.
        cboAssessmentYear.SelectedIndex = 1
        ' GetMargin fills nLeft and ntop by reference for the Form35 key, the same key Preview and
        ' Print save under.
        GetMargin("Form35", nLeft, ntop)
        txtLeft.Text = nLeft
        txtTop.Text = ntop

        ' Filling the margin boxes just raised their TextChanged handlers and set the flag. It is
        ' cleared here so that Preview and Print do not rewrite margins the user never changed.
        blnMarginChange = False
        Me.Text = Me.Text & "- " & strAssesseeName
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm35 : frmForm35_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Each GotFocus handler in this group selects the whole text, so typing replaces the field's
    ''' value instead of inserting into it.
    ''' </summary>
    Private Sub txtAppealCity_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAppealCity.GotFocus
        txtAppealCity.SelectAll()
    End Sub

    Private Sub txtNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.GotFocus
        txtNo.SelectAll()
    End Sub

    Private Sub txtDesignation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesignation.GotFocus
        txtDesignation.SelectAll()
    End Sub

    Private Sub mskYear_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskYear.GotFocus
        mskYear.SelectAll()
    End Sub

    Private Sub txtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        txtName.SelectAll()
    End Sub

    Private Sub txtOffName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOffName.GotFocus
        txtOffName.SelectAll()
    End Sub

    Private Sub txtAddr1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddr1.GotFocus
        txtAddr1.SelectAll()
    End Sub

    Private Sub txtAddr2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddr2.GotFocus
        txtAddr2.SelectAll()
    End Sub

    Private Sub txtPAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAN.GotFocus
        txtPAN.SelectAll()
    End Sub

    Private Sub mskAppealAY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskAppealAY.GotFocus
        mskAppealAY.SelectAll()
    End Sub

    Private Sub txtAssessingOfficer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAssessingOfficer.GotFocus
        txtAssessingOfficer.SelectAll()
    End Sub

    Private Sub txtOrderDetails_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderDetails.GotFocus
        txtOrderDetails.SelectAll()
    End Sub

    Private Sub txtTDSDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTDSDate.GotFocus
        txtTDSDate.SelectAll()
    End Sub

    Private Sub txtDemandNoticeDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDemandNoticeDate.GotFocus
        txtDemandNoticeDate.SelectAll()
    End Sub

    Private Sub txtIntimationDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIntimationDate.GotFocus
        txtIntimationDate.SelectAll()
    End Sub

    Private Sub txtAppealSection_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAppealSection.GotFocus
        txtAppealSection.SelectAll()
    End Sub

    Private Sub txtReturnDetails_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReturnDetails.GotFocus
        txtReturnDetails.SelectAll()
    End Sub

    Private Sub txtReliefClaimed_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReliefClaimed.GotFocus
        txtReliefClaimed.SelectAll()
    End Sub

    Private Sub txtAdvTaxPayable_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdvTaxPayable.GotFocus
        txtAdvTaxPayable.SelectAll()
    End Sub

    Private Sub txtCommissionerPending_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCommissionerPending.GotFocus
        txtCommissionerPending.SelectAll()
    End Sub

    Private Sub mskPendingAY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskPendingAY.GotFocus
        mskPendingAY.SelectAll()
    End Sub

    Private Sub txtAssessingOfficerPending_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAssessingOfficerPending.GotFocus
        txtAssessingOfficerPending.SelectAll()
    End Sub

    Private Sub txtSectionPending_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSectionPending.GotFocus
        txtSectionPending.SelectAll()
    End Sub

    Private Sub txtGroundsOfAppeal_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGroundsOfAppeal.GotFocus
        txtGroundsOfAppeal.SelectAll()
    End Sub

    Private Sub txtOfficeName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOfficeName.GotFocus
        txtOfficeName.SelectAll()
    End Sub

    Private Sub txtMailingAddr1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMailingAddr1.GotFocus
        txtMailingAddr1.SelectAll()
    End Sub

    Private Sub txtMailingAddr2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMailingAddr2.GotFocus
        txtMailingAddr2.SelectAll()
    End Sub

    Private Sub txtVerificationName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVerificationName.GotFocus
        txtVerificationName.SelectAll()
    End Sub

    Private Sub txtVerificationPlace_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVerificationPlace.GotFocus
        txtVerificationPlace.SelectAll()
    End Sub

    Private Sub txtVerificationDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVerificationDate.GotFocus
        txtVerificationDate.SelectAll()
    End Sub

    Private Sub txtVerificationStatus_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVerificationStatus.GotFocus
        txtVerificationStatus.SelectAll()
    End Sub

    ''' <summary>
    ''' The button is disabled while the save runs, so repeated clicks cannot start a second delete
    ''' and insert. Failures show their own message inside SaveForm35 or UpdateDataSet, so success
    ''' is announced only when blnSaved is True.
    ''' </summary>
    Private Sub cmdSave_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        SaveForm35()
        btnSave.Enabled = True
        If blnSaved Then MsgBox("Data Saved Successfully")
    End Sub

    ''' <summary>
    ''' Repeats the preview steps one for one; it differs only in the form shown at the end and in
    ''' the text of the error message.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo L1
        If TaxPro_TDS.blnETDSStandard = False And TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.LIC_VERSION Then
            Select Case TaxPro_TDS.LicenseProduct
                Case TaxPro_TDS.License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select

        End If
        Dim Margin As PageMargins

        If blnMarginChange Then Report.AddUpdateMargin("Form35", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))

        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form35.rpt")
        Populate35()
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        Margin.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        Margin.topMargin = CInt(Val(txtTop.Text) * 56.7)

        Report.ReportToView.PrintOptions.ApplyPageMargins(Margin)

        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPrint.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmTANDataCorrectionForm : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hover swaps each button's background to btnImage.Image, and MouseLeave restores
    ''' btnImage.BackgroundImage, the image set at load.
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

    ''' <summary>
    ''' Any edit sets the flag, including the assignments made in frmForm35_Load, which is why that
    ''' handler clears it afterwards.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True

    End Sub

    ''' <summary>
    ''' Copies the chosen year into the three masked year fields before loading. A stored row then
    ''' replaces them; with no stored row they keep the selected year. This handler also fires when
    ''' frmForm35_Load sets SelectedIndex.
    ''' </summary>
    Private Sub cboAssessmentYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAssessmentYear.SelectedIndexChanged
        mskYear.Text = cboAssessmentYear.Text
        mskPendingAY.Text = cboAssessmentYear.Text
        mskAppealAY.Text = cboAssessmentYear.Text
        LoadForm35()
    End Sub

End Class
