' Picks which group box and data grid the user sees on frmForm13, and fills the chosen grid from
' the database for the assessee in lblAssesseeNo and the year in cboAssessmentYear. The TDS/TCS
' radio buttons swap pairs of group boxes, the income-source combo shows one grid and then runs
' its loader plus LoadForm13Annexure1A, and the buyer/lessee options do the same for the two TCS
' schedule grids. Each loader shown here follows one pattern: check the connection and table,
' clear the grid, query on AssesseeNo and AY, grow the sheet as needed, and write name and amount
' into the first two columns. The preview button checks the license, optionally saves margins,
' loads the report, calls Populate13, sets paper and margins and opens frmPreview. Errors in
' loaders and preview are shown in a message box and end the routine.
#Region "Imports"
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread
Imports CrystalDecisions.Windows.Forms
#End Region

Partial Public Class frmForm13
    Inherits System.Windows.Forms.Form

#Region "Load From Database"
    ''' <summary>
    ''' Fills sprNotInsuranceCommission from TDS_Form13NotInsuranceCommission for the current
    ''' assessee and year. Any runtime error jumps to L1, so a failure partway leaves the grid
    ''' cleared and only partly filled.
    ''' </summary>
    Private Sub LoadForm13NotInsuranceCommission()
        ''Declaration
        On Error GoTo L1

        ' These two checks run before the grid is touched or the query is built, so each load
        ' starts with them done.
        Call CheckDatabaseConnection()

        Call checkForm13NotInsuranceCommissionTable()

        Dim strsql As String

        Dim rsForm13 As New DataTable


        ' Clears every cell on the sheet, and the last argument limits this to cell data. RowCount
        ' is not reduced, so if the new result has fewer rows than before, the rows after it stay
        ' on the sheet as blanks.
        sprNotInsuranceCommission_Sheet1.ClearRange(0, 0, sprNotInsuranceCommission_Sheet1.RowCount, sprNotInsuranceCommission_Sheet1.ColumnCount, True)

        ' Val turns the label text into a number, so "12" gives 12 and empty text gives 0. Replace
        ' doubles any single quote so the year text stays inside its SQL literal; a year such as
        ' 2010-11 passes through unchanged.
        strsql = "Select * From TDS_Form13NotInsuranceCommission Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        rsForm13 = GetTable(strsql)

        ' An empty result leaves the sheet cleared, with no rows written.
        If rsForm13.Rows.Count > 0 Then

            For Counter As Integer = 0 To rsForm13.Rows.Count - 1

                Dim dr As DataRow = rsForm13.Rows(Counter)

                ' The sheet grows one row at a time only when the data outruns it. For example,
                ' with 5 rows on the sheet and 7 records, Counter 5 and Counter 6 each add one
                ' row, giving 7.
                If Counter >= sprNotInsuranceCommission_Sheet1.RowCount Then
                    sprNotInsuranceCommission_Sheet1.RowCount += 1
                End If

                ' IIf evaluates both branches, which is harmless here because reading a DBNull
                ' field does not fail; a null name shows as empty text.
                sprNotInsuranceCommission_Sheet1.Cells(Counter, 0).Text = IIf(IsDBNull(dr!Name), "", dr!Name)
                ' A null amount becomes "" and Val("") gives 0, so the cell shows 0. A stored
                ' 1500.50 shows as 1500.5.
                sprNotInsuranceCommission_Sheet1.Cells(Counter, 1).Text = Val(IIf(IsDBNull(dr!EstimatedAmount), "", dr!EstimatedAmount))

            Next
        End If

' Normal exit; the error path also returns here through Resume L0, which clears the error before
' leaving.
L0:
        Exit Sub
L1: ''ErrorHandler   
        MsgBox("Error at frmForm13: LoadForm13NotInsuranceCommission " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Same pattern as the loader above, reading TDS_Form13Fees into sprFees; income source index 6
    ''' calls it.
    ''' </summary>
    Private Sub LoadForm13Fees()
        ''Declaration
        On Error GoTo L1

        Call CheckDatabaseConnection()

        Call checkForm13FeesTable()

        Dim strsql As String

        Dim rsForm13 As New DataTable


        sprFees_Sheet1.ClearRange(0, 0, sprFees_Sheet1.RowCount, sprFees_Sheet1.ColumnCount, True)

        strsql = "Select * From TDS_Form13Fees Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        rsForm13 = GetTable(strsql)

        If rsForm13.Rows.Count > 0 Then

            For Counter As Integer = 0 To rsForm13.Rows.Count - 1

                Dim dr As DataRow = rsForm13.Rows(Counter)

                If Counter >= sprFees_Sheet1.RowCount Then
                    sprFees_Sheet1.RowCount += 1
                End If

                sprFees_Sheet1.Cells(Counter, 0).Text = IIf(IsDBNull(dr!Name), "", dr!Name)
                sprFees_Sheet1.Cells(Counter, 1).Text = Val(IIf(IsDBNull(dr!EstimatedAmount), "", dr!EstimatedAmount))

            Next
        End If

L0:
        Exit Sub
L1: ''ErrorHandler   
        MsgBox("Error at frmForm13: LoadForm13Fees " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Same pattern again, reading TDS_Form13LotteryCommission into sprLotteryCommission for income
    ''' source index 5.
    ''' </summary>
    Private Sub LoadForm13LotteryCommission()
        ''Declaration
        On Error GoTo L1

        Call CheckDatabaseConnection()

        Call checkForm13LotteryCommissionTable()

        Dim strsql As String

        Dim rsForm13 As New DataTable


        sprLotteryCommission_Sheet1.ClearRange(0, 0, sprLotteryCommission_Sheet1.RowCount, sprLotteryCommission_Sheet1.ColumnCount, True)

        strsql = "Select * From TDS_Form13LotteryCommission Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        rsForm13 = GetTable(strsql)

        If rsForm13.Rows.Count > 0 Then

            For Counter As Integer = 0 To rsForm13.Rows.Count - 1

                Dim dr As DataRow = rsForm13.Rows(Counter)

                If Counter >= sprLotteryCommission_Sheet1.RowCount Then
                    sprLotteryCommission_Sheet1.RowCount += 1
                End If

                sprLotteryCommission_Sheet1.Cells(Counter, 0).Text = IIf(IsDBNull(dr!Name), "", dr!Name)
                sprLotteryCommission_Sheet1.Cells(Counter, 1).Text = Val(IIf(IsDBNull(dr!EstimatedAmount), "", dr!EstimatedAmount))

            Next
        End If

L0:
        Exit Sub
L1: ''ErrorHandler   
        MsgBox("Error at frmForm13: LoadForm13LotteryCommission " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
#End Region

    ''' <summary>
    ''' CheckedChanged is raised both when radTDS gains its check and when it loses it. The body
    ''' does not read radTDS.Checked, so it applies the same TDS layout both times.
    ''' </summary>
    Private Sub radTDS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radTDS.CheckedChanged

        grpTDS.Visible = True
        grpTDS.BringToFront()
        grpTCS.Visible = False

        ' grpTDS and grpTCS share the slot at left 12, top 95, with different sizes, so only the
        ' visible one fills it.
        grpTDS.Left = 12
        grpTDS.Top = 95
        grpTDS.Width = 821
        grpTDS.Height = 137

        ' grpCollection and grpAnnexureII use the same bounds (7, 1654, 860 by 543), so showing
        ' one and hiding the other swaps what sits in that area.
        grpCollection.Visible = True
        grpCollection.BringToFront()
        grpAnnexureII.Visible = False

        grpCollection.Left = 7
        grpCollection.Top = 1654
        grpCollection.Width = 860
        grpCollection.Height = 543

        '' Collection 
        sprSalari.Visible = True
        ' Shows the salary grid with the same bounds that income source index 0 uses, but loads no
        ' data; data arrives only when the combo selection changes.
        sprSalari.BringToFront()

        sprUnits.Visible = False
        sprRent.Visible = False
        sprDividends.Visible = False
        sprContract.Visible = False
        sprFees.Visible = False
        sprLotteryCommission.Visible = False
        sprNotInsuranceCommission.Visible = False
        sprInsurenceIII.Visible = False
        sprOtherInterest.Visible = False
        sprIntOnSecurities.Visible = False

        sprSalari.Left = 5
        sprSalari.Top = 87
        sprSalari.Width = 852
        sprSalari.Height = 124

    End Sub
    ''' <summary>
    ''' TCS counterpart of radTDS_CheckedChanged: it swaps grpTCS in for grpTDS and grpAnnexureII in
    ''' for grpCollection in the same slots, leaves income-grid visibility as it is and loads
    ''' nothing.
    ''' </summary>
    Private Sub radTCS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radTCS.CheckedChanged

        grpTCS.Visible = True
        grpTCS.BringToFront()
        grpTDS.Visible = False

        grpTCS.Left = 12
        grpTCS.Top = 95
        grpTCS.Width = 877
        grpTCS.Height = 165

        grpAnnexureII.Visible = True
        grpAnnexureII.BringToFront()
        grpCollection.Visible = False

        grpAnnexureII.Left = 7
        grpAnnexureII.Top = 1654
        grpAnnexureII.Width = 860
        grpAnnexureII.Height = 543

    End Sub
    ''' <summary>
    ''' Each branch shows one grid, brings it to the front, hides the other grids it lists, sets its
    ''' bounds and then runs its loader followed by LoadForm13Annexure1A. A SelectedIndex of -1, or
    ''' one above 11, matches no branch, so the display stays unchanged.
    ''' </summary>
    Private Sub cboIncomeSource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIncomeSource.SelectedIndexChanged
        ' Branches 0 to 7 leave sprImmovableProperty's visibility as it is; branches 8 to 10 hide
        ' it, and branch 11 shows it.
        If cboIncomeSource.SelectedIndex = 0 Then

            sprSalari.Visible = True
            sprSalari.BringToFront()

            ''Collection
            sprUnits.Visible = False
            sprRent.Visible = False
            sprDividends.Visible = False
            sprContract.Visible = False
            sprFees.Visible = False
            sprLotteryCommission.Visible = False
            sprNotInsuranceCommission.Visible = False
            sprInsurenceIII.Visible = False
            sprOtherInterest.Visible = False
            sprIntOnSecurities.Visible = False

            ' Grids for indexes 0 to 9 all use left 5, top 87, 852 by 124; sprUnits and
            ' sprImmovableProperty use left 9, top 88, 836 by 123.
            sprSalari.Left = 5
            sprSalari.Top = 87
            sprSalari.Width = 852
            sprSalari.Height = 124

            ' The loader runs after the grid is made visible, so the user sees it fill; every
            ' branch then calls LoadForm13Annexure1A as well.
            LoadForm13Salary()
            LoadForm13Annexure1A()

        ElseIf cboIncomeSource.SelectedIndex = 1 Then
            '25.3. Interest On securities
            sprIntOnSecurities.Visible = True
            sprIntOnSecurities.BringToFront()

            ''Collection
            sprUnits.Visible = False
            sprRent.Visible = False
            sprDividends.Visible = False
            sprContract.Visible = False
            sprFees.Visible = False
            sprLotteryCommission.Visible = False
            sprNotInsuranceCommission.Visible = False
            sprInsurenceIII.Visible = False
            sprOtherInterest.Visible = False
            sprSalari.Visible = False

            sprIntOnSecurities.Left = 5
            sprIntOnSecurities.Top = 87
            sprIntOnSecurities.Width = 852
            sprIntOnSecurities.Height = 124

            LoadForm13IntOnSecurities()
            LoadForm13Annexure1A()
        ElseIf cboIncomeSource.SelectedIndex = 2 Then
            '25.4. Other Interest
            sprOtherInterest.Visible = True
            sprOtherInterest.BringToFront()

            ''Collection
            sprUnits.Visible = False
            sprRent.Visible = False
            sprDividends.Visible = False
            sprContract.Visible = False
            sprFees.Visible = False
            sprLotteryCommission.Visible = False
            sprNotInsuranceCommission.Visible = False
            sprInsurenceIII.Visible = False
            sprIntOnSecurities.Visible = False
            sprSalari.Visible = False

            sprOtherInterest.Left = 5
            sprOtherInterest.Top = 87
            sprOtherInterest.Width = 852
            sprOtherInterest.Height = 124

            LoadForm13OtherInterest()
            LoadForm13Annexure1A()

        ElseIf cboIncomeSource.SelectedIndex = 3 Then
            '25.5. Insurance Commission-	
            sprInsurenceIII.Visible = True
            sprInsurenceIII.BringToFront()

            ''Collection
            sprUnits.Visible = False
            sprRent.Visible = False
            sprDividends.Visible = False
            sprContract.Visible = False
            sprFees.Visible = False
            sprLotteryCommission.Visible = False
            sprNotInsuranceCommission.Visible = False
            sprOtherInterest.Visible = False
            sprIntOnSecurities.Visible = False
            sprSalari.Visible = False

            sprInsurenceIII.Left = 5
            sprInsurenceIII.Top = 87
            sprInsurenceIII.Width = 852
            sprInsurenceIII.Height = 124

            LoadForm13InsuranceCommission()
            LoadForm13Annexure1A()
        ElseIf cboIncomeSource.SelectedIndex = 4 Then
            '25.6. Commission other than from Insurance-	
            sprNotInsuranceCommission.Visible = True
            sprNotInsuranceCommission.BringToFront()

            ''Collection
            sprUnits.Visible = False
            sprRent.Visible = False
            sprDividends.Visible = False
            sprContract.Visible = False
            sprFees.Visible = False
            sprLotteryCommission.Visible = False
            sprInsurenceIII.Visible = False
            sprOtherInterest.Visible = False
            sprIntOnSecurities.Visible = False
            sprSalari.Visible = False

            sprNotInsuranceCommission.Left = 5
            sprNotInsuranceCommission.Top = 87
            sprNotInsuranceCommission.Width = 852
            sprNotInsuranceCommission.Height = 124

            LoadForm13NotInsuranceCommission()
            LoadForm13Annexure1A()
        ElseIf cboIncomeSource.SelectedIndex = 5 Then
            '25.7. Lottery Commission-
            sprLotteryCommission.Visible = True
            sprLotteryCommission.BringToFront()

            ''Collection
            sprUnits.Visible = False
            sprRent.Visible = False
            sprDividends.Visible = False
            sprContract.Visible = False
            sprFees.Visible = False
            sprNotInsuranceCommission.Visible = False
            sprInsurenceIII.Visible = False
            sprOtherInterest.Visible = False
            sprIntOnSecurities.Visible = False
            sprSalari.Visible = False

            sprLotteryCommission.Left = 5
            sprLotteryCommission.Top = 87
            sprLotteryCommission.Width = 852
            sprLotteryCommission.Height = 124

            LoadForm13LotteryCommission()
            LoadForm13Annexure1A()

        ElseIf cboIncomeSource.SelectedIndex = 6 Then
            '25.8. Brokerage or Commission on sale of lottery tickets-
            sprFees.Visible = True
            sprFees.BringToFront()

            ''Collection
            sprUnits.Visible = False
            sprRent.Visible = False
            sprDividends.Visible = False
            sprContract.Visible = False
            sprLotteryCommission.Visible = False
            sprNotInsuranceCommission.Visible = False
            sprInsurenceIII.Visible = False
            sprOtherInterest.Visible = False
            sprIntOnSecurities.Visible = False
            sprSalari.Visible = False

            sprFees.Left = 5
            sprFees.Top = 87
            sprFees.Width = 852
            sprFees.Height = 124

            LoadForm13Fees()
            LoadForm13Annexure1A()

        ElseIf cboIncomeSource.SelectedIndex = 7 Then
            '25.9. Income by way of payment -
            sprContract.Visible = True
            sprContract.BringToFront()

            ''Collection
            sprUnits.Visible = False
            sprRent.Visible = False
            sprDividends.Visible = False
            sprFees.Visible = False
            sprLotteryCommission.Visible = False
            sprNotInsuranceCommission.Visible = False
            sprInsurenceIII.Visible = False
            sprOtherInterest.Visible = False
            sprIntOnSecurities.Visible = False
            sprSalari.Visible = False

            sprContract.Left = 5
            sprContract.Top = 87
            sprContract.Width = 852
            sprContract.Height = 124

            LoadForm13Contract()
            LoadForm13Annexure1A()

        ElseIf cboIncomeSource.SelectedIndex = 8 Then
            '25.10. Dividends -
            sprDividends.Visible = True
            sprDividends.BringToFront()

            ' From this branch on, sprImmovableProperty is hidden along with the other grids.
            sprImmovableProperty.Visible = False
            sprUnits.Visible = False
            sprRent.Visible = False
            sprContract.Visible = False
            sprFees.Visible = False
            sprLotteryCommission.Visible = False
            sprNotInsuranceCommission.Visible = False
            sprInsurenceIII.Visible = False
            sprOtherInterest.Visible = False
            sprIntOnSecurities.Visible = False
            sprSalari.Visible = False

            sprDividends.Left = 5
            sprDividends.Top = 87
            sprDividends.Width = 852
            sprDividends.Height = 124

            LoadForm13Dividends()
            LoadForm13Annexure1A()
        ElseIf cboIncomeSource.SelectedIndex = 9 Then
            '25.11. Rent -
            sprRent.Visible = True
            sprRent.BringToFront()

            sprImmovableProperty.Visible = False
            sprUnits.Visible = False
            sprDividends.Visible = False
            sprContract.Visible = False
            sprFees.Visible = False
            sprLotteryCommission.Visible = False
            sprNotInsuranceCommission.Visible = False
            sprInsurenceIII.Visible = False
            sprOtherInterest.Visible = False
            sprIntOnSecurities.Visible = False
            sprSalari.Visible = False

            sprRent.Left = 5
            sprRent.Top = 87
            sprRent.Width = 852
            sprRent.Height = 124

            LoadForm13Rents()
            LoadForm13Annexure1A()
        ElseIf cboIncomeSource.SelectedIndex = 10 Then
            '25.12. From Investment in Units-
            sprUnits.Visible = True
            sprUnits.BringToFront()

            sprImmovableProperty.Visible = False
            sprRent.Visible = False
            sprDividends.Visible = False
            sprContract.Visible = False
            sprFees.Visible = False
            sprLotteryCommission.Visible = False
            sprNotInsuranceCommission.Visible = False
            sprInsurenceIII.Visible = False
            sprOtherInterest.Visible = False
            sprIntOnSecurities.Visible = False
            sprSalari.Visible = False

            sprUnits.Left = 9
            sprUnits.Top = 88
            sprUnits.Width = 836
            sprUnits.Height = 123

            LoadForm13Units()
            LoadForm13Annexure1A()

        ElseIf cboIncomeSource.SelectedIndex = 11 Then
            '26.14.4	TCS on sale of Immovable Property

            ''Immovable Property for TCS
            sprImmovableProperty.Visible = True
            ' Index 11 brings up the immovable property grid under the same combo, loaded through
            ' LoadForm13IP.
            sprImmovableProperty.BringToFront()

            ''Collection
            sprUnits.Visible = False
            sprRent.Visible = False
            sprDividends.Visible = False
            sprContract.Visible = False
            sprFees.Visible = False
            sprLotteryCommission.Visible = False
            sprNotInsuranceCommission.Visible = False
            sprInsurenceIII.Visible = False
            sprOtherInterest.Visible = False
            sprIntOnSecurities.Visible = False
            sprSalari.Visible = False

            sprImmovableProperty.Left = 9
            sprImmovableProperty.Top = 88
            sprImmovableProperty.Width = 836
            sprImmovableProperty.Height = 123

            LoadForm13IP()
            LoadForm13Annexure1A()
        End If
    End Sub
    Private Sub optBuyer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBuyer.CheckedChanged
        sprTCSScheduleI.Visible = True
        sprTCSScheduleI.BringToFront()
        sprTCSScheduleII.Visible = False

        sprTCSScheduleI.Left = 8
        sprTCSScheduleI.Top = 88
        sprTCSScheduleI.Width = 810
        sprTCSScheduleI.Height = 155

        LoadForm13AnnexureII()
    End Sub
    Private Sub optLessee_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optLessee.CheckedChanged
        sprTCSScheduleII.Visible = True
        sprTCSScheduleII.BringToFront()
        sprTCSScheduleI.Visible = False

        sprTCSScheduleII.Left = 8
        sprTCSScheduleII.Top = 88
        sprTCSScheduleII.Width = 810
        sprTCSScheduleII.Height = 155

        LoadForm13AnnexureII()
    End Sub
    ''' <summary>
    ''' Builds and opens the Form 13 report. The order matters: load the report file, fill it
    ''' through Populate13, then set paper size and margins before handing it to the viewer.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ''Declaration
        On Error GoTo L1

        ''..........................................................................................
        '' CHECK REGISTERED VERSION
        If blnETDSStandard = False Then
            ' Preview is refused only when blnETDSStandard is False, the license type is
            ' LIC_VERSION and the product is ETDS_STANDARD; every other combination carries on to
            ' the report.
            If LicenseType = License_Type.LIC_VERSION Then
                Select Case LicenseProduct
                    Case License_Product.ETDS_STANDARD
                        MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                        Exit Sub
                    Case Else
                        'Do Nothing
                End Select
            End If
        End If
        ''..........................................................................................

        Dim ObjMargin As PageMargins

        ''Save Margin
        If blnMarginChange = True Then
            ' Margins are stored under the key "Form13" only when blnMarginChange is True; empty
            ' text boxes are saved as 0 because of Val.
            Call AddUpdateMargin("Form13", Val(txtLeft.Text), Val(txtTop.Text))

        End If

        ' A new ReportDocument is created on each click, so every preview starts from a freshly
        ' loaded report file.
        ReportToView = Nothing
        ReportToView = New ReportDocument

        ' The path is built from the program's startup folder; if the file cannot be opened, the
        ' error goes to L1 and no preview is shown.
        ReportToView.Load(Application.StartupPath & "\Reports\FormNo13.rpt", OpenReportMethod.OpenReportByDefault)

        ' Runs after the report is loaded and before print options are applied.
        Call Populate13()

        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        ObjMargin = ReportToView.PrintOptions.PageMargins
        ' Crystal Reports page margins are in twips, and 56.7 is about 1440 / 25.4 twips per
        ' millimetre, so the text boxes are read as millimetres. For example, 10 gives 567 twips;
        ' an empty box gives 0.
        ObjMargin.leftMargin = Val(txtLeft.Text) * 56.7
        ObjMargin.topMargin = Val(txtTop.Text) * 56.7

        ' PageMargins is a structure, so ObjMargin needs no New. Only left and top are set above,
        ' so the right and bottom margins keep the report's own values.
        ReportToView.PrintOptions.ApplyPageMargins(ObjMargin)


        ' The report is attached to the viewer on frmPreview, which opens without blocking, so
        ' this handler returns straight away.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

L0:
        Exit Sub
' Errors at any step above, including the license check, report load or Populate13, end here with
' a message and no preview.
L1: ''ErrorHandler   
        MsgBox("Error at frmForm13 : btnPreview_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
End Class
