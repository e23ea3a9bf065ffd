' Lets the user fill in, store, preview and print one Form 10I record per assessee and assessment
' year. The Load handler pre-fills the fields from frmAssesseeIndex and derives the year labels,
' then LoadForm10I overwrites them with any saved row. checkForm10ITable runs before every read
' and write, so the TDS_Form10I table exists on either database engine. SaveForm10I replaces the
' stored row by deleting and re-inserting it. Preview and Print share one path: they rebuild the
' global ReportToView from the Crystal Reports file, copy the field texts in through Populate10I,
' and apply the saved margins.
Imports System.Resources
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmForm10I
    Dim blnFldLenError As Boolean
    ''' <summary>
    ''' Set by any edit to txtLeft or txtTop, and cleared at the end of the Load handler. Preview
    ''' and Print persist the margins only while it is True.
    ''' </summary>
    Dim blnMarginCHange As Boolean
    ''' <summary>
    ''' Reset at the start of SaveForm10I and set by a failed update or any raised error;
    ''' btnSave_Click reads it to decide whether to report success.
    ''' </summary>
    Dim blnSaveFailed As Boolean
    ''' <summary>
    ''' Copies each text box into the like-named text object of the already loaded ReportToView, so
    ''' it must run after ReportToView.Load. Report object names follow the control names, except
    ''' that txtDiseases feeds "txtDisease".
    ''' </summary>
    Private Sub Populate10I()
        ' A report lacking one of these objects raises an error; resuming lets the remaining
        ' fields still be filled.
        On Error Resume Next
        Report.SetCrText(ReportToView, "txtName", txtName.Text)
        Report.SetCrText(ReportToView, "txtAddress", txtAddress.Text)
        Report.SetCrText(ReportToView, "txtFather", txtFather.Text)
        Report.SetCrText(ReportToView, "txtDependentOnName", txtDependentOnName.Text)
        Report.SetCrText(ReportToView, "txtDisease", txtDiseases.Text)
        Report.SetCrText(ReportToView, "txtDiseasePercent", txtDiseasePercent.Text)
        Report.SetCrText(ReportToView, "txtSpecialistName", txtSpecialistName.Text)
        Report.SetCrText(ReportToView, "txtSpecialistNameVerify", txtSpecialistNameVerify.Text)
        Report.SetCrText(ReportToView, "txtSpecialistFatherVerify", txtSpecialistFatherVerify.Text)
        Report.SetCrText(ReportToView, "txtNameVerify", txtNameVerify.Text)
        Report.SetCrText(ReportToView, "txtDiseasesVerify", txtDiseasesVerify.Text)
        Report.SetCrText(ReportToView, "txtPY", txtPY.Text)
        Report.SetCrText(ReportToView, "txtPlaceVerify1", txtPlaceVerify1.Text)
        Report.SetCrText(ReportToView, "mskDate1", mskDate1.Text)
        Report.SetCrText(ReportToView, "txtPlaceVerify2", txtPlaceVerify2.Text)
        Report.SetCrText(ReportToView, "mskDate2", mskDate2.Text)
    End Sub
    ''' <summary>
    ''' Creates TDS_Form10I when it is missing. Both branches use the same column names, so the save
    ''' and load queries work against either engine.
    ''' </summary>
    Private Sub checkForm10ITable()
        On Error Resume Next
        Dim strSQL As String
        ' The table has no key; SaveForm10I's delete-then-insert is what keeps one row per
        ' AssesseeNo and AY.
        Dim strTableName As String = "TDS_Form10I"
        Call CheckDatabaseConnection()

        ' blnIsMySql selects the dialect. SQL Server has no CREATE TABLE IF NOT EXISTS here, so it
        ' first looks the name up in sys.Tables.
        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim dtrForm10I As SqlClient.SqlDataReader = GetReader(strSQL)

            ' Any row means the table already exists, so the create is skipped. The reader is
            ' closed on both paths before another command runs on the connection.
            If dtrForm10I.HasRows = True Then
                dtrForm10I.Close()
                GoTo Line1
            End If
            dtrForm10I.Close()

            strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                         "[AssesseeNo] [bigint] NOT NULL," & _
                         "[AY] [nvarchar](20) NULL," & _
                         "[AssesseeName] [nvarchar](max) NULL," & _
                         "[Address] [nvarchar](max) NULL," & _
                         "[Father] [nvarchar](max) NULL," & _
                         "[DependentOnName] [nvarchar](max) NULL," & _
                         "[Disease] [nvarchar](max) NULL," & _
                         "[DiseasePercent] [nvarchar](max) NULL," & _
                         "[SpecialistName] [nvarchar](max) NULL," & _
                         "[SpecialistNameVerify] [nvarchar](max) NULL," & _
                         "[SpecialistFatherVerify] [nvarchar](max) NULL," & _
                         "[NameVer] [nvarchar](max) NULL," & _
                         "[DiseaseVerify] [nvarchar](max) NULL," & _
                         "[PY] [nvarchar](20) NULL," & _
                         "[PlaceVerify1] [nvarchar](max) NULL," & _
                         "[DateVerify1] [nvarchar](50) NULL," & _
                         "[PlaceVerify2] [nvarchar](max) NULL," & _
                         "[DateVerify2] [nvarchar](50) NULL" & _
                         ") ON [PRIMARY]"
            RunSql(strSQL)
        Else
            ' The MySQL form guards itself with IF NOT EXISTS and so needs no lookup. Text columns
            ' are capped at 1000 characters rather than max.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(AssesseeNo bigint NOT NULL," & _
                        "AY nvarchar(20) NULL," & _
                        "AssesseeName nvarchar(1000) NULL," & _
                        "Address nvarchar(1000) NULL," & _
                        "Father nvarchar(1000) NULL," & _
                        "DependentOnName nvarchar(1000) NULL," & _
                        "Disease nvarchar(1000) NULL," & _
                         "DiseasePercent nvarchar(1000) NULL," & _
                         "SpecialistName nvarchar(1000) NULL," & _
                         "SpecialistNameVerify nvarchar(1000) NULL," & _
                         "SpecialistFatherVerify nvarchar(1000) NULL," & _
                         "NameVer nvarchar(1000) NULL," & _
                         "DiseaseVerify nvarchar(1000) NULL," & _
                         "PY nvarchar(20) NULL," & _
                         "PlaceVerify1 nvarchar(1000) NULL," & _
                         "DateVerify1 nvarchar(50) NULL," & _
                         "PlaceVerify2 nvarchar(1000) NULL," & _
                         "DateVerify2 nvarchar(50) NULL)"
            RunSql(strSQL)
        End If
Line1:
        Exit Sub
Line2:
        MsgBox("Error at frmForm10I: checkForm10ITable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Line1
    End Sub
    ''' <summary>
    ''' Writes the form for the assessee number in lblAssesseeNo and the year in lblAY. The order
    ''' is: snapshot the old rows, delete them, build a new row, then push it through UpdateDataSet.
    ''' </summary>
    Private Sub SaveForm10I()
        ' Any raised error jumps to the handler below, which marks the save as failed and restores
        ' the snapshot if the delete had already run.
        On Error GoTo Line2
        blnSaveFailed = False
        Dim strSQL As String
        Dim tblForm10ISave As New DataTable
        Dim drwForm10ISave As DataRow
        Dim blnNewFlg As Boolean = False

        Call CheckDatabaseConnection()

        Call checkForm10ITable()

        ' Deleting and then inserting keeps one row per AssesseeNo and AY. A second save replaces
        ' the first instead of adding a duplicate. The row is read before the delete so that a
        ' failed insert can put it back.
        strSQL = "delete From TDS_Form10I Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(lblAY.Text, "'", "''") & "'"
        ' Swapping the verb reuses the exact WHERE clause, so the snapshot holds the same rows the
        ' delete removes. Replace is case-sensitive, so the prefix must keep this spelling.
        Dim dtOld As DataTable = GetTable(Replace(strSQL, "delete From", "Select * From"))
        ' blnDeleted is still False if an error is raised before this point, so the handler then
        ' skips the restore.
        Dim blnDeleted As Boolean = RunSql(strSQL)

        ' After the delete this query returns no rows. It still yields a table with the right
        ' columns for NewRow, and the same text is handed to UpdateDataSet.
        strSQL = "Select * From TDS_Form10I Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(lblAY.Text, "'", "''") & "'"
        tblForm10ISave = GetTable(strSQL)
        drwForm10ISave = tblForm10ISave.NewRow
        drwForm10ISave.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        drwForm10ISave.Item("AY") = lblAY.Text
        drwForm10ISave.Item("AssesseeName") = txtName.Text
        drwForm10ISave.Item("Address") = txtAddress.Text
        drwForm10ISave.Item("Father") = txtFather.Text
        drwForm10ISave.Item("DependentOnName") = txtDependentOnName.Text
        drwForm10ISave.Item("Disease") = txtDiseases.Text
        drwForm10ISave.Item("DiseasePercent") = txtDiseasePercent.Text
        drwForm10ISave.Item("SpecialistName") = txtSpecialistName.Text
        drwForm10ISave.Item("SpecialistNameVerify") = txtSpecialistNameVerify.Text
        drwForm10ISave.Item("SpecialistFatherVerify") = txtSpecialistFatherVerify.Text
        drwForm10ISave.Item("NameVer") = txtNameVerify.Text
        drwForm10ISave.Item("DiseaseVerify") = txtDiseasesVerify.Text
        drwForm10ISave.Item("PY") = txtPY.Text
        drwForm10ISave.Item("PlaceVerify1") = txtPlaceVerify1.Text
        drwForm10ISave.Item("DateVerify1") = mskDate1.Text
        drwForm10ISave.Item("PlaceVerify2") = txtPlaceVerify2.Text
        drwForm10ISave.Item("DateVerify2") = mskDate2.Text
        tblForm10ISave.Rows.Add(drwForm10ISave)
        ' Both statements after Then are conditional on the colon line: a False return flags the
        ' failure and restores the snapshot, while success leaves blnSaveFailed False.
        If Not UpdateDataSet(strSQL, tblForm10ISave) Then blnSaveFailed = True : RestoreRows(strSQL, dtOld)

Line1:
        Exit Sub
Line2:
        blnSaveFailed = True
        MsgBox("Error at frmForm10I : SaveForm10I " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' strSQL holds whichever query was assigned last before the error, and that is the text
        ' passed to RestoreRows.
        If blnDeleted Then RestoreRows(strSQL, dtOld)
        Resume Line1
    End Sub
    ''' <summary>
    ''' Fills the controls from the saved row for the current lblAssesseeNo and lblAY. It must run
    ''' after the Load handler sets lblAY, because the query reads it.
    ''' </summary>
    Private Sub LoadForm10I()
        On Error Resume Next
        Dim strSQL As String
        Dim tblForm10I As New DataTable

        Call CheckDatabaseConnection()
        Call checkForm10ITable()

        strSQL = "Select * From TDS_Form10I Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(lblAY.Text, "'", "''") & "'"
        tblForm10I = GetTable(strSQL)
        ' With no saved row nothing changes, so the defaults set in the Load handler stay on
        ' screen. Only the first row is read.
        If tblForm10I.Rows.Count > 0 Then
            ' Each IIf maps a database null to its fallback. IIf evaluates both branches, and
            ' reading a null item is harmless here.
            txtName.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("AssesseeName")) = True, "", tblForm10I.Rows(0).Item("AssesseeName"))
            txtAddress.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("Address")) = True, "", tblForm10I.Rows(0).Item("Address"))
            txtPY.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("PY")) = True, "", tblForm10I.Rows(0).Item("PY"))
            txtFather.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("Father")) = True, "", tblForm10I.Rows(0).Item("Father"))
            txtDependentOnName.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("DependentOnName")) = True, 0, tblForm10I.Rows(0).Item("DependentOnName"))
            txtDiseases.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("Disease")) = True, "", tblForm10I.Rows(0).Item("Disease"))
            txtDiseasePercent.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("DiseasePercent")) = True, "", tblForm10I.Rows(0).Item("DiseasePercent"))
            txtSpecialistName.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("SpecialistName")) = True, "", tblForm10I.Rows(0).Item("SpecialistName"))
            txtSpecialistNameVerify.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("SpecialistNameVerify")) = True, 0, tblForm10I.Rows(0).Item("SpecialistNameVerify"))
            txtSpecialistFatherVerify.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("SpecialistFatherVerify")) = True, "", tblForm10I.Rows(0).Item("SpecialistFatherVerify"))
            txtNameVerify.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("NameVer")) = True, "", tblForm10I.Rows(0).Item("NameVer"))
            txtDiseasesVerify.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("DiseaseVerify")) = True, "", tblForm10I.Rows(0).Item("DiseaseVerify"))
            txtPlaceVerify1.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("PlaceVerify1")) = True, "", tblForm10I.Rows(0).Item("PlaceVerify1"))
            txtPlaceVerify2.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("PlaceVerify2")) = True, 0, tblForm10I.Rows(0).Item("PlaceVerify2"))
            mskDate1.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("DateVerify1")) = True, 0, tblForm10I.Rows(0).Item("DateVerify1"))
            mskDate2.Text = IIf(IsDBNull(tblForm10I.Rows(0).Item("DateVerify2")) = True, "", tblForm10I.Rows(0).Item("DateVerify2"))
        End If

Line1:
        Exit Sub
Line2:
        MsgBox("Error at frmForm10I: LoadForm10I" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Line1
    End Sub
    ''' <summary>
    ''' Styles the form from frmAssesseeIndex and fills default values from the assessee's details.
    ''' It then loads any saved form, which overrides those defaults, and finally restores the print
    ''' margins.
    ''' </summary>
    Private Sub frmForm10I_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        ' Runs before LoadForm10I queries the table, so a first use on a new database does not
        ' fail on a missing table.
        Call checkForm10ITable()

        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' Whatever LoadForm10I finds later replaces these defaults, so they only show for an
        ' assessee and year not yet saved.
        txtName.Text = frmAssesseeIndex.txtPrefix.Text & " " & GalreRen_TDS.strAssesseeName
        ' The address is built from flat, premises, road and area. Flat and road carry their own
        ' trailing ", " when present.
        If frmAssesseeIndex.txtFlat.Text <> "" Then
            txtAddress.Text = txtAddress.Text & frmAssesseeIndex.txtFlat.Text & ", "
        End If

        txtAddress.Text = txtAddress.Text & frmAssesseeIndex.txtPremises.Text
        If frmAssesseeIndex.txtRoad.Text <> "" Then
            txtAddress.Text = txtAddress.Text & frmAssesseeIndex.txtRoad.Text & ", "
        End If

        If frmAssesseeIndex.txtArea.Text <> "" Then
            txtAddress.Text = txtAddress.Text & frmAssesseeIndex.txtArea.Text
        End If

        ' A comma is added before the city only when some earlier part was written and the text
        ' does not already end with one.
        If txtAddress.Text <> "" AndAlso Not txtAddress.Text.EndsWith(", ") Then
            txtAddress.Text = txtAddress.Text & ", "
        End If

        ' City and district are always appended, so an address with no other parts starts directly
        ' with the city.
        txtAddress.Text = txtAddress.Text & frmAssesseeIndex.txtCity.Text & ", " & frmAssesseeIndex.txtDistrict.Text

        txtFather.Text = frmAssesseeIndex.txtFatherName.Text

        txtNameVerify.Text = GalreRen_TDS.strAssesseeName
        txtPlaceVerify1.Text = frmAssesseeIndex.txtCity.Text
        txtPlaceVerify2.Text = frmAssesseeIndex.txtCity.Text
        ' Both verification dates default to today in day/month/year order, the same order used by
        ' txtPY.
        mskDate1.Text = DateTime.Today.ToString(("dd/MM/yyyy"))
        mskDate2.Text = DateTime.Today.ToString(("dd/MM/yyyy"))
        ' The last four characters of the selected financial year give the year Y. txtPY becomes
        ' "31/03/Y", and lblAY becomes "Y-(Y+1)" through Val and CStr. Non-numeric text makes the
        ' second half 1.
        txtPY.Text = "31/03/" & Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)
        ' Every operand is a String, so + concatenates here. lblAY must be set before LoadForm10I,
        ' which filters on it.
        lblAY.Text = Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4) + "-" + CStr(Val(Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1)

        LoadForm10I()

        Dim sngLeft As Short, sngTop As Short
        ' GetMargin receives both variables and their values are then shown as the saved left and
        ' top margins for this report.
        GetMargin("Form10I", sngLeft, sngTop)
        ' Writing txtLeft and txtTop fires their TextChanged handlers, which set blnMarginCHange.
        txtLeft.Text = sngLeft
        txtTop.Text = sngTop

        ' Clearing the flag after the boxes are filled means only later user edits cause the
        ' margins to be saved.
        blnMarginCHange = False
        Me.Text = Me.Text & "- " & strAssesseeName

Line1:
        Exit Sub
Line2:
        MsgBox("Error at frmForm10I : frmForm10I_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Line1
    End Sub
    ''' <summary>
    ''' The button stays disabled while SaveForm10I runs, so a second click cannot start an
    ''' overlapping delete and insert.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        Call SaveForm10I()
        btnSave.Enabled = True
        ' Failures have already shown their own message inside SaveForm10I, so success is reported
        ' only when the flag is still False.
        If blnSaveFailed = False Then MsgBox("Data Saved Successfully")
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds the report and shows it in frmPreview. It shares every step with btnPrint_Click
    ''' except the last one.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo Line2
        Dim aPageMargin As PageMargins
        ' The preview is refused with a message only when blnETDSStandard is False, the license
        ' type is LIC_VERSION and the product is ETDS_STANDARD. Every other combination falls
        ' through.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", vbInformation)
                    Exit Sub
                Case Else
            End Select
        End If

        ' Margins are stored under the "Form10I" key only after an edit, so the next Load handler
        ' restores them.
        If blnMarginCHange = True Then AddUpdateMargin("Form10I", Val(txtLeft.Text), Val(txtTop.Text))

        ' A fresh ReportDocument is created on each click, so text from an earlier preview cannot
        ' carry over into this one.
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ' The report file is looked up in a Reports folder beside the running executable.
        ReportToView.Load(Application.StartupPath & "\Reports\Form10I.rpt")

        Call Populate10I()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        ' Crystal Reports page margins are in twips and 56.7 is twips per millimetre, so an entry
        ' of 10 gives 567 twips. Val reads empty or non-numeric text as 0.
        aPageMargin.leftMargin = Val(txtLeft.Text) * 56.7
        aPageMargin.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(aPageMargin)
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

Line1:
        Exit Sub
Line2:
        MsgBox("Error at frmForm10I : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Line1
    End Sub
    ''' <summary>
    ''' Each GotFocus handler selects the whole text so that typing replaces the field instead of
    ''' inserting into it.
    ''' </summary>
    Private Sub txtName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        txtName.SelectAll()
    End Sub
    Private Sub txtAddress_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress.GotFocus
        txtAddress.SelectAll()
    End Sub
    Private Sub txtFather_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFather.GotFocus
        txtFather.SelectAll()
    End Sub
    Private Sub txtDependentOnName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDependentOnName.GotFocus
        txtDependentOnName.SelectAll()
    End Sub
    Private Sub txtDiseases_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiseases.GotFocus
        txtDiseases.SelectAll()
    End Sub
    Private Sub txtDiseasePercent_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiseasePercent.GotFocus
        txtDiseasePercent.SelectAll()
    End Sub
    Private Sub txtSpecialistName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpecialistName.GotFocus
        txtSpecialistName.SelectAll()
    End Sub
    Private Sub txtSpecialistNameVerify_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpecialistNameVerify.GotFocus
        txtSpecialistNameVerify.SelectAll()
    End Sub
    Private Sub txtSpecialistFatherVerify_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpecialistFatherVerify.GotFocus
        txtSpecialistFatherVerify.SelectAll()
    End Sub
    Private Sub txtNameVerify_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNameVerify.GotFocus
        txtNameVerify.SelectAll()
    End Sub
    Private Sub txtpy_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPY.GotFocus
        txtPY.SelectAll()
    End Sub
    Private Sub txtDiseasesVerify_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiseasesVerify.GotFocus
        txtDiseasesVerify.SelectAll()
    End Sub
    Private Sub txtPlaceVerify1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPlaceVerify1.GotFocus
        txtPlaceVerify1.SelectAll()
    End Sub
    Private Sub txtPlaceVerify2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPlaceVerify2.GotFocus
        txtPlaceVerify2.SelectAll()
    End Sub
    Private Sub mskDate1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskDate1.GotFocus
        mskDate1.SelectAll()
    End Sub
    Private Sub mskDate2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskDate2.GotFocus
        mskDate2.SelectAll()
    End Sub
    Private Sub txtLeft_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.GotFocus
        txtLeft.SelectAll()
    End Sub
    ''' <summary>
    ''' Any change to either margin box, including the programmatic one in the Load handler, marks
    ''' the margins for saving.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginCHange = True
    End Sub
    Private Sub txtTop_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.GotFocus
        txtTop.SelectAll()
    End Sub
    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginCHange = True
    End Sub
    '*******************************************************************
    '                 Section for Mouse Hover Effect
    '******************************************************************* 
    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        ' The hover handlers swap each button to frmAssesseeIndex's hover image, and the leave
        ' handlers restore the normal background used at load.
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
    Private Sub btnPrint_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.GotFocus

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

    ''' <summary>
    ''' Prepares the report exactly as btnPreview_Click does, with the same license check, margin
    ''' save and field copy. It then opens frmPrint and leaves the prepared report in the global
    ''' ReportToView.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo Line2
        Dim aPageMargin As PageMargins
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", vbInformation)
                    Exit Sub
                Case Else
            End Select
        End If

        ' Margins are persisted before the report is built, so the values used here are also the
        ' ones restored on the next open.
        If blnMarginCHange = True Then AddUpdateMargin("Form10I", Val(txtLeft.Text), Val(txtTop.Text))

        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form10I.rpt")

        Call Populate10I()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        aPageMargin.leftMargin = Val(txtLeft.Text) * 56.7
        aPageMargin.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(aPageMargin)
        ' The report is fully populated and its margins applied before frmPrint is shown.
        frmPrint.Show()

Line1:
        Exit Sub
Line2:
        MsgBox("Error at frmForm10I: btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Line1
    End Sub

    Private Sub txtDiseasesVerify_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiseasesVerify.TextChanged

    End Sub

    Private Sub txtFather_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFather.TextChanged

    End Sub
End Class
