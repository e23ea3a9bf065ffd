' Edits, saves and prints a Form 10A record for one assessee and financial year, keyed by the
' values in lblAssesseeNo and lblFY. On load the text boxes are first filled from frmAssesseeIndex
' and MDIParent1. The TDS_Form10A table is then created if it is missing, and any saved row for
' that assessee and year overwrites the filled-in defaults. Save writes every text box back to
' that single row, inserting it when none exists. Preview and Print both rebuild the shared
' ReportToView from Form10A.rpt, push the field values into it, and set paper size and margins
' before showing a viewer form. Margins are stored under the name "Form10A" only after the user
' has edited one of the margin boxes.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.Shared
Public Class frmForm10A

    ''' <summary>
    ''' Set by the TextChanged handlers of txtLeft and txtTop and cleared at the end of Load, so
    ''' only user edits count. It is not cleared after a save, so every later Preview or Print
    ''' stores the margins again.
    ''' </summary>
    Dim blnMarginChange As Boolean

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the report exactly as btnPreview_Click does, then opens frmPrint. Unlike the preview
    ''' path, no report source is assigned here before the form is shown.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo ErrHandler

        ' The product check runs before any work, so on the blocked licence combination nothing is
        ' saved or loaded. Only ETDS_STANDARD is blocked; every other product falls through the
        ' Select Case.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in " & _
                               "TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' PageMargins is a structure, so it needs no New; only its left and top members are
        ' assigned below.
        Dim objMargins As PageMargins

        ' Margins are stored before the report is built, so they are kept even if a later step
        ' fails and jumps to ErrHandler.
        If blnMarginChange = True Then
            AddUpdateMargin("Form10A", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ' A fresh document is loaded from the Reports folder under the startup path on every
        ' click, so values pushed for an earlier assessee never carry over.
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form10A.rpt")

        ' The report must already be loaded here, because PopulateForm10A writes into
        ' ReportToView's sections, text objects and parameters.
        PopulateForm10A()

        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        ' Val reads the leading number from the box and gives 0 for empty or non-numeric text, so
        ' a left value of 10 becomes 567 and a blank box becomes 0.
        objMargins.leftMargin = Val(txtLeft.Text) * 56.7
        objMargins.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(objMargins)

        frmPrint.Show()

Exit_Sub:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm10A : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Sub

    End Sub

    ''' <summary>
    ''' Copies the form's values into the loaded report, mostly through SetCrText by text-object
    ''' name; the names passed must match objects defined in Form10A.rpt.
    ''' </summary>
    Private Sub PopulateForm10A()

        ' Resume Next means a missing section, text object or parameter in the .rpt is skipped
        ' silently, and the remaining values are still written. Such errors never reach the
        ' caller's ErrHandler.
        On Error Resume Next
        ' The letterhead checkbox shows or hides the whole report section named secForm10AHeader.
        If chkPrintLetterHead.Checked = True Then
            ReportToView.ReportDefinition.Sections("secForm10AHeader").SectionFormat.EnableSuppress = False
        Else
            ReportToView.ReportDefinition.Sections("secForm10AHeader").SectionFormat.EnableSuppress = True
        End If

        SetCrText(ReportToView, "txtFileNo", txtFileNo.Text)
        SetCrText(ReportToView, "txtCoName", txtCoName.Text)
        SetCrText(ReportToView, "txtCATitle", txtCATitle.Text)
        SetCrText(ReportToView, "txtCoAddress1", txtCoAddress1.Text)
        SetCrText(ReportToView, "txtCoAddress2", txtCoAddress2.Text)
        SetCrText(ReportToView, "txtName", txtName.Text)
        SetCrText(ReportToView, "txtInstitution", txtInstitution.Text)
        SetCrText(ReportToView, "txtNameTrust", txtNameTrust.Text)
        SetCrText(ReportToView, "txtAddress1", txtAddress1.Text)
        SetCrText(ReportToView, "txtAddress2", txtAddress2.Text)
        SetCrText(ReportToView, "txtAddress3", txtAddress3.Text)
        SetCrText(ReportToView, "txtNameAuthor", txtNameAuthor.Text)
        SetCrText(ReportToView, "txtAddAuthor", txtAddAuthor.Text)
        SetCrText(ReportToView, "mskDateOfCreation", mskDateOfCreation.Text)

        'Supports more than one line of trustees
        Dim strLines1() As String = txtNameTrustee.Text.Split(vbCr)
        ' The trustee lines are rejoined with Environment.NewLine. For "A" vbCr "B" the result is
        ' "A" NewLine "B". Leading empty pieces are dropped, because the accumulator is still ""
        ' when they are reached.
        Dim StrNameTrustee1 As String = ""
        Dim intNameTrustee1 As Integer
        For intNameTrustee1 = 0 To strLines1.Length - 1
            If StrNameTrustee1 = "" Then
                StrNameTrustee1 = strLines1(intNameTrustee1)
            Else
                StrNameTrustee1 = StrNameTrustee1 & Environment.NewLine & strLines1(intNameTrustee1)
            End If
        Next
        ' The trustee text goes to the report parameter "ABC" rather than to a text object, so the
        ' .rpt must declare a parameter with that name. The trustee address (txtAddTrustee) is
        ' saved and loaded by this form but is not sent to the report.
        ReportToView.SetParameterValue("ABC", StrNameTrustee1)

        SetCrText(ReportToView, "mskDate", mskDate.Text)
        SetCrText(ReportToView, "txtDesignation", txtDesignation.Text)
        SetCrText(ReportToView, "txtFooterAddress1", txtFooterAddress1.Text)
        SetCrText(ReportToView, "txtFooterAddress2", txtFooterAddress2.Text)
        SetCrText(ReportToView, "txtFooterAddress3", txtFooterAddress3.Text)
    End Sub

    ''' <summary>
    ''' Loads Form10A.rpt, fills it, sets A4 paper and the left and top margins, then binds it to
    ''' the viewer on frmPreview. Any error stops the sequence and shows the method name with the
    ''' error text.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo ErrHandler

        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in " & _
                               "TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        Dim objMargins As PageMargins
        If blnMarginChange = True Then
            AddUpdateMargin("Form10A", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form10A.rpt")

        PopulateForm10A()

        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        objMargins.leftMargin = Val(txtLeft.Text) * 56.7
        objMargins.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(objMargins)

        ' The viewer receives the same ReportToView object that the Print path rebuilds, so a
        ' later Print or Preview replaces the report shown here.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

Exit_Sub:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm10A : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Sub
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveForm10A()
    End Sub

    ''' <summary>
    ''' Upserts one TDS_Form10A row per AssesseeNo and FY pair. The same SELECT is passed to
    ''' UpdateDataSet, so the column names here must match those created in CheckForm10A.
    ''' </summary>
    Private Sub SaveForm10A()
        On Error GoTo ErrHandler

        Call CheckDatabaseConnection()
        ' Val turns the assessee label into a number (0 when blank). The FY text has its single
        ' quotes doubled so it stays inside the string literal.
        Dim StrSql As String = "Select * From TDS_Form10A Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY ='" & lblFY.Text.Replace("'", "''") & "'"
        Dim mrs As DataTable
        Dim mrow As DataRow

        mrs = GetTable(StrSql)

        ' When no row exists, a detached new row is filled first and only appended after all
        ' columns are set. An existing row is edited in place.
        If mrs.Rows.Count = 0 Then
            mrow = mrs.NewRow()
        Else
            mrow = mrs.Rows(0)
        End If

        mrow.Item("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
        mrow.Item("FY") = Me.lblFY.Text
        mrow.Item("CoName") = txtCoName.Text
        mrow.Item("CATitle") = txtCATitle.Text
        mrow.Item("CoAdd1") = txtCoAddress1.Text
        mrow.Item("CoAdd2") = txtCoAddress2.Text
        mrow.Item("FileNo") = txtFileNo.Text
        mrow.Item("Name") = txtName.Text
        mrow.Item("Institution") = txtInstitution.Text
        mrow.Item("NameTrust") = txtNameTrust.Text
        mrow.Item("Add1") = txtAddress1.Text
        mrow.Item("Add2") = txtAddress2.Text
        mrow.Item("Add3") = txtAddress3.Text
        mrow.Item("NameAuthor") = txtNameAuthor.Text
        mrow.Item("AddAuthor") = txtAddAuthor.Text
        mrow.Item("DateCreation") = mskDateOfCreation.Text
        ' The raw trustee text is stored with its original line breaks, not the rejoined form sent
        ' to the report.
        mrow.Item("NameTrustee") = txtNameTrustee.Text
        mrow.Item("AddTrustee") = txtAddTrustee.Text
        mrow.Item("FormDate") = mskDate.Text
        mrow.Item("Designation") = txtDesignation.Text
        mrow.Item("FooterADD1") = txtFooterAddress1.Text
        mrow.Item("FooterADD2") = txtFooterAddress2.Text
        mrow.Item("FooterADD3") = txtFooterAddress3.Text

        If mrs.Rows.Count = 0 Then mrs.Rows.Add(mrow)

        UpdateDataSet(StrSql, mrs)
        ' This message appears only when no earlier step raised an error, because any error jumps
        ' to ErrHandler past it.
        MsgBox("Data Saved Successfully", MsgBoxStyle.OkOnly)

Exit_Sub:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm10A : SaveForm10A " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Sub
    End Sub

    ''' <summary>
    ''' Order matters here. FillFromMaster sets defaults, CheckForm10A makes sure the table exists,
    ''' and LoadForm10A then overwrites the defaults with any saved row. Reversing the last two
    ''' would query a table that may not exist yet.
    ''' </summary>
    Private Sub frmForm10A_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lngLeft As Short, lngTop As Short
        ' On any error the handler only shows a message, so every step after the failing one is
        ' skipped, including margin loading and the title suffix.
        On Error GoTo L0

        Me.MdiParent = MDIParent1
        ' The form's colours and button images are taken from frmAssesseeIndex, so that form must
        ' already be loaded.
        BackColor = frmAssesseeIndex.BackColor
        BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        FillFromMaster()
        CheckForm10A()
        LoadForm10A()

        ' The Short values GetMargin leaves in lngLeft and lngTop are shown in the margin boxes.
        GetMargin("Form10A", lngLeft, lngTop)

        Me.txtLeft.Text = lngLeft
        Me.txtTop.Text = lngTop
        ' Assigning the margin boxes fires their TextChanged handlers and sets the flag to True,
        ' so it is reset afterwards. This keeps an untouched form from storing margins.
        blnMarginChange = False

        Me.Text = Me.Text & "- " & strAssesseeName
        Exit Sub

L0:
        MsgBox("Error at frmForm10A : frmForm10A_Load" & vbCrLf & Err.Description, 64)
    End Sub

    ''' <summary>
    ''' Makes sure TDS_Form10A exists, branching on blnIsMySql. The column list must stay in step
    ''' with SaveForm10A and LoadForm10A.
    ''' </summary>
    Private Sub CheckForm10A()
        On Error GoTo L0
        Dim strTableName As String = "TDS_Form10A"
        Dim strSql As String

        Call CheckDatabaseConnection()

        ' SQL Server has no CREATE TABLE IF NOT EXISTS form here, so the table name is looked up
        ' in sys.Tables first and the method returns early when it is found.
        If Not blnIsMySql = True Then
            strSql = "Select * from sys.Tables where name ='" & strTableName & "'"

            Dim readerDetails As SqlClient.SqlDataReader = GetReader(strSql)
            ' The reader is closed on both paths, so the connection is free before RunSql issues
            ' the CREATE statement.
            If readerDetails.HasRows = True Then
                readerDetails.Close()
                Exit Sub
            End If
            readerDetails.Close()

            ' ID is an identity primary key. Text columns are mostly nvarchar(max), while FY,
            ' FileNo and the two date columns are capped at 20 characters.
            strSql = "CREATE TABLE [dbo].[" & _
                    strTableName & _
                    "]([ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                    "[AssesseeNo] [bigint] NULL," & _
                    "[FY] [nvarchar](20) NULL," & _
                    "[Name] [nvarchar](max) NULL," & _
                    "[Institution] [nvarchar](max) NULL," & _
                    "[CoName] [nvarchar](max) NULL," & _
                    "[CATitle] [nvarchar](max) NULL," & _
                    "[CoAdd1] [nvarchar](max) NULL," & _
                    "[CoAdd2] [nvarchar](max) NULL," & _
                    "[FileNo] [nvarchar](20) NULL," & _
                    "[NameTrust] [nvarchar](max) NULL," & _
                    "[Add1] [nvarchar](max) NULL," & _
                    "[Add2] [nvarchar](max) NULL," & _
                    "[Add3] [nvarchar](max) NULL," & _
                    "[NameAuthor] [nvarchar](max) NULL," & _
                    "[AddAuthor] [nvarchar](max) NULL," & _
                    "[DateCreation] [nvarchar](20) NULL," & _
                    "[NameTrustee] [nvarchar](max) NULL," & _
                    "[AddTrustee] [nvarchar](max) NULL," & _
                    "[FormDate] [nvarchar](20) NULL," & _
                    "[Designation] [nvarchar](100) NULL," & _
                    "[FooterADD1] [nvarchar](max) NULL," & _
                    "[FooterADD2] [nvarchar](max) NULL," & _
                    "[FooterADD3] [nvarchar](max) NULL," & _
                    "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED " & _
                    "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            RunSql(strSql)

        Else
            ' The MySQL branch relies on IF NOT EXISTS, so it needs no lookup. Its long text
            ' columns are limited to 300 characters instead of max.
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & _
                    "(ID bigint NOT NULL AUTO_INCREMENT," & _
                    "AssesseeNo bigint NULL," & _
                    "FY nvarchar(20) NULL," & _
                    "Name nvarchar(300) NULL," & _
                    "Institution nvarchar(300) NULL," & _
                    "CoName nvarchar(300) NULL," & _
                    "CATitle nvarchar(300) NULL," & _
                    "CoAdd1 nvarchar(300) NULL," & _
                    "CoAdd2 nvarchar(300) NULL," & _
                    "FileNo nvarchar(20) NULL," & _
                    "NameTrust nvarchar(300) NULL," & _
                    "Add1 nvarchar(300) NULL," & _
                    "Add2 nvarchar(300) NULL," & _
                    "Add3 nvarchar(300) NULL," & _
                    "NameAuthor nvarchar(300) NULL," & _
                    "AddAuthor nvarchar(300) NULL," & _
                    "DateCreation nvarchar(20) NULL," & _
                    "NameTrustee nvarchar(300) NULL," & _
                    "AddTrustee nvarchar(300) NULL," & _
                    "FormDate nvarchar(20) NULL," & _
                    "Designation nvarchar(100) NULL," & _
                    "FooterADD1 nvarchar(300) NULL," & _
                    "FooterADD2 nvarchar(300) NULL," & _
                    "FooterADD3 nvarchar(300) NULL " & _
                    ",PRIMARY KEY (`ID`));"
            RunSql(strSql)
        End If
Exit_Sub:
        Exit Sub
L0:
        MsgBox("Error at frmForm10A: CheckForm10A " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Sub
    End Sub

    ''' <summary>
    ''' Reads the saved row for the current assessee and year into the text boxes. When there is no
    ''' row, the defaults from FillFromMaster stay in place.
    ''' </summary>
    Private Sub LoadForm10A()
        On Error GoTo L1

        Dim strSQL As String

        strSQL = "Select * From TDS_Form10A Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY ='" & lblFY.Text.Replace("'", "''") & "'"

        Dim rowTDS10A As DataRow
        Dim dtTDS10A As DataTable
        dtTDS10A = GetTable(strSQL)

        If dtTDS10A.Rows.Count > 0 Then


            ' Only the first matching row is used, in case the query returns more than one.
            rowTDS10A = dtTDS10A.Rows(0)
            ' Each IIf maps a database NULL to an empty string, so a partly filled row blanks
            ' those boxes instead of keeping the master defaults.
            txtFileNo.Text = IIf(IsDBNull(rowTDS10A.Item("FileNo")), "", rowTDS10A.Item("FileNo"))
            txtName.Text = IIf(IsDBNull(rowTDS10A.Item("Name")), "", rowTDS10A.Item("Name"))
            txtInstitution.Text = IIf(IsDBNull(rowTDS10A.Item("Institution")), "", rowTDS10A.Item("Institution"))
            txtCoName.Text = IIf(IsDBNull(rowTDS10A.Item("CoName")), "", rowTDS10A.Item("CoName"))
            txtCATitle.Text = IIf(IsDBNull(rowTDS10A.Item("CATitle")), "", rowTDS10A.Item("CATitle"))
            txtCoAddress1.Text = IIf(IsDBNull(rowTDS10A.Item("CoAdd1")), "", rowTDS10A.Item("CoAdd1"))
            txtCoAddress2.Text = IIf(IsDBNull(rowTDS10A.Item("CoAdd2")), "", rowTDS10A.Item("CoAdd2"))
            txtNameTrust.Text = IIf(IsDBNull(rowTDS10A.Item("NameTrust")), "", rowTDS10A.Item("NameTrust"))
            txtAddress1.Text = IIf(IsDBNull(rowTDS10A.Item("Add1")), "", rowTDS10A.Item("Add1"))
            txtAddress2.Text = IIf(IsDBNull(rowTDS10A.Item("Add2")), "", rowTDS10A.Item("Add2"))
            txtAddress3.Text = IIf(IsDBNull(rowTDS10A.Item("Add3")), "", rowTDS10A.Item("Add3"))
            ' A saved FormDate replaces the today's-date default, so that default survives only
            ' for records not yet saved.
            mskDate.Text = IIf(IsDBNull(rowTDS10A.Item("FormDate")), "", rowTDS10A.Item("FormDate"))
            txtNameAuthor.Text = IIf(IsDBNull(rowTDS10A.Item("NameAuthor")), "", rowTDS10A.Item("NameAuthor"))
            txtAddAuthor.Text = IIf(IsDBNull(rowTDS10A.Item("AddAuthor")), "", rowTDS10A.Item("AddAuthor"))
            mskDateOfCreation.Text = IIf(IsDBNull(rowTDS10A.Item("DateCreation")), "", rowTDS10A.Item("DateCreation"))
            txtNameTrustee.Text = IIf(IsDBNull(rowTDS10A.Item("NameTrustee")), "", rowTDS10A.Item("NameTrustee"))
            txtAddTrustee.Text = IIf(IsDBNull(rowTDS10A.Item("AddTrustee")), "", rowTDS10A.Item("AddTrustee"))
            txtDesignation.Text = IIf(IsDBNull(rowTDS10A.Item("Designation")), "", rowTDS10A.Item("Designation"))
            txtFooterAddress1.Text = IIf(IsDBNull(rowTDS10A.Item("FooterADD1")), "", rowTDS10A.Item("FooterADD1"))
            txtFooterAddress2.Text = IIf(IsDBNull(rowTDS10A.Item("FooterADD2")), "", rowTDS10A.Item("FooterADD2"))
            txtFooterAddress3.Text = IIf(IsDBNull(rowTDS10A.Item("FooterADD3")), "", rowTDS10A.Item("FooterADD3"))


        End If


Exit_Sub:
        Exit Sub
L1:
        MsgBox("Error at frmForm10A : LoadForm10A" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Sub
    End Sub

    ''' <summary>
    ''' This handler and the other Enter handlers below select the whole box on focus, so typing
    ''' replaces the existing value.
    ''' </summary>
    Private Sub txtName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.Enter
        txtName.SelectAll()
    End Sub

    Private Sub txtInstitution_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInstitution.Enter
        txtInstitution.SelectAll()
    End Sub

    Private Sub txtNameTrust_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNameTrust.Enter
        txtNameTrust.SelectAll()
    End Sub

    Private Sub txtAddress1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress1.Enter
        txtAddress1.SelectAll()
    End Sub

    Private Sub txtAddress2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress2.Enter
        txtAddress2.SelectAll()
    End Sub

    Private Sub txtAddress3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress3.Enter
        txtAddress3.SelectAll()
    End Sub

    Private Sub txtNameAuthor_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNameAuthor.Enter
        txtNameAuthor.SelectAll()
    End Sub

    Private Sub txtAddAuthor_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddAuthor.Enter
        txtAddAuthor.SelectAll()
    End Sub

    Private Sub mskDateOfCreation_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskDateOfCreation.Enter
        mskDateOfCreation.SelectAll()
    End Sub

    Private Sub txtNameTrustee_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNameTrustee.Enter
        txtNameTrustee.SelectAll()
    End Sub

    Private Sub txtAddTrustee_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddTrustee.Enter
        txtAddTrustee.SelectAll()
    End Sub

    Private Sub mskDate_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskDate.Enter
        mskDate.SelectAll()
    End Sub

    Private Sub txtDesignation_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesignation.Enter
        txtDesignation.SelectAll()
    End Sub

    Private Sub txtFooterAddress1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFooterAddress1.Enter
        txtFooterAddress1.SelectAll()
    End Sub

    Private Sub txtFooterAddress2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFooterAddress2.Enter
        txtFooterAddress2.SelectAll()
    End Sub

    Private Sub txtFooterAddress3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFooterAddress3.Enter
        txtFooterAddress3.SelectAll()
    End Sub

    Private Sub txtLeft_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.Enter
        Me.txtLeft.SelectAll()
    End Sub
    ''' <summary>
    ''' Any change to the left or top margin box marks the margins for storage on the next Preview
    ''' or Print.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub
    Private Sub txtTop_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.Enter
        Me.txtTop.SelectAll()
    End Sub
    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtCoName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoName.Enter
        txtCoName.SelectAll()
    End Sub

    Private Sub txtCATitle_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCATitle.Enter
        txtCATitle.SelectAll()
    End Sub

    Private Sub txtCoAddress1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoAddress1.Enter
        txtCoAddress1.SelectAll()
    End Sub

    Private Sub txtCoAddress2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoAddress2.Enter
        txtCoAddress2.SelectAll()
    End Sub

    ''' <summary>
    ''' This handler and the other hover handlers swap a button to btnImage.Image while the pointer
    ''' is over it, and the matching MouseLeave handler restores btnImage.BackgroundImage.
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

    ''' <summary>
    ''' Fills defaults from the assessee master form and the MDI parent before any saved row is
    ''' loaded. It reads frmAssesseeIndex directly, so that form's controls must hold the current
    ''' assessee.
    ''' </summary>
    Private Sub FillFromMaster()


        Me.txtFileNo.Text = frmAssesseeIndex.txtFileNo.Text
        Me.txtCoName.Text = MDIParent1.lblCompanyName.Text
        ' The title line is fixed text and is not read from the master form.
        Me.txtCATitle.Text = "CHARTERED ACCOUNTANTS"
        Me.mskDateOfCreation.Text = frmAssesseeIndex.mskDOB.Text
        Me.mskDate.Text = Date.Today.ToString("dd/MM/yyyy")

        ' Index 0 of the status combo uses strAssesseeName. Any other index uses the name in
        ' txtPRNAme.
        If frmAssesseeIndex.cboStatus.SelectedIndex = 0 Then ' Individual
            Me.txtName.Text = strAssesseeName
        Else
            Me.txtName.Text = frmAssesseeIndex.txtPRNAme.Text
        End If

        Me.txtInstitution.Text = frmAssesseeIndex.txtOfficeName.Text
        Me.txtNameTrust.Text = frmAssesseeIndex.txtOfficeName.Text.ToUpper

        ' With an office name, that name starts both the body and footer address blocks. Without
        ' one, the body address boxes are left unchanged and the footer lines move up one.
        If Not frmAssesseeIndex.txtOfficeName.Text = "" Then
            Me.txtAddress1.Text = frmAssesseeIndex.txtOfficeName.Text
            Me.txtAddress2.Text = frmAssesseeIndex.txtFlat.Text & ", " & frmAssesseeIndex.txtPremises.Text
            Me.txtAddress3.Text = frmAssesseeIndex.txtRoad.Text
            If Not frmAssesseeIndex.txtArea.Text = "" Then
                Me.txtAddress3.Text = txtAddress3.Text & ", " & frmAssesseeIndex.txtArea.Text
            End If
            If txtAddress3.Text <> "" Then Me.txtAddress3.Text = txtAddress3.Text & ", "
            ' With Road "R", Area "A", City "C", District "D" and PIN "P" this gives "R, A, C,D,
            ' P". With Road and Area both empty, the joining comma is skipped and it gives "C,D,
            ' P".
            Me.txtAddress3.Text = txtAddress3.Text & frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", " & frmAssesseeIndex.mskPIN.Text

            Me.txtFooterAddress1.Text = frmAssesseeIndex.txtOfficeName.Text
            Me.txtFooterAddress2.Text = frmAssesseeIndex.txtFlat.Text & ", " & frmAssesseeIndex.txtPremises.Text
            Me.txtFooterAddress3.Text = frmAssesseeIndex.txtRoad.Text
            If Not frmAssesseeIndex.txtArea.Text = "" Then
                Me.txtFooterAddress3.Text = txtFooterAddress3.Text & ", " & frmAssesseeIndex.txtArea.Text
            End If
            If txtFooterAddress3.Text <> "" Then Me.txtFooterAddress3.Text = txtFooterAddress3.Text & ", "
            Me.txtFooterAddress3.Text = txtFooterAddress3.Text & frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", " & frmAssesseeIndex.mskPIN.Text

        Else

            ' The footer is rebuilt from flat and premises, then road and area, then city,
            ' district and PIN, with the same separators as above.
            Me.txtFooterAddress1.Text = frmAssesseeIndex.txtFlat.Text & ", " & frmAssesseeIndex.txtPremises.Text
            Me.txtFooterAddress2.Text = frmAssesseeIndex.txtRoad.Text
            If Not frmAssesseeIndex.txtArea.Text = "" Then
                Me.txtFooterAddress2.Text = txtFooterAddress2.Text & ", " & frmAssesseeIndex.txtArea.Text
            End If
            Me.txtFooterAddress3.Text = frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", " & frmAssesseeIndex.mskPIN.Text

        End If
    End Sub
End Class
