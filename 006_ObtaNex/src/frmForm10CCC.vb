' Edits, saves and prints one Form 10CCC record per assessee and assessment year, kept in table
' TDS_Form10CCC. On load the form makes sure the table exists, fills default values from
' frmAssesseeIndex and the selected financial year, then overwrites them with any record already
' saved for lblAssesseeNo and lblAY. Save deletes the row for that key and inserts a new one built
' from the controls. Preview and Print load a fresh Crystal report into the shared ReportToView,
' copy the control values into its text objects through Populate10CCC, then apply A4 paper and the
' margins from txtLeft and txtTop. Margins are written back to storage only when the user has
' edited them.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Public Class frmForm10CCC
    ''' <summary>
    ''' Set by the TextChanged handlers of txtLeft and txtTop. Load clears it after filling those
    ''' boxes, because filling them raises TextChanged too. Preview and Print call AddUpdateMargin
    ''' only while it is True.
    ''' </summary>
    Dim blnMarginChange As Boolean
    ''' <summary>
    ''' Cleared at the start of SaveForm10CCC and set when the insert or any step of the save fails.
    ''' btnSave_Click reads it to decide whether to show the success message.
    ''' </summary>
    Dim blnSaveFailed As Boolean

    ''' <summary>
    ''' Copies each control's value into the matching named text object of ReportToView, so
    ''' ReportToView must already be loaded. Resume Next means a text object missing from the report
    ''' is skipped and the remaining fields are still filled.
    ''' </summary>
    Private Sub Populate10CCC()
        On Error Resume Next
        'Function used to printing Form 10CCC

        Dim da1 As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable

        SetCrText(ReportToView, "txtName", txtName.Text)
        SetCrText(ReportToView, "txtAddress", txtAddress.Text)
        SetCrText(ReportToView, "txtPY", txtPY.Text)
        SetCrText(ReportToView, "txtAY", txtAY.Text)
        SetCrText(ReportToView, "txtCurrentDate", txtCurrentDate.Text)
        ' The report has two CA name objects: txtCAName1 takes the combo text, and txtCAName
        ' (below) takes the free-text box.
        SetCrText(ReportToView, "txtCAName1", cboCAName.Text)
        ' Amounts go through Val, so "1500.50" prints as 1500.5, an empty box prints as 0, and
        ' "12abc" prints as 12.
        SetCrText(ReportToView, "txtDeductionAmt", Val(txtDeductionAmt.Text))
        SetCrText(ReportToView, "txtAnnexureName", txtAnnexureName.Text)
        SetCrText(ReportToView, "txtAnnexureAY", txtAnnexureAY.Text)
        SetCrText(ReportToView, "txtBussPY", txtBussPY.Text)
        SetCrText(ReportToView, "txtHousingAmt", Val(txtHousingAmt.Text))
        SetCrText(ReportToView, "txtReserveAccAmt", Val(txtReserveAccAmt.Text))
        SetCrText(ReportToView, "txtPYAmt", Val(txtPYAmt.Text))
        SetCrText(ReportToView, "txtBalanceAmt", Val(txtBalanceAmt.Text))
        SetCrText(ReportToView, "txtTransferredAmt", Val(txtTransferredAmt.Text))
        SetCrText(ReportToView, "txtCAName", txtCAName.Text)
        SetCrText(ReportToView, "txtRemark", txtRemark.Text)

    End Sub

    ''' <summary>
    ''' Makes sure TDS_Form10CCC exists, using T-SQL for SQL Server or IF NOT EXISTS when blnIsMySql
    ''' is set. Load, save and the form's Load event all call it before touching the table. An error
    ''' is shown in a message box and the routine then returns normally.
    ''' </summary>
    Private Sub checkForm10CCCTable()
        On Error GoTo L1
        Dim strSql As String
        Dim strTableName As String
        Dim dtr As SqlDataReader

        'Function to check if table TDS_Form10CCC Exists in current database, If not then create 
        strTableName = "TDS_Form10CCC"

        If Not blnIsMySql Then
            ' Any row from sys.Tables means the table already exists, so the routine returns
            ' before the CREATE runs.
            strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            dtr = GetReader(strSql)

            If dtr.HasRows Then
                dtr.Close()
                Exit Sub
            End If
            ' The reader is closed on both paths before any further command runs.
            dtr.Close()

            ' The column names here must match those read and written in SaveForm10CCC and
            ' LoadForm10CCC. AssesseeNo plus AY is the lookup key, but the table itself declares
            ' no key or constraint on them.
            strSql = "CREATE TABLE [dbo].[" & strTableName & "]([AssesseeNo] [bigint] NULL,[AY] [nvarchar](20) NULL,[AssesseeName] [nvarchar](max) NULL,[Address] [nvarchar](max) NULL,[PY] [nvarchar](50) NULL,[AssessmentYear] [nvarchar](20) NULL,[DeductionAmt] [float] NULL,[CurrDate] [nvarchar](20) NULL,[CAName] [nvarchar](max) NULL,[AnnexureName] [nvarchar](max) NULL,[AnnexureAY] [nvarchar](50) NULL,[BussPY] [nvarchar](50) NULL,[HousingAmt] [float] NULL,[ReserveAccAmt] [float] NULL,[PYAmt] [float] NULL,[BalanceAmt] [float] NULL,[TransferredAmt] [float] NULL,[Remark] [nvarchar](max) NULL) ON [PRIMARY]"
            RunSql(strSql)
        Else
            ' IF NOT EXISTS makes this statement harmless on later calls, so the MySQL branch
            ' needs no separate existence check. Text columns are capped at 500 characters here
            ' instead of max.
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName &
                "(AssesseeNo bigint NULL," &
                "AY nvarchar(20) NULL," &
                "AssesseeName nvarchar(500) NULL," &
                "Address nvarchar(500) NULL," &
                "PY nvarchar(50) NULL," &           'Previous Year
                "AssessmentYear nvarchar(20) NULL," &           'Assessment Year
                "DeductionAmt Double NULL," &           'Deduction Amt in Main Info
                "CurrDate nvarchar(20) NULL," &
                "CAName nvarchar(500) NULL," &
                "AnnexureName nvarchar(500) NULL," &           'Name of Assesse on Annexure
                "AnnexureAY nvarchar(50) NULL," &           'Assessee Year on Annexure
                "BussPY nvarchar(50) NULL," &           'Business Previous Year
                "HousingAmt Double NULL," &           '(1)
                "ReserveAccAmt Double NULL," &           '(2)
                "PYAmt Double NULL," &           '(3)
                "BalanceAmt Double NULL," &           '(4)
                "TransferredAmt Double NULL," &           '(5)
                "Remark nvarchar(500) NULL" & ")"

            RunSql(strSql)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm10CCC: checkForm10CCCTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Saves by delete-then-insert, so after a successful save the key holds only the newly built
    ''' row.
    ''' </summary>
    Private Sub SaveForm10CCC()
        On Error GoTo L1
        Dim strSql As String
        Dim dtb1 As DataTable
        Dim dtr As DataRow
        Dim blnUpdate As Boolean = False

        blnSaveFailed = False
        checkForm10CCCTable()

        ' Apostrophes in the AY text are doubled so they stay inside the SQL literal. AssesseeNo
        ' goes through Val, so a non-numeric label becomes 0.
        strSql = "delete From TDS_Form10CCC Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(lblAY.Text, "'", "''") & "'"
        RunSql(strSql)

        ' Run right after the delete, this SELECT returns an empty table that still carries the
        ' column schema. NewRow is built from that schema, and the same SELECT text is passed to
        ' UpdateDataSet together with the table to insert the row.
        strSql = "Select * From TDS_Form10CCC Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(lblAY.Text, "'", "''") & "'"
        dtb1 = GetTable(strSql)

        dtr = dtb1.NewRow
        dtr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        dtr.Item("AY") = lblAY.Text
        dtr.Item("AssesseeName") = txtName.Text
        dtr.Item("Address") = txtAddress.Text
        dtr.Item("PY") = txtPY.Text
        dtr.Item("AssessmentYear") = txtAY.Text
        dtr.Item("DeductionAmt") = Val(txtDeductionAmt.Text)
        dtr.Item("CurrDate") = txtCurrentDate.Text
        ' The combo's CA name wins; when it is blank or only spaces, the free-text txtCAName is
        ' stored instead.
        dtr.Item("CAName") = cboCAName.Text
        If cboCAName.Text.Trim = "" Then dtr.Item("CAName") = txtCAName.Text
        dtr.Item("AnnexureName") = txtAnnexureName.Text
        dtr.Item("AnnexureAY") = txtAnnexureAY.Text
        dtr.Item("BussPY") = txtBussPY.Text
        dtr.Item("HousingAmt") = Val(txtHousingAmt.Text)
        dtr.Item("ReserveAccAmt") = Val(txtReserveAccAmt.Text)
        dtr.Item("PYAmt") = Val(txtPYAmt.Text)
        dtr.Item("BalanceAmt") = Val(txtBalanceAmt.Text)
        dtr.Item("TransferredAmt") = Val(txtTransferredAmt.Text)
        dtr.Item("Remark") = txtRemark.Text

        dtb1.Rows.Add(dtr)
        ' UpdateDataSet returns False when the insert does not go through, which marks the save as
        ' failed without reaching the error handler.
        If Not UpdateDataSet(strSql, dtb1) Then blnSaveFailed = True
L0:
        Exit Sub
L1:
        ' An error raised in this routine ends up here (UpdateDataSet reports its own and returns
        ' False). Either way blnSaveFailed tells the caller that the save did not complete.
        blnSaveFailed = True
        MsgBox("Error at frmForm10CCC : SaveForm10CCC " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Reads the record for the current assessee and AY into the controls. When no row exists the
    ''' controls keep the defaults set by FillFromMaster, which is why Load calls FillFromMaster
    ''' first.
    ''' </summary>
    Private Sub LoadForm10CCC()
        On Error GoTo L1
        'Function used to load data of Form 10CCC from table TDS_Form10CCC

        Dim strSql As String
        Dim dtb1 As DataTable
        Dim dtr As DataRow

        checkForm10CCCTable()

        strSql = "Select * From TDS_Form10CCC Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(lblAY.Text, "'", "''") & "'"
        dtb1 = GetTable(strSql)

        ' Only the first row is used, and each NULL column falls back to an empty string or 0.
        If dtb1.Rows.Count > 0 Then
            dtr = dtb1.Rows(0)
            txtName.Text = IIf(IsDBNull(dtr.Item("AssesseeName")), "", dtr.Item("AssesseeName"))
            txtAddress.Text = IIf(IsDBNull(dtr.Item("Address")), "", dtr.Item("Address"))
            txtPY.Text = IIf(IsDBNull(dtr.Item("PY")), "", dtr.Item("PY"))
            txtAY.Text = IIf(IsDBNull(dtr.Item("AssessmentYear")), "", dtr.Item("AssessmentYear"))
            txtDeductionAmt.Text = Val(IIf(IsDBNull(dtr.Item("DeductionAmt")), 0, dtr.Item("DeductionAmt"))) 'Load Deduction Amt 
            txtCurrentDate.Text = IIf(IsDBNull(dtr.Item("CurrDate")), "", dtr.Item("CurrDate"))
            cboCAName.Text = IIf(IsDBNull(dtr.Item("CAName")), 0, dtr.Item("CAName"))
            txtCAName.Text = IIf(IsDBNull(dtr.Item("CAName")), "", dtr.Item("CAName"))
            txtAnnexureName.Text = IIf(IsDBNull(dtr.Item("AnnexureName")), "", dtr.Item("AnnexureName"))
            txtAnnexureAY.Text = IIf(IsDBNull(dtr.Item("AnnexureAY")), "", dtr.Item("AnnexureAY"))
            txtBussPY.Text = IIf(IsDBNull(dtr.Item("BussPY")), "", dtr.Item("BussPY"))
            ' Amounts pass through Val, so a NULL becomes "" and then 0 and is shown as "0", while
            ' a stored 2500 is shown as "2500".
            txtHousingAmt.Text = Val(IIf(IsDBNull(dtr.Item("HousingAmt")), "", dtr.Item("HousingAmt"))) '(1)
            txtReserveAccAmt.Text = Val(IIf(IsDBNull(dtr.Item("ReserveAccAmt")), "", dtr.Item("ReserveAccAmt"))) '(2)
            txtPYAmt.Text = Val(IIf(IsDBNull(dtr.Item("PYAmt")), "", dtr.Item("PYAmt"))) '(3)
            txtBalanceAmt.Text = Val(IIf(IsDBNull(dtr.Item("BalanceAmt")), 0, dtr.Item("BalanceAmt"))) '(4)
            txtTransferredAmt.Text = Val(IIf(IsDBNull(dtr.Item("TransferredAmt")), 0, dtr.Item("TransferredAmt"))) '(5)
            txtRemark.Text = IIf(IsDBNull(dtr.Item("Remark")), "", dtr.Item("Remark"))
            txtCAName.Text = IIf(IsDBNull(dtr.Item("CAName")), "", dtr.Item("CAName"))

        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm10CCC : LoadForm10CCC" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' The order of steps matters. lblAY must be set before FillFromMaster, which derives the
    ''' previous-year dates from it. FillFromMaster must run before LoadForm10CCC so that saved
    ''' values override the defaults. The margin boxes are filled before blnMarginChange is cleared.
    ''' With Resume Next, a failing step is skipped and the remaining steps still run.
    ''' </summary>
    Private Sub frmForm10CCC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lngLeft As Short, lngTop As Short
        On Error Resume Next

        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        checkForm10CCCTable()
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' Since + binds tighter than &, the last four characters of cboFY become "N-(N+1)". For
        ' example, a value ending in "1234" gives "1234-1235".
        txtAnnexureAY.Text = Strings.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & Val(Strings.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1
        txtAY.Text = Strings.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & Val(Strings.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1
        lblAY.Text = Strings.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & Val(Strings.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1

        FillFromMaster()

        LoadForm10CCC()

        ' Loads the stored margins for the Form10CCC key into lngLeft and lngTop for display.
        GetMargin("Form10CCC", lngLeft, lngTop)
        txtLeft.Text = lngLeft
        txtTop.Text = lngTop
        blnMarginChange = False
        ' The window title gets the current assessee's name appended.
        Me.Text = Me.Text & "- " & strAssesseeName
L0:
        Exit Sub

        MsgBox("Error at frmForm10CCC : frmForm10CCC_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Fills default values from frmAssesseeIndex and the current AY, and lists every non-blank CA
    ''' name already saved in the table in the combo.
    ''' </summary>
    Private Sub FillFromMaster()
        On Error GoTo L1
        'Function to display value of text boxes
        Dim strSql As String
        Dim dtb1 As DataTable
        Dim dtr As DataRow
        Dim i As Integer

        txtName.Text = strAssesseeName
        txtAnnexureName.Text = strAssesseeName

        ' The address is appended to whatever txtAddress already holds. Flat, city and district
        ' are joined with ", " only when non-empty, while premises and PIN are always added. For
        ' example, flat "12", premises "Main Rd", an empty city, district "X" and PIN "400001"
        ' give "12, Main Rd, X,Pin -400001".
        If frmAssesseeIndex.txtFlat.Text <> "" Then
            txtAddress.Text = txtAddress.Text & frmAssesseeIndex.txtFlat.Text & ", "
        End If

        txtAddress.Text = txtAddress.Text & frmAssesseeIndex.txtPremises.Text
        If frmAssesseeIndex.txtCity.Text <> "" Then
            txtAddress.Text = txtAddress.Text & ", " & frmAssesseeIndex.txtCity.Text
        End If

        If frmAssesseeIndex.txtDistrict.Text <> "" Then
            txtAddress.Text = txtAddress.Text & ", " & frmAssesseeIndex.txtDistrict.Text
        End If

        txtAddress.Text = txtAddress.Text & ",Pin -" & frmAssesseeIndex.mskPIN.Text

        txtCurrentDate.Text = Date.Today.ToString("dd/MM/yyyy")

        ' Uses the first four characters of lblAY, so "1234-1235" gives "31/03/1234". If lblAY is
        ' shorter than four characters, Substring throws and control passes to the error handler.
        txtPY.Text = "31/03/" & lblAY.Text.Substring(0, 4)

        txtBussPY.Text = "31/03/" & lblAY.Text.Substring(0, 4)

        ' CA names are collected from every saved record, not just this assessee's, and NULL or
        ' blank names are skipped when filling the combo.
        strSql = "SELECT DISTINCT CAName From TDS_Form10CCC "
        dtb1 = GetTable(strSql)

        cboCAName.Items.Clear()
        For i = 0 To dtb1.Rows.Count - 1
            dtr = dtb1.Rows(i)
            If IIf(IsDBNull(dtr.Item("CAName")), "", dtr.Item("CAName")).ToString.Trim <> "" Then
                cboCAName.Items.Add(IIf(IsDBNull(dtr.Item("CAName")), "", dtr.Item("CAName")))
            End If
        Next
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm10CCC : FillfromMaster " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' The button stays disabled while the save runs, so a second click cannot start an overlapping
    ''' save.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        SaveForm10CCC()
        btnSave.Enabled = True
        If Not blnSaveFailed Then MsgBox("Data Saved Successfully", MsgBoxStyle.OkOnly)
    End Sub

    ''' <summary>
    ''' Builds the report and shows it in frmPreview's viewer. This path differs from btnPrint_Click
    ''' only in that final step.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        'Function used to Preview Report of Form 10CCC
        On Error GoTo L1
        ' When blnETDSStandard is False, a LIC_VERSION licence for the ETDS_STANDARD product gets
        ' a message and no report.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' PageMargins is a structure, so it needs no New, and its right and bottom margins stay 0.
        Dim ObjMargin As PageMargins

        ' The edited margins are stored before the report is built, so they become the default the
        ' next time the form opens.
        If blnMarginChange Then
            AddUpdateMargin("Form10CCC", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        ' ReportToView is shared with the preview and print forms. Each click replaces it with a
        ' freshly loaded report, so values from a previous run are not carried over.
        ReportToView = Nothing

        ReportToView = New ReportDocument()
        ReportToView.Load(Application.StartupPath & "\Reports\Form10CCC.rpt", OpenReportMethod.OpenReportByDefault)
        Populate10CCC()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        ' Crystal page margins are in twips, and the entered value is multiplied by 56.7 (twips
        ' per millimetre). For example, 10 becomes 567.
        ObjMargin.leftMargin = Val(txtLeft.Text) * 56.7
        ObjMargin.topMargin = Val(txtTop.Text) * 56.7

        ReportToView.PrintOptions.ApplyPageMargins(ObjMargin)

        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm10CCC : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each GotFocus handler selects the whole text, so typing replaces the old value instead of
    ''' inserting into it.
    ''' </summary>
    Private Sub txtName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        txtName.SelectAll()
    End Sub

    Private Sub txtAddress_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress.GotFocus
        txtAddress.SelectAll()
    End Sub

    Private Sub txtAY_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAY.GotFocus
        txtAY.SelectAll()
    End Sub

    Private Sub txtPY_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPY.GotFocus
        txtPY.SelectAll()
    End Sub

    Private Sub txtDeductionAmt_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeductionAmt.GotFocus
        txtDeductionAmt.SelectAll()
    End Sub

    Private Sub txtCurrentDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCurrentDate.GotFocus
        txtCurrentDate.SelectAll()
    End Sub

    Private Sub txtAnnexureAY_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAnnexureAY.GotFocus
        txtAnnexureAY.SelectAll()
    End Sub


    Private Sub txtAnnexureName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAnnexureName.GotFocus
        txtAnnexureName.SelectAll()
    End Sub

    Private Sub txtBussPY_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBussPY.GotFocus
        txtBussPY.SelectAll()
    End Sub

    Private Sub txtHousingAmt_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHousingAmt.GotFocus
        txtHousingAmt.SelectAll()
    End Sub

    Private Sub txtReserveAccAmt_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReserveAccAmt.GotFocus
        txtReserveAccAmt.SelectAll()
    End Sub

    Private Sub txtPYAmt_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPYAmt.GotFocus
        txtPYAmt.SelectAll()
    End Sub

    Private Sub txtTransferredAmt_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTransferredAmt.GotFocus
        txtTransferredAmt.SelectAll()
    End Sub

    Private Sub txtBalanceAmt_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBalanceAmt.GotFocus
        txtBalanceAmt.SelectAll()
    End Sub

    Private Sub txtRemark_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemark.GotFocus
        txtRemark.SelectAll()
    End Sub

    Private Sub txtCAName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCAName.GotFocus
        txtCAName.SelectAll()
    End Sub

    Private Sub txtLeft_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.GotFocus
        txtLeft.SelectAll()
    End Sub

    ''' <summary>
    ''' Any edit to the left or top margin marks the margins for saving on the next preview or
    ''' print.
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
    ''' Hovering swaps the button face to btnImage.Image, and MouseLeave restores
    ''' btnImage.BackgroundImage. The other buttons follow the same pattern.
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

    ''' <summary>
    ''' Prepares the report exactly as preview does, with the same licence check, margin save,
    ''' report load, field fill, A4 paper and margins, then opens frmPrint instead of the viewer.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo L1
        'Function used to Print Report of Form 10CCC
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        Dim ObjMargin As PageMargins

        If blnMarginChange Then
            AddUpdateMargin("Form10CCC", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        ReportToView = Nothing

        ReportToView = New ReportDocument()
        ReportToView.Load(Application.StartupPath & "\Reports\Form10CCC.rpt", OpenReportMethod.OpenReportByDefault)
        Populate10CCC()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        ObjMargin.leftMargin = Val(txtLeft.Text) * 56.7
        ObjMargin.topMargin = Val(txtTop.Text) * 56.7

        ReportToView.PrintOptions.ApplyPageMargins(ObjMargin)

        frmPrint.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm10CCC: btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    Private Sub btnPrint_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
End Class
