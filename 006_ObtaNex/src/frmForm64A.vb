' Edits, saves and prints a two-part Form 64A record for the current assessee and financial year.
' The single-row header fields live in TDS_Form64A and the holder grid rows live in
' TDS_Form64AIncomeDist. Both tables are keyed by the assessee number and FY labels. On load the
' form first makes sure both tables exist, then fills the text boxes and binds the grid. Save
' writes the header and then the grid rows back and reloads the grid. Preview and Print rebuild
' the shared ReportToView Crystal report from the on-screen values. They apply the stored page
' margins first.
Imports ObtaNex.TaxPro_TDS
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports ObtaNex.Report
Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' Most handlers trap errors with On Error GoTo L1, show the routine's name and the error text, and
''' then Resume L0 to leave quietly, so a failure never reaches the caller.
''' </summary>
Public Class frmForm64A

    ''' <summary>
    ''' Set by the TextChanged handlers of the two margin boxes and cleared at the end of Load;
    ''' Preview and Print store the margins only while it is True.
    ''' </summary>
    Dim blnMarginChange As Boolean

    ''' <summary>
    ''' Order matters here: the two table checks must run before the two loads, because the loads
    ''' select from those tables and would fail on a first run against an empty database.
    ''' </summary>
    Private Sub frmForm64A_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L1


        Me.MdiParent = Me.MdiParent
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        ' Maps F2 to StartEditing while the grid has focus, so F2 opens the active cell for
        ' editing.
        Dim imGrid As New FarPoint.Win.Spread.InputMap
        imGrid = sprHolder.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        imGrid.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        ' Each check also calls DataGateway.CheckDatabaseConnection, which LoadForm64A itself does
        ' not call, so these calls run before it.
        checkForm64ATable()
        checkForm64AIncomeDistTable()

        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        LoadForm64A()
        LoadForm64AIncomeDist()

        Dim lngLeft As Short
        Dim lngTop As Short

        ' lngLeft and lngTop are passed to GetMargin under the "Form64A" key and then displayed,
        ' so the boxes show whatever values the call leaves in them.
        GetMargin("Form64A", lngLeft, lngTop)

        ' Assigning these boxes raises their TextChanged handlers, which set blnMarginChange to
        ' True.
        txtLeft.Text = lngLeft
        txtTop.Text = lngTop

        ' Reset after the boxes are filled, so that loaded margins do not count as a user change
        ' and are not written back on the next preview or print.
        blnMarginChange = False

        ' strAssesseeName is shared state set elsewhere; it is appended to the designer caption
        ' after a dash.
        Me.Text = Me.Text & "- " & strAssesseeName

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm64A : frmForm64A_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' Builds a fresh report from the form's current values and shows it in frmPreview's viewer.
    ''' Nothing is read from the database here, so unsaved edits also appear in the preview.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        Dim pageMargins As CrystalDecisions.Shared.PageMargins
        ' The gate applies only when blnETDSStandard is False and LicenseType is LIC_VERSION.
        ' Within it, only the ETDS_STANDARD product continues, through its empty Case, and every
        ' other product gets the message and leaves. Any other licence type skips the check
        ' entirely.
        If Not blnETDSStandard And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                Case Else
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        ' Margins are persisted under the "Form64A" key only when the user edited a margin box
        ' since load, and Val turns non-numeric text into 0.
        If blnMarginChange = True Then
            AddUpdateMargin("Form64A", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ' ReportToView is shared with the preview and print forms; replacing it drops the
        ' previously loaded document before the template is loaded from the Reports folder under
        ' the startup path.
        ReportToView = Nothing

        ReportToView = New ReportDocument

        ReportToView.Load(Application.StartupPath & "\Reports\Form64A.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

        ' Must run after Load, since SetCrText writes into the objects of the loaded template.
        Populate64A()

        'Printer must be set to A4
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

        ' Each margin box value is scaled by 56.7 before ApplyPageMargins; for example, left "10"
        ' and top "5" give 567 and 283.5. Right and bottom stay at the structure's default of 0.
        pageMargins.leftMargin = Val(txtLeft.Text) * 56.7
        pageMargins.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(pageMargins)

        ' The viewer is bound to the shared ReportToView object, so it shows exactly the document
        ' built above.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm64A : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Builds the report the same way as the Preview button, including the licence gate, margin
    ''' saving, A4 paper and margin scaling.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo L1
        Dim pageMargins As CrystalDecisions.Shared.PageMargins
        If Not blnETDSStandard And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                Case Else
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        If blnMarginChange = True Then
            AddUpdateMargin("Form64A", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ReportToView = Nothing

        ReportToView = New ReportDocument

        ReportToView.Load(Application.StartupPath & "\Reports\Form64A.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

        Populate64A()

        'Printer must be set to A4
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

        pageMargins.leftMargin = Val(txtLeft.Text) * 56.7
        pageMargins.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(pageMargins)

        ' frmPrint is shown without being handed the report here; the only link between the two is
        ' the shared ReportToView object built just above.
        frmPrint.Show()


L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm64A : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Copies every on-screen value into the same-named text object of the loaded report. On Error
    ''' Resume Next lets a failing call be skipped so the remaining fields are still filled.
    ''' </summary>
    Private Sub Populate64A()
        On Error Resume Next
        SetCrText(ReportToView, "txtbusinesstrustname", txtbusinesstrustname.Text)
        SetCrText(ReportToView, "txtRegOffAddress", txtRegOffAddress.Text)
        SetCrText(ReportToView, "txtPAN", txtPAN.Text)
        SetCrText(ReportToView, "txtPreviousYear", txtPreviousYear.Text)
        SetCrText(ReportToView, "txtAddoftrustee", txtAddoftrustee.Text)
        SetCrText(ReportToView, "mskREITDate", mskREITDate.Text)
        SetCrText(ReportToView, "mskIITDate", mskIITDate.Text)
        ' Exactly one of txtYes or txtNo receives the marker character, chosen by the combo text.
        ' Any other combo text, including empty, marks neither.
        If cboYesno.Text = "Yes" Then
            SetCrText(ReportToView, "txtYes", "ü")
        ElseIf cboYesno.Text = "No" Then
            SetCrText(ReportToView, "txtNo", "ü")
        End If

        SetCrText(ReportToView, "txtAggregateIncome", txtAggregateIncome.Text)
        SetCrText(ReportToView, "txtSec10Income", txtSec10Income.Text)
        SetCrText(ReportToView, "txtProportionof9to8", txtProportionOf9To8.Text)
        SetCrText(ReportToView, "txtDividendIncome", txtDividendIncome.Text)
        SetCrText(ReportToView, "txtProportionOf11To8", txtProportionOf11To8.Text)
        SetCrText(ReportToView, "txtOtherIncome", txtOtherIncome.Text)
        SetCrText(ReportToView, "txtProportionOf13To8", txtProportionOf13To8.Text)
        SetCrText(ReportToView, "txtCandidateName", txtCandidateName.Text)

        SetCrText(ReportToView, "txtFatherHubbyName", txtFatherHubbyName.Text)
        SetCrText(ReportToView, "txtCapacity", txtCapacity.Text)
        SetCrText(ReportToView, "txtVerifiedToday", txtVerifiedToday.Text)
        SetCrText(ReportToView, "txtDayOf", txtDayOF.Text)
        SetCrText(ReportToView, "txtPlace", txtPlace.Text)

        SetCrText(ReportToView, "txtNameInVerification", txtNameInVerification.Text)
        SetCrText(ReportToView, "txtNameOfTheBusinessTrustInVerificatin", txtNameOfTheBusinessTrustInVerificatin.Text)
        SetCrText(ReportToView, "txtPreYearEnding", txtPreYearEnding.Text)
        SetCrText(ReportToView, "txtPlaceInVerification", txtPlaceInVerification.Text)
        SetCrText(ReportToView, "mskDateInVerification", mskDateInVerification.Text)
        SetCrText(ReportToView, "mskDateInVerification", mskDateInVerification.Text)
        ' Only grid rows 0 to 5 reach the report, one numbered field per row and column, so a
        ' seventh holder row is saved but never printed. Column 0 holds the hidden row ID and is
        ' skipped.
        SetCrText(ReportToView, "txtName1", sprHolder_Sheet1.Cells(0, 1).Text)
        SetCrText(ReportToView, "txtName2", sprHolder_Sheet1.Cells(1, 1).Text)
        SetCrText(ReportToView, "txtName3", sprHolder_Sheet1.Cells(2, 1).Text)
        SetCrText(ReportToView, "txtName4", sprHolder_Sheet1.Cells(3, 1).Text)
        SetCrText(ReportToView, "txtName5", sprHolder_Sheet1.Cells(4, 1).Text)
        SetCrText(ReportToView, "txtName6", sprHolder_Sheet1.Cells(5, 1).Text)
        SetCrText(ReportToView, "txtAdd1", sprHolder_Sheet1.Cells(0, 2).Text)
        SetCrText(ReportToView, "txtAdd2", sprHolder_Sheet1.Cells(1, 2).Text)
        SetCrText(ReportToView, "txtAdd3", sprHolder_Sheet1.Cells(2, 2).Text)
        SetCrText(ReportToView, "txtAdd4", sprHolder_Sheet1.Cells(3, 2).Text)
        SetCrText(ReportToView, "txtAdd5", sprHolder_Sheet1.Cells(4, 2).Text)
        SetCrText(ReportToView, "txtAdd6", sprHolder_Sheet1.Cells(5, 2).Text)
        SetCrText(ReportToView, "txtPAN1", sprHolder_Sheet1.Cells(0, 3).Text)
        SetCrText(ReportToView, "txtPAN2", sprHolder_Sheet1.Cells(1, 3).Text)
        SetCrText(ReportToView, "txtPAN3", sprHolder_Sheet1.Cells(2, 3).Text)
        SetCrText(ReportToView, "txtPAN4", sprHolder_Sheet1.Cells(3, 3).Text)
        SetCrText(ReportToView, "txtPAN5", sprHolder_Sheet1.Cells(4, 3).Text)
        SetCrText(ReportToView, "txtPAN6", sprHolder_Sheet1.Cells(5, 3).Text)
        SetCrText(ReportToView, "txtTotalAmount1", sprHolder_Sheet1.Cells(0, 4).Text)
        SetCrText(ReportToView, "txtTotalAmount2", sprHolder_Sheet1.Cells(1, 4).Text)
        SetCrText(ReportToView, "txtTotalAmount3", sprHolder_Sheet1.Cells(2, 4).Text)
        SetCrText(ReportToView, "txtTotalAmount4", sprHolder_Sheet1.Cells(3, 4).Text)
        SetCrText(ReportToView, "txtTotalAmount5", sprHolder_Sheet1.Cells(4, 4).Text)
        SetCrText(ReportToView, "txtTotalAmount6", sprHolder_Sheet1.Cells(5, 4).Text)
        SetCrText(ReportToView, "txtIncomeIntrst1", sprHolder_Sheet1.Cells(0, 5).Text)
        SetCrText(ReportToView, "txtIncomeIntrst2", sprHolder_Sheet1.Cells(1, 5).Text)
        SetCrText(ReportToView, "txtIncomeIntrst3", sprHolder_Sheet1.Cells(2, 5).Text)
        SetCrText(ReportToView, "txtIncomeIntrst4", sprHolder_Sheet1.Cells(3, 5).Text)
        SetCrText(ReportToView, "txtIncomeIntrst5", sprHolder_Sheet1.Cells(4, 5).Text)
        SetCrText(ReportToView, "txtIncomeIntrst6", sprHolder_Sheet1.Cells(5, 5).Text)
        SetCrText(ReportToView, "txtincomedivident1", sprHolder_Sheet1.Cells(0, 6).Text)
        SetCrText(ReportToView, "txtincomedivident2", sprHolder_Sheet1.Cells(1, 6).Text)
        SetCrText(ReportToView, "txtincomedivident3", sprHolder_Sheet1.Cells(2, 6).Text)
        SetCrText(ReportToView, "txtincomedivident4", sprHolder_Sheet1.Cells(3, 6).Text)
        SetCrText(ReportToView, "txtincomedivident5", sprHolder_Sheet1.Cells(4, 6).Text)
        SetCrText(ReportToView, "txtincomedivident6", sprHolder_Sheet1.Cells(5, 6).Text)
        SetCrText(ReportToView, "txtotherincome1", sprHolder_Sheet1.Cells(0, 7).Text)
        SetCrText(ReportToView, "txtotherincome2", sprHolder_Sheet1.Cells(1, 7).Text)
        SetCrText(ReportToView, "txtotherincome3", sprHolder_Sheet1.Cells(2, 7).Text)
        SetCrText(ReportToView, "txtotherincome4", sprHolder_Sheet1.Cells(3, 7).Text)
        SetCrText(ReportToView, "txtotherincome5", sprHolder_Sheet1.Cells(4, 7).Text)
        SetCrText(ReportToView, "txtotherincome6", sprHolder_Sheet1.Cells(5, 7).Text)


    End Sub

    ''' <summary>
    ''' Adds one row whenever the grid reports a forward advance, so moving past the last cell
    ''' always leaves a fresh row to type into.
    ''' </summary>
    Private Sub sprHolder_Advance(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprHolder.Advance
        If e.AdvanceNext Then
            sprHolder_Sheet1.RowCount = sprHolder_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' The header is saved before the grid; each routine traps its own errors, so a failed header
    ''' save still lets the grid save run, and each success shows its own message.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        SaveForm64A()
        SaveForm64AIncomeDist()

    End Sub

    ''' <summary>
    ''' Matches grid rows to table rows by the ID in column 0. It inserts rows whose ID is 0 and
    ''' updates the others, then passes the table and the same select text to UpdateDataSet. Table
    ''' rows whose IDs are no longer in the grid are left untouched here; removal happens only
    ''' through the Delete Row menu.
    ''' </summary>
    Private Sub SaveForm64AIncomeDist()
        On Error GoTo L1
        Dim rsData As DataTable
        Dim rsRow As DataRow
        Dim strQuery As String
        Dim i As Integer
        Dim lngID As Long
        rsData = New DataTable
        DataGateway.CheckDatabaseConnection()
        ' CLng(Val(...)) forces the assessee number to digits, and doubling single quotes keeps an
        ' FY such as O'X a valid literal (O''X).
        strQuery = "Select * From TDS_Form64AIncomeDist Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)).ToString & " And FY ='" & Replace(lblFY.Text, "'", "''") & "'"
        rsData = GetTable(strQuery)

        ' Walks rows 0 through NonEmptyRowCount - 1. An ID of 0 (an empty cell gives Val = 0)
        ' marks a new row. For example, grid IDs 0 and 7 give one insert and one update of row ID
        ' 7.
        For i = 0 To sprHolder_Sheet1.NonEmptyRowCount - 1

            lngID = Val(sprHolder_Sheet1.Cells(i, 0).Value)

            If lngID = 0 Then
                rsRow = rsData.NewRow
            Else
                ' If no loaded row has that ID, indexing (0) of the empty Select result raises an
                ' error. The handler then skips the rest, including UpdateDataSet, so nothing from
                ' this pass is written.
                rsRow = rsData.Select("Id=" & lngID.ToString)(0)
            End If
            rsRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            rsRow("FY") = lblFY.Text
            ' SrNo is renumbered from the grid position on every save, so the Order by SrNo used
            ' by the load keeps the on-screen order even after rows are deleted.
            rsRow("SrNo") = i + 1
            rsRow("Name") = sprHolder_Sheet1.Cells(i, 1).Text
            rsRow("Address") = sprHolder_Sheet1.Cells(i, 2).Text
            rsRow("PAN") = sprHolder_Sheet1.Cells(i, 3).Text
            ' Amounts go through Val, so an empty cell is stored as 0 and text with a leading
            ' number such as "1500abc" as 1500.
            rsRow("TotalAmountDist") = Val(sprHolder_Sheet1.Cells(i, 4).Value)
            rsRow("AmountIntrest") = Val(sprHolder_Sheet1.Cells(i, 5).Value)
            rsRow("DividendAmount") = Val(sprHolder_Sheet1.Cells(i, 6).Value)
            rsRow("OtherAmount") = Val(sprHolder_Sheet1.Cells(i, 7).Value)

            ' Existing rows are edited in place and are already in the table; only new rows need
            ' adding.
            If lngID = 0 Then
                rsData.Rows.Add(rsRow)
            End If
        Next
        UpdateDataSet(strQuery, rsData)
        MsgBox("Data Saved Successfully")

        ' Reloading puts the newly generated IDs into column 0, so a second save updates these
        ' rows instead of inserting them again.
        LoadForm64AIncomeDist()

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm64A : SaveForm64AIncomeDist " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Binds the grid straight to the query result, so the column order of the select decides the
    ''' grid columns. ID lands in column 0, which Save, Delete and the report mapping all rely on.
    ''' </summary>
    Private Sub LoadForm64AIncomeDist()
        On Error GoTo L1

        Dim rsData As DataTable
        Dim strQuery As String
        rsData = New DataTable
        DataGateway.CheckDatabaseConnection()
        strQuery = "Select ID,Name,Address,PAN,TotalAmountDist,AmountIntrest,DividendAmount,OtherAmount From TDS_Form64AIncomeDist Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)).ToString & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' Order by SrNo"
        rsData = GetTable(strQuery)


        ' Clearing the row count first drops any earlier rows before the new data source is bound.
        sprHolder_Sheet1.RowCount = 0
        sprHolder_Sheet1.DataSource = rsData

        ' With fewer than 5 saved rows the grid is padded out to 10 rows to give blank entry
        ' lines. For example, 3 saved rows show as 3 filled and 7 empty. With 5 or more saved rows
        ' the count is left as bound, and further rows come from the Advance handler.
        If rsData.Rows.Count < 5 Then
            sprHolder_Sheet1.RowCount = 10
        End If


L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm64A : LoadForm64AIncomeDist " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Fills the header boxes from the first matching row only; with no row for this assessee and
    ''' FY, the boxes keep their designer defaults.
    ''' </summary>
    Private Sub LoadForm64A()
        On Error GoTo L1

        Dim rsData As DataTable
        Dim strQuery As String
        Dim rsRow As DataRow
        rsData = New DataTable
        strQuery = "Select * From TDS_Form64A Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)).ToString & " And FY ='" & Replace(lblFY.Text, "'", "''") & "'"
        rsData = GetTable(strQuery)

        ' Each IIf maps a database Null to an empty string; both branches are evaluated, which is
        ' harmless here because reading the column never fails.
        If rsData.Rows.Count > 0 Then
            rsRow = rsData.Rows(0)
            txtbusinesstrustname.Text = IIf(IsDBNull(rsRow("TrustName")), "", rsRow("TrustName"))
            txtRegOffAddress.Text = IIf(IsDBNull(rsRow("RegAddress")), "", rsRow("RegAddress"))
            txtPAN.Text = IIf(IsDBNull(rsRow("PAN")), "", rsRow("PAN"))
            txtPreviousYear.Text = IIf(IsDBNull(rsRow("YearEnding")), "", rsRow("YearEnding"))
            txtAddoftrustee.Text = IIf(IsDBNull(rsRow("TrusteeAddress")), "", rsRow("TrusteeAddress"))
            mskREITDate.Text = IIf(IsDBNull(rsRow("DateReg1")), "", rsRow("DateReg1"))
            mskIITDate.Text = IIf(IsDBNull(rsRow("DateReg2")), "", rsRow("DateReg2"))
            cboYesno.Text = IIf(IsDBNull(rsRow("WhetherListed")), "", rsRow("WhetherListed"))
            txtAggregateIncome.Text = IIf(IsDBNull(rsRow("AgrIncome")), "", rsRow("AgrIncome"))

            ' The proportion columns are text in the table, but Save writes them through Val, so
            ' they come back as plain numbers, for example "12.5%" reloads as "12.5".
            txtProportionOf9To8.Text = IIf(IsDBNull(rsRow("Proportion1")), "", rsRow("Proportion1"))
            txtSec10Income.Text = IIf(IsDBNull(rsRow("InterestIncome")), "", rsRow("InterestIncome"))
            txtDividendIncome.Text = IIf(IsDBNull(rsRow("DividendIncome")), "", rsRow("DividendIncome"))
            txtOtherIncome.Text = IIf(IsDBNull(rsRow("OtherIncome")), "", rsRow("OtherIncome"))
            txtProportionOf13To8.Text = IIf(IsDBNull(rsRow("Proportion2")), "", rsRow("Proportion2"))
            txtCandidateName.Text = IIf(IsDBNull(rsRow("VerName")), "", rsRow("VerName"))

            txtProportionOf11To8.Text = IIf(IsDBNull(rsRow("Proportion3")), "", rsRow("Proportion3"))
            txtFatherHubbyName.Text = IIf(IsDBNull(rsRow("VerSonDaughter")), "", rsRow("VerSonDaughter"))
            txtCapacity.Text = IIf(IsDBNull(rsRow("Capacity")), "", rsRow("Capacity"))
            txtVerifiedToday.Text = IIf(IsDBNull(rsRow("VerToday")), "", rsRow("VerToday"))
            txtDayOF.Text = IIf(IsDBNull(rsRow("VerDay")), "", rsRow("VerDay"))
            txtPlace.Text = IIf(IsDBNull(rsRow("VerPlace")), "", rsRow("VerPlace"))
            txtNameInVerification.Text = IIf(IsDBNull(rsRow("Ver2Name")), "", rsRow("Ver2Name"))
            txtNameOfTheBusinessTrustInVerificatin.Text = IIf(IsDBNull(rsRow("VerBusinessTrustName")), "", rsRow("VerBusinessTrustName"))
            txtPreYearEnding.Text = IIf(IsDBNull(rsRow("VerPrevYearEnding")), "", rsRow("VerPrevYearEnding"))
            txtPlaceInVerification.Text = IIf(IsDBNull(rsRow("Ver2Place")), "", rsRow("Ver2Place"))
            mskDateInVerification.Text = IIf(IsDBNull(rsRow("Ver2Date")), "", rsRow("Ver2Date"))

        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm64A : LoadForm64A " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' Ensures TDS_Form64A exists before any load or save. On SQL Server it first looks the name up
    ''' in sys.Tables and returns when found. The MySQL branch relies on CREATE TABLE IF NOT EXISTS
    ''' instead, so it runs no lookup.
    ''' </summary>
    Private Sub checkForm64ATable()
        On Error GoTo L1
        Dim strQuery As String
        Dim rsData As SqlDataReader
        Dim strTableName As String
        DataGateway.CheckDatabaseConnection()
        strTableName = "TDS_Form64A"
        ' blnIsMySql is shared state chosen elsewhere; the SqlDataReader is only used on the SQL
        ' Server path.
        If blnIsMySql = False Then
            strQuery = "Select * from sys.Tables where name ='" & strTableName & "'"
            rsData = GetReader(strQuery)

            ' The reader is closed on both outcomes so it is not left open when the method returns
            ' or when RunSql runs the create.
            If rsData.HasRows Then
                rsData.Close()
                Exit Sub
            End If
            rsData.Close()

            ' ID is an identity clustered primary key, and all other columns allow Null, which is
            ' why LoadForm64A maps DBNull to empty text. The numeric income columns are float,
            ' while the proportions and dates are text.
            strQuery = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL," & _
             "[AssesseeNo] [bigint] NULL,[FY] [nvarchar](10) NULL,[TrustName] [nvarchar](150) NULL,[RegAddress] [nvarchar](max) NULL,[PAN] [nvarchar](20) NULL," & _
             "[YearEnding] [nvarchar](50) NULL,[TrusteeAddress] [nvarchar](max) NULL,[DateReg1] [nvarchar](20) NULL,[DateReg2] [nvarchar](20) NULL,[WhetherListed] [nvarchar](5) NULL," & _
             "[AgrIncome] [float] NULL,[InterestIncome] [float] NULL,[Proportion1] [nvarchar](50) NULL,[DividendIncome] [float] NULL,[OtherIncome] [float] NULL,[Proportion2] [nvarchar](50) NULL," & _
             "[VerName] [nvarchar](150) NULL,[VerSonDaughter] [nvarchar](150) NULL,[Capacity] [nvarchar](50) NULL,[VerToday] [nvarchar](50) NULL,[VerDay] [nvarchar](50) NULL,[VerPlace] [nvarchar](50) NULL," & _
             "[Ver2Name] [nvarchar](150) NULL,[VerBusinessTrustName] [nvarchar](150) NULL,[VerPrevYearEnding] [nvarchar](50) NULL,[Ver2Place] [nvarchar](50) NULL,[Ver2Date] [nvarchar](20) NULL,[Proportion3] [nvarchar](50) NULL," & _
             "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            RunSql(strQuery)

        Else

            ' The MySQL DDL mirrors the SQL Server table, but AUTO_INCREMENT replaces IDENTITY and
            ' nvarchar(500) replaces nvarchar(max) for the two address columns.
            strQuery = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
                "ID bigint NOT NULL AUTO_INCREMENT," & _
                "AssesseeNo bigint NULL,FY nvarchar(10) NULL,TrustName nvarchar(150) NULL,RegAddress nvarchar(500) NULL,PAN nvarchar(20) NULL," & _
                "YearEnding nvarchar(50) NULL,TrusteeAddress nvarchar(500) NULL,DateReg1 nvarchar(20) NULL,DateReg2 nvarchar(20) NULL,WhetherListed nvarchar(5) NULL," & _
                "AgrIncome Double NULL,InterestIncome Double NULL,Proportion1 nvarchar(50) NULL,DividendIncome Double NULL,OtherIncome Double NULL,Proportion2 nvarchar(50) NULL," & _
                "VerName nvarchar(150) NULL,VerSonDaughter nvarchar(150) NULL,Capacity nvarchar(50) NULL,VerToday nvarchar(50) NULL,VerDay nvarchar(50) NULL,VerPlace nvarchar(50) NULL," & _
                "Ver2Name nvarchar(150) NULL,VerBusinessTrustName nvarchar(150) NULL,VerPrevYearEnding nvarchar(50) NULL,Ver2Place nvarchar(50) NULL,Ver2Date nvarchar(20) NULL,Proportion3 nvarchar(50) NULL" & _
                " ,PRIMARY KEY (`ID`));"
            RunSql(strQuery)

        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm64A: checkForm64ATable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' Same existence-check-then-create pattern as checkForm64ATable, for the holder rows. SrNo
    ''' holds the grid position, and ID is the key read from grid column 0.
    ''' </summary>
    Private Sub checkForm64AIncomeDistTable()
        On Error GoTo L1
        Dim strQuery As String
        Dim rsData As SqlDataReader
        Dim strTableName As String
        DataGateway.CheckDatabaseConnection()
        strTableName = "TDS_Form64AIncomeDist"
        If blnIsMySql = False Then
            strQuery = "Select * from sys.Tables where name ='" & strTableName & "'"
            rsData = GetReader(strQuery)

            If rsData.HasRows Then
                rsData.Close()
                Exit Sub
            End If
            rsData.Close()

            strQuery = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL," & _
             "[AssesseeNo] [bigint] NULL,[FY] [nvarchar](10) NULL,[SrNo] [bigint] NULL,[Name] [nvarchar](150) NULL,[Address] [nvarchar](max) NULL,[PAN] [nvarchar](20) NULL,[TotalAmountDist] [float] NULL,[AmountIntrest] [float] NULL," & _
             "[DividendAmount] [float] NULL,[OtherAmount] [float] NULL," & _
             "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            RunSql(strQuery)

        Else

            strQuery = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
                "ID bigint NOT NULL AUTO_INCREMENT," & _
                "AssesseeNo bigint NULL,FY nvarchar(10) NULL,SrNo bigint NULL,Name nvarchar(150) NULL,Address nvarchar(500) NULL,PAN nvarchar(20) NULL,TotalAmountDist Double NULL,AmountIntrest Double NULL," & _
                "DividendAmount Double NULL,OtherAmount Double NULL" & _
                " ,PRIMARY KEY (`ID`));"
            RunSql(strQuery)

        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm64A: checkForm64AIncomeDistTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub


    ''' <summary>
    ''' Keeps one header row per assessee and FY. It edits the first matching row, or adds a new one
    ''' when none exists, then hands the table and select text to UpdateDataSet.
    ''' </summary>
    Private Sub SaveForm64A()
        On Error GoTo L1
        Dim rsData As DataTable
        Dim rsRow As DataRow
        Dim strQuery As String
        rsData = New DataTable
        DataGateway.CheckDatabaseConnection()
        strQuery = "Select * From TDS_Form64A Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)).ToString & " And FY ='" & Replace(lblFY.Text, "'", "''") & "'"
        rsData = GetTable(strQuery)
        If rsData.Rows.Count = 0 Then
            rsRow = rsData.NewRow
        Else
            rsRow = rsData.Rows(0)
        End If

        rsRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        rsRow("FY") = lblFY.Text
        rsRow("TrustName") = txtbusinesstrustname.Text
        rsRow("RegAddress") = txtRegOffAddress.Text
        rsRow("PAN") = txtPAN.Text
        rsRow("YearEnding") = txtPreviousYear.Text
        rsRow("TrusteeAddress") = txtAddoftrustee.Text
        rsRow("DateReg1") = mskREITDate.Text
        rsRow("DateReg2") = mskIITDate.Text
        rsRow("WhetherListed") = cboYesno.Text
        ' Numeric boxes pass through Val, so empty text stores 0 and the leading number of any
        ' other text is kept.
        rsRow("AgrIncome") = Val(txtAggregateIncome.Text)

        rsRow("InterestIncome") = Val(txtSec10Income.Text)
        rsRow("Proportion1") = Val(txtProportionOf9To8.Text)
        rsRow("DividendIncome") = Val(txtDividendIncome.Text)
        rsRow("OtherIncome") = Val(txtOtherIncome.Text)
        rsRow("Proportion2") = Val(txtProportionOf13To8.Text)
        rsRow("VerName") = txtCandidateName.Text
        rsRow("Proportion3") = Val(txtProportionOf11To8.Text)
        rsRow("VerSonDaughter") = txtFatherHubbyName.Text
        rsRow("Capacity") = txtCapacity.Text
        rsRow("VerToday") = txtVerifiedToday.Text
        rsRow("VerDay") = txtDayOF.Text

        rsRow("VerPlace") = txtPlace.Text
        rsRow("Ver2Name") = txtNameInVerification.Text
        rsRow("VerBusinessTrustName") = txtNameOfTheBusinessTrustInVerificatin.Text
        rsRow("VerPrevYearEnding") = txtPreYearEnding.Text
        rsRow("Ver2Place") = txtPlaceInVerification.Text
        rsRow("Ver2Date") = mskDateInVerification.Text

        ' Checked again after the fields are set, because the new row is only added to the table
        ' once it is fully filled.
        If rsData.Rows.Count = 0 Then
            rsData.Rows.Add(rsRow)
        End If

        UpdateDataSet(strQuery, rsData)
        MsgBox("Data Saved Successfully")
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm64A : SaveForm64A " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' The Enter handlers here and below select the whole box on focus, so typing replaces the old
    ''' value.
    ''' </summary>
    Private Sub txtAggregateIncome_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAggregateIncome.Enter
        txtAggregateIncome.SelectAll()
    End Sub

    ''' <summary>
    ''' The total is recomputed whenever its own text changes, so a typed total is immediately
    ''' replaced by the sum. For example, 100, 50 and 25 give "175", and an empty part counts as 0.
    ''' </summary>
    Private Sub txtAggregateIncome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAggregateIncome.TextChanged
        txtAggregateIncome.Text = Val(txtSec10Income.Text) + Val(txtDividendIncome.Text) + Val(txtOtherIncome.Text)
    End Sub

    Private Sub txtDividendIncome_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDividendIncome.Enter
        txtDividendIncome.SelectAll()
    End Sub

    ''' <summary>
    ''' A change to the dividend part refreshes the total; the assignment then raises the total's
    ''' own handler, which produces the same sum.
    ''' </summary>
    Private Sub txtDividendIncome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDividendIncome.TextChanged
        txtAggregateIncome.Text = Val(txtSec10Income.Text) + Val(txtDividendIncome.Text) + Val(txtOtherIncome.Text)


    End Sub

    Private Sub txtOtherIncome_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherIncome.Enter
        txtOtherIncome.SelectAll()
    End Sub

    Private Sub txtOtherIncome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOtherIncome.TextChanged
        txtAggregateIncome.Text = Val(txtSec10Income.Text) + Val(txtDividendIncome.Text) + Val(txtOtherIncome.Text)


    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub txtLeft_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.Enter
        txtLeft.SelectAll()
    End Sub


    ''' <summary>
    ''' Any edit to either margin box marks the margins for saving on the next preview or print.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub




    Private Sub txtTop_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.Enter
        txtTop.SelectAll()
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' The hover pair here and below swaps each button's background between the shared button's
    ''' Image and BackgroundImage, which serve as the highlighted and normal looks.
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

    Private Sub txtAddoftrustee_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddoftrustee.Enter
        txtAddoftrustee.SelectAll()
    End Sub

    Private Sub txtbusinesstrustname_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbusinesstrustname.Enter
        txtbusinesstrustname.SelectAll()
    End Sub

    Private Sub txtCandidateName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCandidateName.Enter
        txtCandidateName.SelectAll()
    End Sub

    Private Sub txtCapacity_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCapacity.Enter
        txtCapacity.SelectAll()
    End Sub

    Private Sub txtDayOF_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDayOF.Enter
        txtDayOF.SelectAll()
    End Sub

    Private Sub txtFatherHubbyName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFatherHubbyName.Enter
        txtFatherHubbyName.SelectAll()
    End Sub

    Private Sub txtNameInVerification_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameInVerification.Enter
        txtNameInVerification.SelectAll()
    End Sub

    Private Sub txtNameOfTheBusinessTrustInVerificatin_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameOfTheBusinessTrustInVerificatin.Enter
        txtNameOfTheBusinessTrustInVerificatin.SelectAll()
    End Sub

    Private Sub txtPAN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAN.Enter
        txtPAN.SelectAll()
    End Sub

    Private Sub txtPlace_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlace.Enter
        txtPlace.SelectAll()
    End Sub

    Private Sub txtPlaceInVerification_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlaceInVerification.Enter
        txtPlaceInVerification.SelectAll()
    End Sub

    Private Sub txtPreviousYear_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPreviousYear.Enter
        txtPreviousYear.SelectAll()
    End Sub

    Private Sub txtPreYearEnding_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPreYearEnding.Enter
        txtPreYearEnding.SelectAll()
    End Sub

    Private Sub txtProportionOf11To8_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProportionOf11To8.Enter
        txtProportionOf11To8.SelectAll()
    End Sub

    Private Sub txtProportionOf13To8_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProportionOf13To8.Enter
        txtProportionOf13To8.SelectAll()
    End Sub

    Private Sub txtProportionOf9To8_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProportionOf9To8.Enter
        txtProportionOf9To8.SelectAll()
    End Sub

    Private Sub txtRegOffAddress_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRegOffAddress.Enter
        txtRegOffAddress.SelectAll()
    End Sub

    Private Sub txtSec10Income_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSec10Income.Enter
        txtSec10Income.SelectAll()
    End Sub

    Private Sub txtVerifiedToday_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVerifiedToday.Enter
        txtVerifiedToday.SelectAll()
    End Sub

    Private Sub mskDateInVerification_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDateInVerification.Enter
        mskDateInVerification.SelectAll()
    End Sub

    Private Sub mskIITDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskIITDate.Enter
        mskIITDate.SelectAll()
    End Sub

    Private Sub mskREITDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskREITDate.Enter
        mskREITDate.SelectAll()
    End Sub

    ''' <summary>
    ''' Delete or Escape clears the active cell's text, but only when that cell is selected and not
    ''' locked.
    ''' </summary>
    Private Sub sprHolder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprHolder.KeyDown
        Dim lngRow, lngCol As Integer
        lngRow = sprHolder_Sheet1.ActiveRowIndex
        lngCol = sprHolder_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprHolder_Sheet1.IsSelected(lngRow, lngCol) And Not sprHolder_Sheet1.Cells(lngRow, lngCol).Locked Then
                sprHolder_Sheet1.Cells(lngRow, lngCol).ResetText()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, a row with a saved ID (&gt; 0) is deleted from the table by ID and then
    ''' removed from the grid. A row with an ID of 0 was never saved and is only removed from the
    ''' grid. Remaining rows are renumbered by SrNo on the next save.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRowToolStripMenuItem.Click
        On Error GoTo L1
        Dim strQuery As String
        Dim lngID As Long
        If MsgBox("Do you want to delete the selected row?", vbQuestion + vbYesNo) = vbYes Then
            lngID = Val(sprHolder_Sheet1.Cells(sprHolder_Sheet1.ActiveRowIndex, 0).Value)
            If lngID > 0 Then
                DataGateway.CheckDatabaseConnection()
                strQuery = "Delete From TDS_Form64AIncomeDist Where ID =" & lngID.ToString
                RunSql(strQuery)
                sprHolder_Sheet1.RemoveRows(sprHolder_Sheet1.ActiveRowIndex, 1)
            Else
                sprHolder_Sheet1.RemoveRows(sprHolder_Sheet1.ActiveRowIndex, 1)
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm64A : DeleteRowToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Sends the grid itself to the shared PrintSpreadSheet helper with an empty first text and a
    ''' fixed caption.
    ''' </summary>
    Private Sub PreviewPrintSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewPrintSheetToolStripMenuItem.Click
        PrintSpreadSheet(sprHolder, "", "TaxPro e-TDS")
    End Sub
End Class
