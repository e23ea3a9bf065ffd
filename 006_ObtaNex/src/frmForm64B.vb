' Edits, stores and prints one Form 64B record for each assessee and financial year. The record
' has a header of text boxes, kept in TDS_Form64B, and a grid of income rows, kept in
' TDS_Form64BIncomeDetails. On load the form makes sure both tables exist, fills the header and
' the grid from rows filtered by lblAssesseeNo and lblFY, and reads the saved print margins. Save
' writes the header and then the grid rows, each by reading the matching rows, changing them and
' passing them to UpdateDataSet. Preview and Print rebuild the shared Report.ReportToView from
' Form64B.rpt, copy the header and the first six grid rows into it, apply the margins and pass it
' to another form.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread

Public Class frmForm64B
    ''' <summary>
    ''' Set by any edit of the margin boxes and cleared at the end of load, so AddUpdateMargin runs
    ''' only when the user has changed a margin. Filling txtLeft and txtTop during load raises
    ''' TextChanged, which would otherwise mark the margins as changed before anyone touched them.
    ''' </summary>
    Dim blnMarginChange As Boolean

    ''' <summary>
    ''' Styling is taken from the images on frmAssesseeIndex, so that form must be available when
    ''' this one opens. The header and grid both depend on lblAssesseeNo and lblFY holding values
    ''' before this runs, because every query puts their text straight into its WHERE clause.
    ''' </summary>
    Private Sub frmForm64B_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A failure in any step jumps to L1, shows the message and skips the remaining steps. For
        ' example, an error while loading the header leaves the grid and margins unloaded.
        On Error GoTo L1
        Dim iLeft As Int16
        Dim iTop As Int16

        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Me.Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Me.Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.Panel2.BackgroundImageLayout = ImageLayout.Stretch

        'Check If Table Available in Database
        checkForm64BTable()
        checkForm64BIncomeDetailsTable()

        Dim iMap As InputMap
        iMap = New InputMap
        ' The New InputMap above is replaced straight away by the spread's focused-mode map. F2 is
        ' then bound on that map to start editing the active cell.
        iMap = Me.sprHolder.GetInputMap(InputMapMode.WhenFocused)
        iMap.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

        Me.btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' LoadForm64B has no CheckDatabaseConnection call of its own. Here it runs after the table
        ' checks, which each make that call first.
        LoadForm64B()
        LoadForm64BIncomeDetails()
        ' Margins saved under the key Form64B are read into iLeft and iTop and shown in the two
        ' boxes, which are the values Preview and Print will use.
        GetMargin("Form64B", iLeft, iTop)
        txtLeft.Text = iLeft
        txtTop.Text = iTop
        ' Cleared after the boxes are filled because the two assignments above raise TextChanged,
        ' and each of those handlers sets the flag.
        blnMarginChange = False
        Me.Text = Me.Text & "- " & strAssesseeName
        Exit Sub
