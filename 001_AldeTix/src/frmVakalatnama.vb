' Lets the user fill in a vakalatnama for the assessee and year chosen on frmAssesseeIndex, store
' it in the TDS_Vakalatnama table, and send it to a Crystal Reports layout for preview or print.
' On load, the table is created if it is absent. The fields are then seeded from the index form
' and today's date, and the combo boxes get the earlier entries for the same assessee. Any saved
' row for that assessee and year then overwrites the seeded values. Saving deletes that one row
' and adds it again. Preview and print both load a fresh report into the shared
' Report.ReportToView, copy the field texts into it and apply the margins, so PopulateVakaltnama
' only has effect after the report is loaded.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports AldeTix.Connect

''' <summary>
''' Keeps one record per assessee number and year text. Every database path branches on blnIsMySql,
''' because the MySQL table names the "before" column Before2 while the SQL Server table names it
''' Before.
''' </summary>
Public Class frmVakalatnama

    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1
    End Sub

    ''' <summary>
    ''' Set by any edit in either margin box and cleared at the end of Load. While it is True,
    ''' preview and print store the typed margins before using them.
    ''' </summary>
    Dim blnMarginChange As Boolean
    ''' <summary>
    ''' Reset at the start of each save. It is set on an error or on a False result from
    ''' UpdateDataSet, so that btnSave_Click can skip its success message.
    ''' </summary>
    Dim blnSaveFailed As Boolean

    ''' <summary>
    ''' Copies each form value into the same-named text object of the loaded report. Resume Next
    ''' lets a missing or failing object be skipped while the rest are still set. The file number
    ''' and txtAssesseeName only reach the report; SaveVakalatnama stores neither.
    ''' </summary>
    Private Sub PopulateVakaltnama()
        On Error Resume Next
        Report.SetCrText(Report.ReportToView, "txtFileNo", txtFileNo.Text)
        Report.SetCrText(Report.ReportToView, "txtFormTitle", txtFormTitle.Text)
        Report.SetCrText(Report.ReportToView, "txtBefore", cboBefore.Text)
        Report.SetCrText(Report.ReportToView, "txtAY", lblAY.Text)
        Report.SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)
        Report.SetCrText(Report.ReportToView, "txtCaseNo", txtCaseNo.Text)
        Report.SetCrText(Report.ReportToView, "txtTAN", txtTAN.Text)
        Report.SetCrText(Report.ReportToView, "txtName", txtName.Text)
        Report.SetCrText(Report.ReportToView, "txtName1", txtName1.Text)
        Report.SetCrText(Report.ReportToView, "txtCity", txtCity.Text)
        Report.SetCrText(Report.ReportToView, "txtInfo", txtInfo.Text)
        Report.SetCrText(Report.ReportToView, "txtPartnersName", cboPartnersName.Text)
        Report.SetCrText(Report.ReportToView, "txtDay", txtDay.Text)
        Report.SetCrText(Report.ReportToView, "txtMonth", txtMonth.Text)
        Report.SetCrText(Report.ReportToView, "txtWitness", txtWitness.Text)
        Report.SetCrText(Report.ReportToView, "txtAdvName", cboAdvName.Text)
        Report.SetCrText(Report.ReportToView, "txtCompany", cboCompany.Text)
        Report.SetCrText(Report.ReportToView, "txtAdvAddr", cboAdvAddr.Text)
        Report.SetCrText(Report.ReportToView, "txtAdvCity", cboAdvCity.Text)
        Report.SetCrText(Report.ReportToView, "txtAssesseeName", txtAssesseeName.Text)
    End Sub
    ''' <summary>
    ''' Creates TDS_Vakalatnama only when it is not already there. Calling it again when the table
    ''' exists changes nothing, which is why Load, SaveVakalatnama and LoadVakalatnama each call it.
    ''' </summary>
    Private Sub checkVakalatnamaTable()
        On Error GoTo L1
        Dim strSql As String, strTableName As String
        strTableName = "TDS_Vakalatnama"
        ' On SQL Server, the table's presence is checked in sys.Tables first. The reader is closed
        ' on both branches before any other command runs.
        If Not blnIsMySql Then
            strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim Rs As SqlDataReader = GetReader(strSql)
            If Rs.HasRows Then
                Rs.Close()
                Exit Sub
            Else
                Rs.Close()
                strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                    "[AssesseeNo] [bigint] NOT NULL," & _
                    "[AY] [nvarchar](50) NULL," & _
                    "[Before] [nvarchar](max) NULL," & _
                    "[CaseNo] [nvarchar](max) NULL," & _
                    "[PAN] [nvarchar](50) NULL," & _
                    "[TAN] [nvarchar](50) NULL," & _
                    "[Name] [nvarchar](max) NULL," & _
                    "[City] [nvarchar](max) NULL," & _
                    "[AssesseeInfo] [nvarchar](max) NULL," & _
                    "[PartnersName] [nvarchar](max) NULL," & _
                    "[Day] [nvarchar](50) NULL," & _
                    "[Month] [nvarchar](50) NULL," & _
                    "[Witness] [nvarchar](max) NULL," & _
                    "[AdvName] [nvarchar](max) NULL," & _
                    "[Company] [nvarchar](max) NULL," & _
                    "[AdvAddr] [nvarchar](max) NULL," & _
                    "[AdvCity] [nvarchar](max) NULL) ON [PRIMARY]"
                RunSql(strSql)
            End If
        Else
            ' The MySQL path relies on IF NOT EXISTS instead of a catalog check. It names the
            ' column Before2 and caps text columns at 250 characters rather than nvarchar(max).
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(AssesseeNo bigint NOT NULL,AY nvarchar(50) NULL,Before2 nvarchar(250) NULL,CaseNo nvarchar(250) NULL,PAN nvarchar(50) NULL,TAN nvarchar(50) NULL,Name nvarchar(250) NULL,City nvarchar(250) NULL,AssesseeInfo nvarchar(250) NULL,PartnersName nvarchar(250) NULL,Day nvarchar(50) NULL,Month nvarchar(50) NULL,Witness nvarchar(250) NULL,AdvName nvarchar(250) NULL,Company nvarchar(250) NULL,AdvAddr nvarchar(250) NULL,AdvCity nvarchar(250) NULL)"
            RunSql(strSql)
        End If
