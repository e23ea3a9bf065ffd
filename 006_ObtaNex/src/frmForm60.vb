' Fills in, stores and prints a Form 60 declaration for the assessee currently open in
' frmAssesseeIndex, for the assessment year derived from that form's financial-year combo. On load
' it copies name, address, place and today's date from frmAssesseeIndex, makes sure the TDS_Form60
' table exists, then overwrites those defaults with any saved row for the same assessee number and
' year. Save writes the fields back to that one row, inserting it when none exists. Preview and
' Print both build a fresh Crystal ReportDocument from Reports\Form60.rpt into the shared
' ReportToView, copy the fields into it through Populate60, and apply the stored page margins.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmForm60

    ''' <summary>
    ''' True once the user edits txtLeft or txtTop after load; Preview and Print only persist the
    ''' margins through AddUpdateMargin while this is set.
    ''' </summary>
    Dim blnMarginCHange As Boolean
    Private Sub frmForm60_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error shows a message and resumes at L0, so the form still opens with whatever was
        ' filled before the failure.
        On Error GoTo ErrHandler
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        grpAssessedTax.Visible = True
        grpAssessedTax.BringToFront()
        grpAssessedTax.Left = 28
        grpAssessedTax.Top = 156
        grpAssessedTax.Width = 869
        grpAssessedTax.Height = 108
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        radYes.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        radNo.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' Takes the last four characters of the financial-year text and appends that number plus
        ' one; arithmetic binds before &, so a combo text ending in 2024 gives "2024-2025". This
        ' value is part of the key used by LoadForm60 and SaveForm60.
        lblAY.Text = Strings.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & Val(Strings.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1
        txtName.Text = strAssesseeName
        txtAdd.Text = ""
        ' Builds the address from flat, premises, city and district. For example, flat "12",
        ' premises "Park Rd", city "Pune", district "West" give "12, Park Rd, Pune, West". With
        ' flat and premises both empty, txtAdd stays "" and no separator is added, giving "Pune,
        ' West".
        If frmAssesseeIndex.txtFlat.Text <> "" Then
            txtAdd.Text = txtAdd.Text & frmAssesseeIndex.txtFlat.Text & ", "
        End If
        txtAdd.Text = txtAdd.Text & frmAssesseeIndex.txtPremises.Text
        ' Flat ends in ", " when premises is empty, so this check stops a doubled separator before
        ' the city.
        If txtAdd.Text <> "" AndAlso Not txtAdd.Text.EndsWith(", ") Then
            txtAdd.Text = txtAdd.Text & ", "
        End If
        txtAdd.Text = txtAdd.Text & frmAssesseeIndex.txtCity.Text & ", " & frmAssesseeIndex.txtDistrict.Text

        txtPlace.Text = frmAssesseeIndex.txtCity.Text

        mskDate.Text = Date.Today.ToString("dd/MM/yyyy")

        txtVarName.Text = strAssesseeName
        ' Day number plus the suffix from SuffixOfDay, for the wording of the verification text.
        txtVarToday.Text = Date.Today.Day.ToString + SuffixOfDay(Date.Today.Day)
        txtDayOf.Text = Date.Today.ToString("MMMM") & ", " & Date.Today.ToString("yyyy")

        ' The table must exist before LoadForm60 queries it, so this order matters; LoadForm60
        ' then replaces the defaults set above with any saved values.
        checkForm60()
        LoadForm60()
        Dim L, t As Int16
        ' Reads the stored left and top margins for the "Form60" key into L and t.
        GetMargin("Form60", L, t)
        txtLeft.Text = L
        txtTop.Text = t
        ' Writing txtLeft and txtTop just above raises their TextChanged handlers, which set the
        ' flag; resetting it here keeps an unedited load from saving margins again.
        blnMarginCHange = False
        Me.Text = Me.Text & "- " & strAssesseeName
L0:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm60 : frmForm60_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ensures TDS_Form60 exists, choosing SQL Server or MySQL syntax from blnIsMySql.
    ''' </summary>
    Private Sub checkForm60()
        On Error GoTo ErrHandler
        Dim Sql As String
        DataGateway.CheckDatabaseConnection()
        Dim tbl As String
        tbl = "TDS_Form60"
        If Not blnIsMySql Then
            ' On SQL Server, looks the table up in sys.Tables and returns early if it is already
            ' there, so CREATE TABLE only runs on first use.
            Sql = "Select * from sys.Tables where name ='" & tbl & "'"
            Dim dr As SqlDataReader
            dr = GetReader(Sql)
            If dr.HasRows Then
                dr.Close()
                Exit Sub
            End If
            dr.Close()

            ' Identity ID as clustered primary key; one row per assessee and year is kept by
            ' SaveForm60 rather than by a constraint. Text columns here are nvarchar(max), while
            ' the MySQL branch caps them at 500.
            Sql = "CREATE TABLE [dbo].[" & tbl & "](" &
                    "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                    "[AssesseeNo] [bigint] NULL," &
                    "[AY] [nvarchar](10) NULL," &
                    "[Name] [nvarchar](200) NULL," &
                    "[Address] [nvarchar](max) NULL," &
                    "[Perticular] [nvarchar](max) NULL," &
                    "[Amount] [float] NULL," &
                    "[YesNoPrefix] [tinyint] NULL," &
                    "[DetailsOfWard] [nvarchar](max) NULL," &
                    "[Reason] [nvarchar](max) NULL," &
                    "[DetailsOfDoc] [nvarchar](max) NULL," &
                    "[VarName] [nvarchar](150) NULL," &
                    "[VarToday] [nvarchar](50) NULL," &
                    "[VarDayOf] [nvarchar](50) NULL," &
                    "[FormDate] [nvarchar](20) NULL," &
                    "[Place] [nvarchar](50) NULL," &
                    "CONSTRAINT [PK_" & tbl & "] PRIMARY KEY CLUSTERED " &
                    "([ID] ASC)" &
                    "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
                    ") ON [PRIMARY]"
            RunSql(Sql)
        Else
            ' MySQL accepts IF NOT EXISTS directly, so no existence query is needed in this
            ' branch.
            Sql = "CREATE TABLE IF NOT EXISTS " & tbl & "(" &
                    "ID bigint NOT NULL AUTO_INCREMENT," &
                   "AssesseeNo bigint NULL," &
                    "AY nvarchar(10) NULL," &
                    "Name nvarchar(200) NULL," &
                    "Address nvarchar(500) NULL," &
                    "Perticular nvarchar(500) NULL," &
                    "Amount Double NULL," &
                    "YesNoPrefix tinyint NULL," &
                    "DetailsOfWard nvarchar(500) NULL," &
                    "Reason nvarchar(500) NULL," &
                    "DetailsOfDoc nvarchar(500) NULL," &
                    "VarName nvarchar(150) NULL," &
                    "VarToday nvarchar(50) NULL," &
                    "VarDayOf nvarchar(50) NULL," &
                    "FormDate nvarchar(20) NULL," &
                    "Place nvarchar(50) NULL ,PRIMARY KEY (`ID`));"

            RunSql(Sql)
        End If
L0:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm60: checkForm60 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo ErrHandler
        ' Blocks preview and print only when blnETDSStandard is False, the license type is
        ' LIC_VERSION and the licensed product is ETDS_STANDARD; every other combination falls
        ' through.
        If Not blnETDSStandard And LicenseType = GalreRen_TDS.License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case GalreRen_TDS.License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' Saves edited margins before printing, so the next load of this form reads them back
        ' through GetMargin.
        If blnMarginCHange = True Then
            ' Val on empty or non-numeric text yields 0, so a blank margin box is stored as 0.
            Dim L, t As Int16
            L = Val(txtLeft.Text)
            t = Val(txtTop.Text)
            AddUpdateMargin("Form60", L, t)
        End If

        ' ReportToView is shared rather than local; a new ReportDocument is created on each click
        ' so no field text from an earlier report carries over.
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form60.rpt", OpenReportMethod.OpenReportByDefault)
        ' Fields must be filled after Load, which resets the report, and before the page settings
        ' below.
        Populate60()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        Dim PgMargin As PageMargins
        ' Margin boxes are scaled by 56.7 for PageMargins; a left value of 10 becomes 567. Val
        ' returns a Double and the assignment narrows it to an integer member.
        PgMargin.leftMargin = Val(txtLeft.Text) * 56.7
        PgMargin.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(PgMargin)
        ' Unlike Preview, no report source is handed over here; frmPrint is only shown after
        ' ReportToView is ready.
        frmPrint.Show()
L0:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm60: btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Copies the on-screen values into the report's named text objects. On Error Resume Next lets
    ''' a missing object name skip that field instead of aborting the whole report.
    ''' </summary>
    Private Sub Populate60()
        On Error Resume Next
        ' Only the checked option gets the marker character; the other report object keeps
        ' whatever text the report file defines.
        If radYes.Checked Then
            SetCrText(ReportToView, "radYes", "ü")
        End If
        If radNo.Checked Then
            SetCrText(ReportToView, "radNo", "ü")
        End If
        SetCrText(ReportToView, "txtName", txtName.Text)
        SetCrText(ReportToView, "txtAdd", txtAdd.Text)
        SetCrText(ReportToView, "txtAmount", txtAmount.Text)
        SetCrText(ReportToView, "txtDayOf", txtDayOf.Text)
        SetCrText(ReportToView, "txtDetails", txtDetails.Text)
        SetCrText(ReportToView, "txtDetailsOfDoc", txtDetailsOfDoc.Text)
        SetCrText(ReportToView, "txtPerticular", txtPerticular.Text)
        SetCrText(ReportToView, "txtPlace", txtPlace.Text)
        SetCrText(ReportToView, "txtReasons", txtReasons.Text)
        SetCrText(ReportToView, "txtVarName", txtVarName.Text)
        SetCrText(ReportToView, "txtVarToday", txtVarToday.Text)
        SetCrText(ReportToView, "mskDate", mskDate.Text)

    End Sub
    ''' <summary>
    ''' Same gating, margin saving and report build as btnPrint_Click, but the document is assigned
    ''' to the viewer on frmPreview before showing it.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo ErrHandler
        If Not blnETDSStandard And LicenseType = GalreRen_TDS.License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case GalreRen_TDS.License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        If blnMarginCHange = True Then
            Dim L, t As Int16
            L = Val(txtLeft.Text)
            t = Val(txtTop.Text)
            AddUpdateMargin("Form60", L, t)
        End If

        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form60.rpt", OpenReportMethod.OpenReportByDefault)
        Populate60()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        Dim PgMargin As PageMargins
        PgMargin.leftMargin = Val(txtLeft.Text) * 56.7
        PgMargin.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(PgMargin)
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

L0:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm60 : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveForm60()
    End Sub
    ''' <summary>
    ''' Upsert keyed on AssesseeNo and AY: the first matching row is updated, otherwise a new row is
    ''' added, and UpdateDataSet writes the table back using the same select text.
    ''' </summary>
    Private Sub SaveForm60()
        On Error GoTo ErrHandler
        Dim Sql As String
        Dim tblForm60 As New DataTable
        DataGateway.CheckDatabaseConnection()
        ' Val turns the assessee label into a number, 0 when it is empty; single quotes in the
        ' year are doubled so the literal stays well formed.
        Sql = "Select * From TDS_Form60 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(lblAY.Text, "'", "''") & "'"
        tblForm60 = GetTable(Sql)
        Dim row As DataRow
        ' With duplicate rows for the same key, only the first is touched; the rest stay
        ' unchanged.
        If tblForm60.Rows.Count = 0 Then
            row = tblForm60.NewRow
        Else
            row = tblForm60.Rows(0)
        End If

        ' 1 stores Yes and 2 stores No. With neither option checked, YesNoPrefix is not assigned,
        ' so a new row keeps it null and an existing row keeps its old value.
        If radYes.Checked Then row.Item("YesNoPrefix") = 1
        If radNo.Checked Then row.Item("YesNoPrefix") = 2
        row.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        row.Item("AY") = lblAY.Text
        row.Item("Name") = txtName.Text
        row.Item("Address") = txtAdd.Text
        row.Item("Perticular") = txtPerticular.Text
        ' Stored as a number; an empty or non-numeric amount becomes 0.
        row.Item("Amount") = Val(txtAmount.Text)
        row.Item("DetailsOfWard") = txtDetails.Text
        row.Item("Reason") = txtReasons.Text
        row.Item("DetailsOfDoc") = txtDetailsOfDoc.Text
        row.Item("VarName") = txtVarName.Text
        row.Item("VarToday") = txtVarToday.Text
        row.Item("VarDayOf") = txtDayOf.Text
        row.Item("FormDate") = mskDate.Text
        row.Item("Place") = txtPlace.Text
        ' NewRow is detached until added, so the row must be added before UpdateDataSet can insert
        ' it; an existing row is already part of the table and is updated in place.
        If tblForm60.Rows.Count = 0 Then
            tblForm60.Rows.Add(row)
        End If
        UpdateDataSet(Sql, tblForm60)
        MsgBox("Data Saved Successfully")
L0:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm60 : SaveForm60 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Reads the saved row for this assessee and year and puts it back on screen; when no row
    ''' exists, the defaults from load stay as they are.
    ''' </summary>
    Private Sub LoadForm60()
        On Error GoTo ErrHandler
        Dim Sql As String
        Dim tblForm60 As New DataTable
        Sql = "Select * From TDS_Form60 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(lblAY.Text, "'", "''") & "'"
        tblForm60 = GetTable(Sql)
        If tblForm60.Rows.Count > 0 Then
            Dim row As DataRow
            row = tblForm60.Rows(0)
            ' DBNull maps to "" so it matches no case; a stored 1 checks radYes, a stored 2 checks
            ' radNo, and anything else leaves both options as they were. Checking an option fires
            ' its CheckedChanged handler, which shows or hides grpAssessedTax.
            Select Case IIf(IsDBNull(row.Item("YesNoPrefix")), "", row.Item("YesNoPrefix"))
                Case "1"
                    radYes.Checked = True
                Case "2"
                    radNo.Checked = True
            End Select
            ' Each null column becomes an empty string so assigning it to Text does not fail.
            lblAY.Text = IIf(IsDBNull(row.Item("AY")), "", row.Item("AY"))
            txtName.Text = IIf(IsDBNull(row.Item("Name")), "", row.Item("Name"))
            txtAdd.Text = IIf(IsDBNull(row.Item("Address")), "", row.Item("Address"))
            txtPerticular.Text = IIf(IsDBNull(row.Item("Perticular")), "", row.Item("Perticular"))
            ' A null amount shows as blank rather than 0.
            txtAmount.Text = IIf(IsDBNull(row.Item("Amount")), "", row.Item("Amount"))
            txtDetails.Text = IIf(IsDBNull(row.Item("DetailsOfWard")), "", row.Item("DetailsOfWard"))
            txtReasons.Text = IIf(IsDBNull(row.Item("Reason")), "", row.Item("Reason"))
            txtDetailsOfDoc.Text = IIf(IsDBNull(row.Item("DetailsOfDoc")), "", row.Item("DetailsOfDoc"))
            txtVarName.Text = IIf(IsDBNull(row.Item("VarName")), "", row.Item("VarName"))
            txtVarToday.Text = IIf(IsDBNull(row.Item("VarToday")), "", row.Item("VarToday"))
            txtDayOf.Text = IIf(IsDBNull(row.Item("VarDayOf")), "", row.Item("VarDayOf"))
            mskDate.Text = IIf(IsDBNull(row.Item("FormDate")), "", row.Item("FormDate"))
            txtPlace.Text = IIf(IsDBNull(row.Item("Place")), "", row.Item("Place"))
        End If
L0:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm60 : LoadForm60" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Any edit, including the programmatic one during load, marks the margins as changed.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginCHange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginCHange = True
    End Sub

    ''' <summary>
    ''' Hover swaps the button to the Image of frmAssesseeIndex.btnImage and MouseLeave restores its
    ''' BackgroundImage; the same pair is repeated for the other buttons and both option buttons
    ''' below.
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
    ''' Selects the whole text on focus so typing replaces the value; the same applies to the
    ''' following text boxes.
    ''' </summary>
    Private Sub txtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        txtName.SelectAll()
    End Sub
    Private Sub txtAdd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdd.GotFocus
        txtAdd.SelectAll()
    End Sub

    Private Sub txtPerticular_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPerticular.GotFocus
        txtPerticular.SelectAll()
    End Sub
    Private Sub txtAmount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus
        txtAmount.SelectAll()
    End Sub
    Private Sub txtDetails_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetails.GotFocus
        txtDetails.SelectAll()
    End Sub

    Private Sub txtReasons_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReasons.GotFocus
        txtReasons.SelectAll()
    End Sub

    Private Sub txtDetailsOfDoc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDetailsOfDoc.GotFocus
        txtDetailsOfDoc.SelectAll()
    End Sub
    Private Sub txtVarName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVarName.GotFocus
        txtVarName.SelectAll()
    End Sub
    Private Sub txtVarToday_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVarToday.GotFocus
        txtVarToday.SelectAll()
    End Sub
    Private Sub txtDayOf_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDayOf.GotFocus
        txtDayOf.SelectAll()
    End Sub
    Private Sub txtPlace_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlace.GotFocus
        txtPlace.SelectAll()
    End Sub

    ''' <summary>
    ''' Selects the whole masked text when a keystroke does not fit the mask, so the user can retype
    ''' the date.
    ''' </summary>
    Private Sub mskDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskDate.MaskInputRejected
        mskDate.SelectAll()
    End Sub
    Private Sub radYes_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles radYes.MouseHover
        radYes.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub radYes_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles radYes.MouseLeave
        radYes.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub radNo_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles radNo.MouseHover
        radNo.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub radNo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles radNo.MouseLeave
        radNo.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Restores the same position and size as at load; this handler runs whenever radYes changes,
    ''' whether it becomes checked or unchecked.
    ''' </summary>
    Private Sub radYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radYes.CheckedChanged
        grpAssessedTax.Visible = True
        grpAssessedTax.BringToFront()
        grpAssessedTax.Left = 28
        grpAssessedTax.Top = 156
        grpAssessedTax.Width = 869
        grpAssessedTax.Height = 108
    End Sub

    ''' <summary>
    ''' Hides the group when the No option changes state and pushes it behind the other controls.
    ''' </summary>
    Private Sub radNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNo.CheckedChanged
        grpAssessedTax.Visible = False
        grpAssessedTax.SendToBack()
    End Sub

End Class