L1:
        MsgBox("Error at frmForm64B : frmForm64B_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Builds a fresh report from the values currently on the form and opens frmPrint. Unlike the
    ''' preview handler, it replaces ReportToView without first calling Close and Dispose on the old
    ''' document.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        On Error GoTo L1
        Dim myMargin As PageMargins

        ' The block applies only when blnETDSStandard is False and the license type is
        ' LIC_VERSION. Within it, only the ETDS_STANDARD product is stopped with a message; any
        ' other product falls through and prints.
        If Not blnETDSStandard And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' Margins are saved before the report is built, so the next load of this form shows them.
        ' Val turns a box holding non-numeric text into 0.
        If blnMarginChange Then
            AddUpdateMargin("Form64B", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        'Pass Data to Crystal Report for Printing
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        ' The .rpt file is read from the Reports folder under the application's startup path. If
        ' the file is missing, an error is raised and the handler ends with the L1 message,
        ' without opening frmPrint.
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form64B.rpt", OpenReportMethod.OpenReportByDefault)
        ' Must run after Load, because SetCrText looks up text objects by name in the loaded
        ' report.
        Populate64B()

        'Page Margin
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        ' The margin box value is multiplied by 56.7. For example, a box holding 10 gives 567 in
        ' the units PageMargins takes, and an empty box gives 0.
        myMargin.leftMargin = Val(txtLeft.Text) * 56.7
        myMargin.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(myMargin)

        frmPrint.Show()
        Exit Sub
L1:
        MsgBox("Error at frmForm64B : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Follows the same steps as printing: the license gate, saving the margins, building the
    ''' report, filling it and applying margins. The difference is that the finished document is
    ''' shown in the viewer on frmPreview.
    ''' </summary>
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        Dim myMargin As PageMargins

        If Not blnETDSStandard And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        If blnMarginChange Then
            AddUpdateMargin("Form64B", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        'Pass Data to Crystal Report for Printing
        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form64B.rpt", OpenReportMethod.OpenReportByDefault)
        Populate64B()

        'Page Margin
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        myMargin.leftMargin = Val(txtLeft.Text) * 56.7
        myMargin.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(myMargin)

        ' The viewer receives the shared ReportToView object. A later preview or print replaces
        ' that object, so the viewer shows whichever document it was given last.
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()
        Exit Sub
L1:
        MsgBox("Error at frmForm64B : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Copies the header boxes, and the first six rows of grid columns 1 to 5, into report text
    ''' objects by name. Column 0 holds the database ID and is never printed. Rows after the sixth
    ''' are not sent, and empty cells send empty text.
    ''' </summary>
    Private Sub Populate64B()
        ' Resume Next lets the copying continue if a name is missing from the report. One
        ' mismatched object name therefore leaves only that field blank, not every field after it.
        On Error Resume Next
        SetCrText(Report.ReportToView, "txtUnitholdname", txtUnitholdname.Text)
        SetCrText(Report.ReportToView, "txtUnitholdadd", txtUnitholdadd.Text)
        SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)
        SetCrText(Report.ReportToView, "txtPreYearEnding", txtPreyearending.Text)
        SetCrText(Report.ReportToView, "txtBusstrustnamenadd", txtBusstrustnamenadd.Text)
        SetCrText(Report.ReportToView, "txtBustrustpan", txtBustrustpan.Text)
        SetCrText(Report.ReportToView, "txtCandidateName", txtCandidateName.Text)
        SetCrText(Report.ReportToView, "txtFathrHubbyName", txtFathrHubbyName.Text)
        SetCrText(Report.ReportToView, "txtCapacity", txtCapacity.Text)
        SetCrText(Report.ReportToView, "txtVarifiedToday", txtVarifiedToday.Text)
        SetCrText(Report.ReportToView, "txtDayOf", txtDayOf.Text)
        SetCrText(Report.ReportToView, "txtPlace", txtPlace.Text)


        ' Each series pairs report field n with grid row n-1. For example, txtAmount3 receives row
        ' 2, column 1, and txtDate3 receives row 2, column 2.
        SetCrText(Report.ReportToView, "txtAmount1", Me.sprHolder_Sheet1.Cells(0, 1).Text)
        SetCrText(Report.ReportToView, "txtAmount2", Me.sprHolder_Sheet1.Cells(1, 1).Text)
        SetCrText(Report.ReportToView, "txtAmount3", Me.sprHolder_Sheet1.Cells(2, 1).Text)
        SetCrText(Report.ReportToView, "txtAmount4", Me.sprHolder_Sheet1.Cells(3, 1).Text)
        SetCrText(Report.ReportToView, "txtAmount5", Me.sprHolder_Sheet1.Cells(4, 1).Text)
        SetCrText(Report.ReportToView, "txtAmount6", Me.sprHolder_Sheet1.Cells(5, 1).Text)

        SetCrText(Report.ReportToView, "txtDate1", Me.sprHolder_Sheet1.Cells(0, 2).Text)
        SetCrText(Report.ReportToView, "txtDate2", Me.sprHolder_Sheet1.Cells(1, 2).Text)
        SetCrText(Report.ReportToView, "txtDate3", Me.sprHolder_Sheet1.Cells(2, 2).Text)
        SetCrText(Report.ReportToView, "txtDate4", Me.sprHolder_Sheet1.Cells(3, 2).Text)
        SetCrText(Report.ReportToView, "txtDate5", Me.sprHolder_Sheet1.Cells(4, 2).Text)
        SetCrText(Report.ReportToView, "txtDate6", Me.sprHolder_Sheet1.Cells(5, 2).Text)

        SetCrText(Report.ReportToView, "txtAmountInTheNatureOfINTREST1", Me.sprHolder_Sheet1.Cells(0, 3).Text)
        SetCrText(Report.ReportToView, "txtAmountInTheNatureOfINTREST2", Me.sprHolder_Sheet1.Cells(1, 3).Text)
        SetCrText(Report.ReportToView, "txtAmountInTheNatureOfINTREST3", Me.sprHolder_Sheet1.Cells(2, 3).Text)
        SetCrText(Report.ReportToView, "txtAmountInTheNatureOfINTREST4", Me.sprHolder_Sheet1.Cells(3, 3).Text)
        SetCrText(Report.ReportToView, "txtAmountInTheNatureOfINTREST5", Me.sprHolder_Sheet1.Cells(4, 3).Text)
        SetCrText(Report.ReportToView, "txtAmountInTheNatureOfINTREST6", Me.sprHolder_Sheet1.Cells(5, 3).Text)

        SetCrText(Report.ReportToView, "txtDividendAmount1", Me.sprHolder_Sheet1.Cells(0, 4).Text)
        SetCrText(Report.ReportToView, "txtDividendAmount2", Me.sprHolder_Sheet1.Cells(1, 4).Text)
        SetCrText(Report.ReportToView, "txtDividendAmount3", Me.sprHolder_Sheet1.Cells(2, 4).Text)
        SetCrText(Report.ReportToView, "txtDividendAmount4", Me.sprHolder_Sheet1.Cells(3, 4).Text)
        SetCrText(Report.ReportToView, "txtDividendAmount5", Me.sprHolder_Sheet1.Cells(4, 4).Text)
        SetCrText(Report.ReportToView, "txtDividendAmount6", Me.sprHolder_Sheet1.Cells(5, 4).Text)

        SetCrText(Report.ReportToView, "txtOthrIncome1", Me.sprHolder_Sheet1.Cells(0, 5).Text)
        SetCrText(Report.ReportToView, "txtOthrIncome2", Me.sprHolder_Sheet1.Cells(1, 5).Text)
        SetCrText(Report.ReportToView, "txtOthrIncome3", Me.sprHolder_Sheet1.Cells(2, 5).Text)
        SetCrText(Report.ReportToView, "txtOthrIncome4", Me.sprHolder_Sheet1.Cells(3, 5).Text)
        SetCrText(Report.ReportToView, "txtOthrIncome5", Me.sprHolder_Sheet1.Cells(4, 5).Text)
        SetCrText(Report.ReportToView, "txtOthrIncome6", Me.sprHolder_Sheet1.Cells(5, 5).Text)
    End Sub

    ''' <summary>
    ''' The header is saved before the detail rows. Each method shows its own message and handles
    ''' its own errors, so a full save shows two messages, and a failure in the header save does not
    ''' stop the rows from being saved.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveForm64B()
        SaveForm64BIncomeDetails()
    End Sub

    ''' <summary>
    ''' Writes each grid row into TDS_Form64BIncomeDetails for this assessee and year. Column 0
    ''' carries the database ID placed there by LoadForm64BIncomeDetails. A value of 0 or a blank
    ''' cell means the row is new; any other value means the matching row in dtTable is updated in
    ''' place.
    ''' </summary>
    Private Sub SaveForm64BIncomeDetails()
        On Error GoTo L1
        Dim dtTable As New DataTable
        Dim rwRow As DataRow
        Dim iCounter As Int32
        Dim SQL As String
        Dim lngID As Int64

        Call CheckDatabaseConnection()
        ' Every stored row for the assessee and year is fetched, so that existing rows can be
        ' found by ID. The same SQL text is then passed to UpdateDataSet.
        SQL = "Select * From TDS_Form64BIncomeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "'"
        dtTable = GetTable(SQL)

        ' Only rows up to the spread's NonEmptyRowCount are written. Trailing blank rows, such as
        ' the padding added on load or by Advance, are not saved.
        For iCounter = 0 To sprHolder_Sheet1.NonEmptyRowCount - 1
            ' Val of an empty cell is 0, so rows typed in since the last load take the insert
            ' path.
            lngID = Val(sprHolder_Sheet1.Cells(iCounter, 0).Value)
            If lngID = 0 Then
                rwRow = dtTable.NewRow()
            Else
                ' Select returns every row whose Id matches, and the first one is taken. If none
                ' match, indexing the empty result raises an error, and the save ends in the L1
                ' message before UpdateDataSet runs.
                rwRow = dtTable.Select("Id=" & lngID.ToString)(0)
            End If
            rwRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            rwRow.Item("FY") = lblFY.Text
            ' SrNo is rewritten from the grid position on every save, so the order on screen
            ' becomes the stored order. For example, after the second of three rows is deleted,
            ' the old third row is saved with SrNo 2.
            rwRow.Item("SrNo") = iCounter + 1
            ' The numeric columns go through Val, so text that is not a number is stored as 0. The
            ' date column is stored as the cell's text, without any parsing.
            rwRow.Item("AmountDistributed") = Val(sprHolder_Sheet1.Cells(iCounter, 1).Value)
            rwRow.Item("DateOfDistribution") = Me.sprHolder_Sheet1.Cells(iCounter, 2).Text
            rwRow.Item("AmountIncomeSec10") = Val(sprHolder_Sheet1.Cells(iCounter, 3).Value)
            rwRow.Item("AmountIncomeSec115") = Val(sprHolder_Sheet1.Cells(iCounter, 4).Value)
            rwRow.Item("OtherIncome") = Val(sprHolder_Sheet1.Cells(iCounter, 5).Value)
            ' Only new rows are added here. Rows that were updated are already part of dtTable and
            ' carry their changes.
            If lngID = 0 Then
                dtTable.Rows.Add(rwRow)
            End If
        Next

        UpdateDataSet(SQL, dtTable)
        MsgBox("Data Saved Successfully")
        ' The reload puts the IDs the database assigned into column 0. Without it, those rows
        ' would still show 0, and the next save would insert them a second time.
        LoadForm64BIncomeDetails()
        Exit Sub
L1:
        MsgBox("Error at frmForm64B : SaveForm64BIncomeDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Binds the grid to this assessee and year's rows, ordered by SrNo. The SELECT puts ID in
    ''' column 0 and the five values in columns 1 to 5, and the save, delete and print code all rely
    ''' on those column numbers.
    ''' </summary>
    Private Sub LoadForm64BIncomeDetails()
        On Error GoTo L1
        Dim dtTable As New DataTable
        Dim SQL As String

        Call CheckDatabaseConnection()
        SQL = "Select ID,AmountDistributed,DateOfDistribution,AmountIncomeSec10,AmountIncomeSec115,OtherIncome From TDS_Form64BIncomeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' Order by SrNo"
        dtTable = GetTable(SQL)

        ' The rows are cleared before binding, so padding rows or rows typed in earlier do not
        ' remain after a reload.
        sprHolder_Sheet1.RowCount = 0
        sprHolder_Sheet1.DataSource = dtTable
        'Add More Row as Per Requirment
        If dtTable.Rows.Count < 5 Then
            sprHolder_Sheet1.RowCount = 10
        End If
        Exit Sub
L1:
        MsgBox("Error at frmForm64B : LoadForm64BIncomeDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Fills the header boxes from the first row matching this assessee and year, showing DBNull as
    ''' empty text. When no row exists, the boxes keep whatever they already held.
    ''' </summary>
    Private Sub LoadForm64B()
        On Error GoTo L1
        Dim dtTable As New DataTable
        Dim rwRow As DataRow
        Dim SQL As String

        SQL = "Select * From TDS_Form64B Where AssesseeNo =" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "'"
        dtTable = GetTable(SQL)
        If dtTable.Rows.Count > 0 Then
            rwRow = dtTable.Rows(0)
            txtUnitholdname.Text = IIf(IsDBNull(rwRow.Item("HolderName")), "", rwRow.Item("HolderName"))
            txtUnitholdadd.Text = IIf(IsDBNull(rwRow.Item("HolderAddress")), "", rwRow.Item("HolderAddress"))
            txtPAN.Text = IIf(IsDBNull(rwRow.Item("PAN1")), "", rwRow.Item("PAN1"))
            txtPreyearending.Text = IIf(IsDBNull(rwRow.Item("PrevYearEnding")), "", rwRow.Item("PrevYearEnding"))
            txtBusstrustnamenadd.Text = IIf(IsDBNull(rwRow.Item("NameAddBussTrust")), "", rwRow.Item("NameAddBussTrust"))
            txtBustrustpan.Text = IIf(IsDBNull(rwRow.Item("PAN2")), "", rwRow.Item("PAN2"))
            txtCandidateName.Text = IIf(IsDBNull(rwRow.Item("Name1")), "", rwRow.Item("Name1"))
            txtFathrHubbyName.Text = IIf(IsDBNull(rwRow.Item("SonOf")), "", rwRow.Item("SonOf"))
            txtCapacity.Text = IIf(IsDBNull(rwRow.Item("Capacity")), "", rwRow.Item("Capacity"))
            txtVarifiedToday.Text = IIf(IsDBNull(rwRow.Item("VerifiedToday")), "", rwRow.Item("VerifiedToday"))
            txtDayOf.Text = IIf(IsDBNull(rwRow.Item("DayOf")), "", rwRow.Item("DayOf"))
            txtPlace.Text = IIf(IsDBNull(rwRow.Item("Place")), "", rwRow.Item("Place"))
        End If
        Exit Sub
L1:
        MsgBox("Error at frmForm64B : LoadForm64B " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Updates the single header row, or creates it: the first matching row is reused, otherwise a
    ''' new row is made. Every box is copied into the row, which is added to the table only when it
    ''' is new.
    ''' </summary>
    Private Sub SaveForm64B()
        On Error GoTo L1
        Dim dtTable As New DataTable
        Dim rwRow As DataRow
        Dim SQL As String

        Call CheckDatabaseConnection()
        SQL = "Select * From TDS_Form64B Where AssesseeNo =" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "'"
        dtTable = GetTable(SQL)
        ' A new row gets no ID here; the ID comes from the IDENTITY or AUTO_INCREMENT column
        ' defined in the table scripts.
        If dtTable.Rows.Count = 0 Then
            rwRow = dtTable.NewRow()
        Else
            rwRow = dtTable.Rows(0)
        End If
        rwRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        rwRow.Item("FY") = lblFY.Text
        rwRow.Item("HolderName") = txtUnitholdname.Text
        rwRow.Item("HolderAddress") = txtUnitholdadd.Text
        rwRow.Item("PAN1") = txtPAN.Text
        rwRow.Item("PrevYearEnding") = txtPreyearending.Text
        rwRow.Item("NameAddBussTrust") = txtBusstrustnamenadd.Text
        rwRow.Item("PAN2") = txtBustrustpan.Text
        rwRow.Item("Name1") = txtCandidateName.Text
        rwRow.Item("SonOf") = txtFathrHubbyName.Text
        rwRow.Item("Capacity") = txtCapacity.Text
        ' VerifiedToday is NOT NULL in both table scripts. A text box's Text is never Nothing, so
        ' an empty box stores an empty string, which satisfies that rule.
        rwRow.Item("VerifiedToday") = txtVarifiedToday.Text
        rwRow.Item("DayOf") = txtDayOf.Text
        rwRow.Item("Place") = txtPlace.Text
        rwRow.Item("VerifiedToday") = txtVarifiedToday.Text
        If dtTable.Rows.Count = 0 Then
            dtTable.Rows.Add(rwRow)
        End If
        UpdateDataSet(SQL, dtTable)
        MsgBox("Data Saved Successfully")
        Exit Sub
L1:
        MsgBox("Error at frmForm64B : SaveForm64B " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Delete or Escape clears the active cell's text, but only when that cell is selected and not
    ''' locked. Every other key is left to the spread's own handling.
    ''' </summary>
    Private Sub sprHolder_KeyDown(sender As Object, e As KeyEventArgs) Handles sprHolder.KeyDown
        Dim lRow As Int32
        Dim lCol As Int32
        lRow = sprHolder_Sheet1.ActiveRowIndex
        lCol = sprHolder_Sheet1.ActiveColumnIndex
        If (e.KeyCode = Keys.Delete) Or (e.KeyCode = Keys.Escape) Then
            If sprHolder_Sheet1.IsSelected(lRow, lCol) And Not sprHolder_Sheet1.Cells(lRow, lCol).Locked Then
                sprHolder_Sheet1.Cells(lRow, lCol).ResetText()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each forward Advance appends one row, so moving past the last cell gives a new blank row to
    ''' type into.
    ''' </summary>
    Private Sub sprHolder_Advance(sender As Object, e As AdvanceEventArgs) Handles sprHolder.Advance
        If e.AdvanceNext Then
            sprHolder_Sheet1.RowCount = sprHolder_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub txtLeft_Enter(sender As Object, e As EventArgs) Handles txtLeft.Enter
        txtLeft.SelectAll()
    End Sub

    ''' <summary>
    ''' Any edit marks the margins for saving at the next preview or print, even one that types back
    ''' the old value.
    ''' </summary>
    Private Sub txtLeft_TextChanged(sender As Object, e As EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_Enter(sender As Object, e As EventArgs) Handles txtTop.Enter
        txtTop.SelectAll()
    End Sub

    Private Sub txtTop_TextChanged(sender As Object, e As EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Hovering shows btnImage.Image, and leaving restores btnImage.BackgroundImage. The same pair
    ''' of handlers is repeated for each of the four buttons.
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

    ''' <summary>
    ''' Selecting all the text on entry lets a typed value replace the old one. Every header box has
    ''' the same Enter handler.
    ''' </summary>
    Private Sub txtBusstrustnamenadd_Enter(sender As Object, e As EventArgs) Handles txtBusstrustnamenadd.Enter
        Me.txtBusstrustnamenadd.SelectAll()
    End Sub

    Private Sub txtBustrustpan_Enter(sender As Object, e As EventArgs) Handles txtBustrustpan.Enter
        Me.txtBustrustpan.SelectAll()
    End Sub

    Private Sub txtCandidateName_Enter(sender As Object, e As EventArgs) Handles txtCandidateName.Enter
        Me.txtCandidateName.SelectAll()
    End Sub

    Private Sub txtCapacity_Enter(sender As Object, e As EventArgs) Handles txtCapacity.Enter
        Me.txtCapacity.SelectAll()
    End Sub

    Private Sub txtDayOf_Enter(sender As Object, e As EventArgs) Handles txtDayOf.Enter
        Me.txtDayOf.SelectAll()
    End Sub

    Private Sub txtFathrHubbyName_Enter(sender As Object, e As EventArgs) Handles txtFathrHubbyName.Enter
        Me.txtFathrHubbyName.SelectAll()
    End Sub

    Private Sub txtPAN_Enter(sender As Object, e As EventArgs) Handles txtPAN.Enter
        Me.txtPAN.SelectAll()
    End Sub

    Private Sub txtPlace_Enter(sender As Object, e As EventArgs) Handles txtPlace.Enter
        Me.txtPlace.SelectAll()
    End Sub

    Private Sub txtPreyearending_Enter(sender As Object, e As EventArgs) Handles txtPreyearending.Enter
        Me.txtPreyearending.SelectAll()
    End Sub

    Private Sub txtUnitholdadd_Enter(sender As Object, e As EventArgs) Handles txtUnitholdadd.Enter
        Me.txtUnitholdadd.SelectAll()
    End Sub

    Private Sub txtUnitholdname_Enter(sender As Object, e As EventArgs) Handles txtUnitholdname.Enter
        Me.txtUnitholdname.SelectAll()
    End Sub

    Private Sub txtVarifiedToday_Enter(sender As Object, e As EventArgs) Handles txtVarifiedToday.Enter
        Me.txtVarifiedToday.SelectAll()
    End Sub

    ''' <summary>
    ''' Makes sure TDS_Form64B exists. On SQL Server it looks the name up in sys.Tables and creates
    ''' the table only when no row comes back. On MySQL it runs CREATE TABLE IF NOT EXISTS every
    ''' time, which has no effect when the table is already there.
    ''' </summary>
    Private Sub checkForm64BTable()
        On Error GoTo L1
        Dim SQL As String
        Dim strTab As String

        Call CheckDatabaseConnection()
        strTab = "TDS_Form64B"
        If Not blnIsMySql Then 'SQL Script
            Dim rdrData As SqlClient.SqlDataReader
            SQL = "Select * from sys.Tables where name ='" & strTab & "'"
            rdrData = GetReader(SQL)
            If rdrData.HasRows Then
                rdrData.Close()
                Exit Sub
            Else
                rdrData.Close()
                ' The column names must match those LoadForm64B reads and SaveForm64B writes,
                ' because both select with * and address fields by name.
                SQL = "CREATE TABLE [dbo].[" & strTab & "](" &
                            "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                            "[AssesseeNo] [bigint] NULL," &
                            "[FY] [nvarchar](10) NULL," &
                            "[HolderName] [nvarchar](150) NULL," &
                            "[HolderAddress] [nvarchar](max) NULL," &
                            "[PAN1] [nvarchar](20) NULL," &
                            "[PrevYearEnding] [nvarchar](20) NULL," &
                            "[NameAddBussTrust] [nvarchar](max) NULL," &
                            "[PAN2] [nvarchar](20) NULL," &
                            "[Name1] [nvarchar](150) NULL," &
                            "[SonOf] [nvarchar](150) NULL," &
                            "[Capacity] [nvarchar](50) NULL," &
                            "[VerifiedToday] [nvarchar](50) NOT NULL," &
                            "[DayOf] [nvarchar](50) NULL," &
                            "[Place] [nvarchar](150) NULL," &
                            "CONSTRAINT [PK_" & strTab & "] PRIMARY KEY CLUSTERED " &
                            "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
                            ") ON [PRIMARY]"
                Call RunSql(SQL)
            End If
        Else 'MySql Script
            ' Here HolderAddress and NameAddBussTrust are nvarchar(500), whereas the SQL Server
            ' script uses nvarchar(max). On MySQL those two fields therefore hold at most 500
            ' characters.
            SQL = "CREATE TABLE IF NOT EXISTS " & strTab & "(" &
                    "ID bigint NOT NULL AUTO_INCREMENT," &
                    "AssesseeNo bigint NULL," &
                    "FY nvarchar(10) NULL," &
                    "HolderName nvarchar(150) NULL," &
                    "HolderAddress nvarchar(500) NULL," &
                    "PAN1 nvarchar(20) NULL," &
                    "PrevYearEnding nvarchar(20) NULL," &
                    "NameAddBussTrust nvarchar(500) NULL," &
                    "PAN2 nvarchar(20) NULL," &
                    "Name1 nvarchar(150) NULL," &
                    "SonOf nvarchar(150) NULL," &
                    "Capacity nvarchar(50) NULL," &
                    "VerifiedToday nvarchar(50) NOT NULL," &
                    "DayOf nvarchar(50) NULL," &
                    "Place nvarchar(150) NULL ," &
                    "PRIMARY KEY (`ID`)" &
                    ");"
            Call RunSql(SQL)
        End If
        Exit Sub
L1:
        MsgBox("Error at frmForm64B: checkForm64BTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Uses the same check-then-create steps for the detail table. The amounts are float on SQL
    ''' Server and Double on MySQL. DateOfDistribution is text of up to 20 characters, matching the
    ''' grid's date column, which is saved as text.
    ''' </summary>
    Private Sub checkForm64BIncomeDetailsTable()
        On Error GoTo L1
        Dim SQL As String
        Dim strTab As String

        Call CheckDatabaseConnection()
        strTab = "TDS_Form64BIncomeDetails"
        If Not blnIsMySql Then 'SQL Script
            Dim rdrData As SqlClient.SqlDataReader
            SQL = "Select * from sys.Tables where name ='" & strTab & "'"
            rdrData = GetReader(SQL)
            If rdrData.HasRows Then
                rdrData.Close()
                Exit Sub
            Else
                rdrData.Close()
                SQL = "CREATE TABLE [dbo].[" & strTab & "](" &
                            "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                            "[AssesseeNo] [bigint] NULL," &
                            "[FY] [nvarchar](10) NULL," &
                            "[SrNo] [bigint] NULL," &
                            "[AmountDistributed] [float] NULL," &
                            "[DateOfDistribution] [nvarchar](20) NULL," &
                            "[AmountIncomeSec10] [float] NULL," &
                            "[AmountIncomeSec115] [float] NULL," &
                            "[OtherIncome] [float] NULL," &
                            "CONSTRAINT [PK_" & strTab & "] PRIMARY KEY CLUSTERED " &
                            "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
                            ") ON [PRIMARY]"
                Call RunSql(SQL)
            End If
        Else 'MySql Script
            SQL = "CREATE TABLE IF NOT EXISTS " & strTab & "(" &
                    "ID bigint NOT NULL AUTO_INCREMENT," &
                    "AssesseeNo bigint NULL," &
                    "FY nvarchar(10) NULL," &
                    "SrNo bigint NULL," &
                    "AmountDistributed Double NULL," &
                    "DateOfDistribution nvarchar(20) NULL," &
                    "AmountIncomeSec10 Double NULL," &
                    "AmountIncomeSec115 Double NULL," &
                    "OtherIncome Double NULL ," &
                    "PRIMARY KEY (`ID`)" &
                    ");"
            Call RunSql(SQL)
        End If
        Exit Sub
L1:
        MsgBox("Error at frmForm64B: checkForm64BIncomeDetailsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Removes the active grid row after the user confirms. A row that has a database ID is deleted
    ''' from the table by ID at once, without waiting for Save. A row that was never saved is only
    ''' removed from the grid. In both cases the remaining rows get new SrNo values at the next
    ''' save.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteRowToolStripMenuItem.Click
        On Error GoTo L1
        Dim SQL As String
        Dim lngID As Int64

        If MsgBox("Do you want to delete the selected row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            lngID = Val(sprHolder_Sheet1.Cells(sprHolder_Sheet1.ActiveRowIndex, 0).Value)
            If lngID > 0 Then 'Direct Update In table and Remove Row
                Call CheckDatabaseConnection()
                SQL = "Delete From TDS_Form64BIncomeDetails Where ID =" & lngID.ToString
                Call RunSql(SQL)
                ' The grid row is removed only after RunSql returns. If the delete raises an
                ' error, control goes to L1 and the row stays visible.
                sprHolder_Sheet1.RemoveRows(sprHolder_Sheet1.ActiveRowIndex, 1)
            Else
                sprHolder_Sheet1.RemoveRows(sprHolder_Sheet1.ActiveRowIndex, 1)
            End If
        End If
        Exit Sub
L1:
        MsgBox("Error at frmForm64B : DeleteRowToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Hands the grid control itself to PrintSpreadSheet instead of building the report. No license
    ''' check and no margin saving take place on this path.
    ''' </summary>
    Private Sub PreviewPrintSheetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewPrintSheetToolStripMenuItem.Click
        PrintSpreadSheet(sprHolder, "", "TaxPro e-TDS")
    End Sub

    Private Sub sprHolder_CellClick(sender As Object, e As CellClickEventArgs) Handles sprHolder.CellClick

    End Sub
End Class