L0:
        Exit Sub
' Any failure is only reported, and the method then returns normally, so callers carry on to their
' next step.
L1:
        MsgBox("Error at frmVakalatnama: checkVakalatnamaTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Replaces the stored record for the current assessee number and year. The old row is deleted,
    ''' and a select with the same filter then gives an empty table with the right columns. One new
    ''' row is built from the form and added, and the table is handed to UpdateDataSet together with
    ''' that query.
    ''' </summary>
    Private Sub SaveVakalatnama()
        On Error GoTo L1
        blnSaveFailed = False
        Dim strSql As String
        Dim Objds As New DataSet
        Dim ObjDT As New DataTable
        Dim objDR As DataRow
        Dim blnAdd As Boolean = False
        CheckDatabaseConnection()
        checkVakalatnamaTable()
        ' Val turns the label into a number, so a blank or non-numeric label gives 0. Single
        ' quotes in the year text are doubled so the value stays one SQL string literal.
        strSql = "delete From TDS_Vakalatnama" & " Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY='" & Replace(lblAY.Text, "'", "''") & "'"
        RunSql(strSql)

        ' Because it runs after the delete, this select returns no rows, only the column layout
        ' that NewRow needs.
        strSql = "Select * From TDS_Vakalatnama" & " Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY='" & Replace(lblAY.Text, "'", "''") & "'"
        ObjDT = Connect.GetTable(strSql)
        objDR = ObjDT.NewRow()
        objDR("AssesseeNo") = Val(lblAssesseeNo.Text)
        objDR("AY") = lblAY.Text
        ' The column name follows the database type, matching the two CREATE statements.
        If Not blnIsMySql Then
            objDR("Before") = cboBefore.Text
        Else
            objDR("Before2") = cboBefore.Text
        End If
        objDR("PAN") = txtPAN.Text
        objDR("TAN") = txtTAN.Text
        objDR("Name") = txtName.Text
        objDR("City") = txtCity.Text
        objDR("CaseNo") = txtCaseNo.Text
        objDR("AssesseeInfo") = txtInfo.Text
        objDR("PartnersName") = cboPartnersName.Text
        objDR("Day") = txtDay.Text
        objDR("Month") = txtMonth.Text
        objDR("Witness") = txtWitness.Text
        objDR("AdvName") = cboAdvName.Text
        objDR("Company") = cboCompany.Text
        objDR("AdvAddr") = cboAdvAddr.Text
        objDR("AdvCity") = cboAdvCity.Text

        ObjDT.Rows.Add(objDR)
        ' A False result sets the flag without a message of its own; btnSave_Click then skips the
        ' success message.
        If Not UpdateDataSet(strSql, ObjDT) Then blnSaveFailed = True
L0:
        Exit Sub
L1:
        ' The flag is set before the error message, so the caller also sees a failed save when an
        ' exception occurs.
        blnSaveFailed = True
        MsgBox("Error at frmVakalatnama : SaveVakalatnama " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Reads the stored row for the current assessee and year. When one exists, its values
    ''' overwrite those FillFromMaster put in; with no row, the seeded values stay. Only the first
    ''' returned row is used.
    ''' </summary>
    Private Sub LoadVakalatnama()
        On Error GoTo L1
        Dim strSql As String
        Dim Objds As New DataSet
        Dim ObjDT As New DataTable
        CheckDatabaseConnection()
        checkVakalatnamaTable()
        strSql = "Select * From TDS_Vakalatnama" & " Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY='" & Replace(lblAY.Text, "'", "''") & "'"
        ObjDT = Connect.GetTable(strSql)

        If ObjDT.Rows.Count > 0 Then
            If Not blnIsMySql Then
                ' A DBNull column becomes an empty string rather than being assigned to Text.
                cboBefore.Text = IIf(IsDBNull(ObjDT.Rows(0)("Before")) = True, "", ObjDT.Rows(0)("Before"))
            Else
                cboBefore.Text = IIf(IsDBNull(ObjDT.Rows(0)("Before2")) = True, "", ObjDT.Rows(0)("Before2"))
            End If
            txtPAN.Text = IIf(IsDBNull(ObjDT.Rows(0)("PAN")) = True, "", ObjDT.Rows(0)("PAN"))
            txtTAN.Text = IIf(IsDBNull(ObjDT.Rows(0)("TAN")) = True, "", ObjDT.Rows(0)("TAN"))
            ' The single stored Name fills all three name boxes, which FillFromMaster also seeds
            ' with the same value.
            txtName.Text = IIf(IsDBNull(ObjDT.Rows(0)("Name")) = True, "", ObjDT.Rows(0)("Name"))
            txtName1.Text = IIf(IsDBNull(ObjDT.Rows(0)("Name")) = True, "", ObjDT.Rows(0)("Name"))
            txtAssesseeName.Text = IIf(IsDBNull(ObjDT.Rows(0)("Name")) = True, "", ObjDT.Rows(0)("Name"))
            txtCity.Text = IIf(IsDBNull(ObjDT.Rows(0)("City")) = True, "", ObjDT.Rows(0)("City"))
            txtCaseNo.Text = IIf(IsDBNull(ObjDT.Rows(0)("CaseNo")) = True, "", ObjDT.Rows(0)("CaseNo"))
            txtInfo.Text = IIf(IsDBNull(ObjDT.Rows(0)("AssesseeInfo")) = True, "", ObjDT.Rows(0)("AssesseeInfo"))
            cboPartnersName.Text = IIf(IsDBNull(ObjDT.Rows(0)("PartnersName")) = True, "", ObjDT.Rows(0)("PartnersName"))
            txtDay.Text = IIf(IsDBNull(ObjDT.Rows(0)("Day")) = True, "", ObjDT.Rows(0)("Day"))
            txtMonth.Text = IIf(IsDBNull(ObjDT.Rows(0)("Month")) = True, "", ObjDT.Rows(0)("Month"))
            txtWitness.Text = IIf(IsDBNull(ObjDT.Rows(0)("Witness")) = True, "", ObjDT.Rows(0)("Witness"))
            cboAdvName.Text = IIf(IsDBNull(ObjDT.Rows(0)("AdvName")) = True, "", ObjDT.Rows(0)("AdvName"))
            cboCompany.Text = IIf(IsDBNull(ObjDT.Rows(0)("Company")) = True, "", ObjDT.Rows(0)("Company"))
            cboAdvAddr.Text = IIf(IsDBNull(ObjDT.Rows(0)("AdvAddr")) = True, "", ObjDT.Rows(0)("AdvAddr"))
            cboAdvCity.Text = IIf(IsDBNull(ObjDT.Rows(0)("AdvCity")) = True, "", ObjDT.Rows(0)("AdvCity"))
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmVakalatnama: LoadVakalatnama" & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' The order matters here. The table is created before FillFromMaster queries it, and lblAY is
    ''' set before LoadVakalatnama filters on it. LoadVakalatnama runs after FillFromMaster, so
    ''' saved values win over seeded ones.
    ''' </summary>
    Private Sub frmVakalatnama_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim intLeftMargin As Short
        Dim intTopMargin As Short
        On Error GoTo L1
        MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        GroupBox1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        GroupBox1.BackgroundImageLayout = ImageLayout.Stretch

        checkVakalatnamaTable()
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' The + binds tighter than &, so the year is incremented numerically before the strings
        ' are joined. If cboFY ends in 2024, lblAY becomes 2024-2025.
        lblAY.Text = Strings.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & Val(Strings.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1

        FillFromMaster()
        LoadVakalatnama()

        ' GetMargin fills both margin variables by reference from the store kept under the
        ' Vakalatnama key.
        Report.GetMargin("Vakalatnama", intLeftMargin, intTopMargin)
        txtLeft.Text = intLeftMargin
        txtTop.Text = intTopMargin
        ' Filling the margin boxes above fires their TextChanged handlers, so the flag can only be
        ' cleared after that. Otherwise every first preview would write back the unchanged
        ' margins.
        blnMarginChange = False
        Me.Text = Me.Text & "- " & strAssesseeName
L0:
        Exit Sub
L1:
        MsgBox("Error at frmVakalatnama : frmVakalatnama_Load " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Selecting all on focus lets typed text replace the seeded value in one go; the same handler
    ''' is repeated for each text box below.
    ''' </summary>
    Private Sub txtPAN_GotFocus(sender As Object, e As EventArgs) Handles txtPAN.GotFocus
        txtPAN.SelectAll()
    End Sub

    Private Sub txtTAN_GotFocus(sender As Object, e As EventArgs) Handles txtTAN.GotFocus
        txtTAN.SelectAll()
    End Sub

    Private Sub txtName_GotFocus(sender As Object, e As EventArgs) Handles txtName.GotFocus
        txtName.SelectAll()
    End Sub

    Private Sub txtCaseNo_GotFocus(sender As Object, e As EventArgs) Handles txtCaseNo.GotFocus
        txtCaseNo.SelectAll()
    End Sub

    Private Sub txtName1_GotFocus(sender As Object, e As EventArgs) Handles txtName1.GotFocus
        txtName1.SelectAll()
    End Sub

    Private Sub txtCity_GotFocus(sender As Object, e As EventArgs) Handles txtCity.GotFocus
        txtCity.SelectAll()
    End Sub

    Private Sub txtInfo_GotFocus(sender As Object, e As EventArgs) Handles txtInfo.GotFocus
        txtInfo.SelectAll()
    End Sub

    Private Sub txtDay_GotFocus(sender As Object, e As EventArgs) Handles txtDay.GotFocus
        txtDay.SelectAll()
    End Sub

    Private Sub txtMonth_GotFocus(sender As Object, e As EventArgs) Handles txtMonth.GotFocus
        txtMonth.SelectAll()
    End Sub

    Private Sub txtWitness_GotFocus(sender As Object, e As EventArgs) Handles txtWitness.GotFocus
        txtWitness.SelectAll()
    End Sub

    Private Sub txtAssesseeName_GotFocus(sender As Object, e As EventArgs) Handles txtAssesseeName.GotFocus
        txtAssesseeName.SelectAll()
    End Sub

    ''' <summary>
    ''' The button stays disabled during the save so that a second click cannot start another one.
    ''' Errors have already been shown inside SaveVakalatnama, so only success is announced here.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        SaveVakalatnama()
        btnSave.Enabled = True
        If Not blnSaveFailed Then MsgBox("Data Saved Successfully")
    End Sub

    ''' <summary>
    ''' Gates preview by licence, saves margins that were edited since Load, and builds a fresh
    ''' report from Vakalatnama.rpt in the Reports folder under the startup path. It fills the
    ''' report's fields, sets A4 paper and applies the margins before handing the document to the
    ''' viewer.
    ''' </summary>
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        ' The product is only consulted when blnETDSStandard is False and the licence type is
        ' LIC_VERSION. The ETDS_STANDARD product stops here, and every other product continues.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        If blnMarginChange = True Then
            Report.AddUpdateMargin("Vakalatnama", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        ' A new document is loaded each time, so each preview starts from the layout file rather
        ' than from an earlier run's document.
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        ' The report has to be loaded before PopulateVakaltnama runs, since that method writes
        ' into the text objects of this document.
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Vakalatnama.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

        PopulateVakaltnama()
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        Dim pm As New CrystalDecisions.Shared.PageMargins()
        ' Each typed unit is multiplied by 56.7, so a left margin of 10 becomes 567 in
        ' PageMargins. A blank box gives 0 through Val.
        pm.leftMargin = Val(txtLeft.Text) * 56.7
        pm.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(pm)

        ' The viewer is pointed at the same shared document that was just filled.
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView

        frmPreview.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmVakalatnama : btnPreview_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any edit, even retyping the same value, marks the margins for saving at the next preview or
    ''' print.
    ''' </summary>
    Private Sub txtLeft_TextChanged(sender As Object, e As EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(sender As Object, e As EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Seeds the fields from frmAssesseeIndex and today's date. It then fills six combo boxes with
    ''' the distinct values already stored for this assessee. Those queries have no AY filter, so
    ''' the lists span every year saved for that assessee.
    ''' </summary>
    Private Sub FillFromMaster()
        On Error GoTo L1
        txtFileNo.Text = frmAssesseeIndex.txtFileNo.Text
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtTAN.Text = frmAssesseeIndex.txtTAN.Text
        ' The prefix, a space and strAssesseeName are joined, so a blank prefix leaves a leading
        ' space.
        txtName.Text = frmAssesseeIndex.txtPrefix.Text & " " & strAssesseeName
        txtName1.Text = frmAssesseeIndex.txtPrefix.Text & " " & strAssesseeName
        txtAssesseeName.Text = frmAssesseeIndex.txtPrefix.Text & " " & strAssesseeName
        txtCity.Text = frmAssesseeIndex.txtCity.Text
        ' The day number is followed by the suffix from SuffixOfDay. The month text is the current
        ' culture's full month name, a comma and the four-digit year.
        txtDay.Text = Date.Today.Day.ToString + TaxPro_TDS.SuffixOfDay(Date.Today.Day)
        txtMonth.Text = Date.Today.ToString("MMMM") & ", " & Date.Today.ToString("yyyy")

        Dim strSql As String
        Dim i As Integer
        Dim Objds As New DataSet
        Dim ObjDT As New DataTable
        Dim objDR As DataRow

        ' Unlike Save and Load, this method does not call checkVakalatnamaTable, so it relies on
        ' Load having created the table first.
        CheckDatabaseConnection()
        If Not blnIsMySql Then
            strSql = "SELECT DISTINCT Before From TDS_Vakalatnama Where AssesseeNo=" & Val(lblAssesseeNo.Text)
        Else
            strSql = "SELECT DISTINCT Before2 From TDS_Vakalatnama Where AssesseeNo=" & Val(lblAssesseeNo.Text)
        End If
        ObjDT = Connect.GetTable(strSql)
        cboBefore.Items.Clear()
        For i = 0 To ObjDT.Rows.Count - 1
            objDR = ObjDT.Rows(i)
            If Not blnIsMySql Then
                ' A DBNull value is added to the list as an empty entry rather than skipped.
                cboBefore.Items.Add(IIf(IsDBNull(objDR("Before")) = True, "", objDR("Before")))
            Else
                cboBefore.Items.Add(IIf(IsDBNull(objDR("Before2")) = True, "", objDR("Before2")))
            End If
        Next

        ' Each block below repeats the same pattern for one column: query the distinct values,
        ' clear the list, then add every returned value.
        Objds = New DataSet
        ObjDT = New DataTable
        strSql = "SELECT DISTINCT PartnersName From TDS_Vakalatnama Where AssesseeNo=" & Val(lblAssesseeNo.Text)
        ObjDT = Connect.GetTable(strSql)
        cboPartnersName.Items.Clear()
        For i = 0 To ObjDT.Rows.Count - 1
            objDR = ObjDT.Rows(i)
            cboPartnersName.Items.Add(IIf(IsDBNull(objDR("PartnersName")) = True, "", objDR("PartnersName")))
        Next

        Objds = New DataSet
        ObjDT = New DataTable
        strSql = "SELECT DISTINCT AdvName From TDS_Vakalatnama Where AssesseeNo=" & Val(lblAssesseeNo.Text)
        ObjDT = Connect.GetTable(strSql)
        cboAdvName.Items.Clear()
        For i = 0 To ObjDT.Rows.Count - 1
            objDR = ObjDT.Rows(i)
            cboAdvName.Items.Add(IIf(IsDBNull(objDR("AdvName")) = True, "", objDR("AdvName")))
        Next

        Objds = New DataSet
        ObjDT = New DataTable
        strSql = "SELECT DISTINCT Company From TDS_Vakalatnama Where AssesseeNo=" & Val(lblAssesseeNo.Text)
        ObjDT = Connect.GetTable(strSql)
        cboCompany.Items.Clear()
        For i = 0 To ObjDT.Rows.Count - 1
            objDR = ObjDT.Rows(i)
            cboCompany.Items.Add(IIf(IsDBNull(objDR("Company")) = True, "", objDR("Company")))
        Next


        Objds = New DataSet
        ObjDT = New DataTable
        strSql = "SELECT DISTINCT AdvAddr From TDS_Vakalatnama Where AssesseeNo=" & Val(lblAssesseeNo.Text)
        ObjDT = Connect.GetTable(strSql)
        cboAdvAddr.Items.Clear()
        For i = 0 To ObjDT.Rows.Count - 1
            objDR = ObjDT.Rows(i)
            cboAdvAddr.Items.Add(IIf(IsDBNull(objDR("AdvAddr")) = True, "", objDR("AdvAddr")))
        Next

        Objds = New DataSet
        ObjDT = New DataTable
        strSql = "SELECT DISTINCT AdvCity From TDS_Vakalatnama Where AssesseeNo=" & Val(lblAssesseeNo.Text)
        ObjDT = Connect.GetTable(strSql)
        cboAdvCity.Items.Clear()
        For i = 0 To ObjDT.Rows.Count - 1
            objDR = ObjDT.Rows(i)
            cboAdvCity.Items.Add(IIf(IsDBNull(objDR("AdvCity")) = True, "", objDR("AdvCity")))
        Next
L0:
        Exit Sub
L1:
        MsgBox("Error at frmValalatnama : FillFromMaster " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Does the same preparation as btnPreview_Click, including the licence gate and the margin
    ''' save. Nothing is handed to frmPrint here; the prepared document is left in
    ''' Report.ReportToView when that form is shown.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        On Error GoTo L1
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        If blnMarginChange = True Then
            Report.AddUpdateMargin("Vakalatnama", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Vakalatnama.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

        PopulateVakaltnama()
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        Dim pm As New CrystalDecisions.Shared.PageMargins()
        ' The margins use the same factor of 56.7 per typed unit as in preview.
        pm.leftMargin = Val(txtLeft.Text) * 56.7
        pm.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(pm)

        frmPrint.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmVakalatnama : btnPrint_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Hovering swaps the button to btnImage.Image, and leaving restores btnImage.BackgroundImage,
    ''' matching what Load set. The same pair of handlers is repeated for each of the four buttons.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(sender As Object, e As EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(sender As Object, e As EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(sender As Object, e As EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(sender As Object, e As EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

End Class
