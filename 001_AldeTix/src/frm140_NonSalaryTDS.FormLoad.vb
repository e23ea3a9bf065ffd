' Prepares the non-salary TDS entry form when it loads and maps plain F1–F12 key presses onto the
' matching function buttons. The load handler configures the date cells, sizes the panels to the
' MDI parent and applies theme images. It then derives strTaxYear from the financial-year label
' before the loaders run. DeleteBlankRows builds its table name from strTaxYear, so that value
' must be set before it is called. blnFormLoad is raised for the whole load and cleared once the
' master data is in place.
Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    Private Sub frm140_NonSalaryTDS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only Control and Alt block the mapping, so Shift+F-key still fires the same button
        ' handler; the KeyEventArgs is passed on as the handler's event argument.
        If (Not e.Control And Not e.Alt) Then
            Select Case (e.KeyCode)
                Case Keys.F1
                    Call btnF1_Click(sender, e)
                Case Keys.F2
                    Call btnF2_Click(sender, e)
                Case Keys.F3
                    Call btnF3_Click(sender, e)
                Case Keys.F4
                    Call btnF4_Click(sender, e)
                Case Keys.F5
                    Call btnF5_Click(sender, e)
                Case Keys.F6
                    Call btnF6_Click(sender, e)
                Case Keys.F7
                    Call btnF7_Click(sender, e)
                Case Keys.F8
                    Call btnF8_Click(sender, e)
                Case Keys.F9
                    Call btnF9_Click(sender, e)
                Case Keys.F10
                    Call btnF10_Click(sender, e)
                Case Keys.F11
                    Call btnF11_Click(sender, e)
                Case Keys.F12
                    Call btnF12_Click(sender, e)
            End Select
        End If
    End Sub

    Private Sub frm140_NonSalaryTDS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The flag is first cleared after UpdateTDSReturnSectionCode, so the deductor, challan and
        ' transaction loads further down run with it already False.
        blnFormLoad = True
        Me.BackColor = frmAssesseeIndex.BackColor

        Dim objdate As New FarPoint.Win.Spread.CellType.DateTimeCellType
        With objdate
            .DateTimeFormat = CType(5, FarPoint.Win.Spread.CellType.DateTimeFormat)
            .CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
            .DateTimeFormat = CType(5, FarPoint.Win.Spread.CellType.DateTimeFormat)
            .EditorValue = CType(2, FarPoint.Win.Spread.CellType.DateTimeEditorValue)
            .TimeDefault = CDate(Today)
            .UserDefinedFormat = "dd/MM/yyyy"

            ' The default date always lands in a 31-day month, so AddMonths never clamps the day.
            ' For example, 15 Feb goes back four months to 15 Oct of the previous year, and 30 Apr
            ' goes to 30 Mar. March, May, July, August and October keep today's date.
            Select Case DateTime.Now.Month
                Case 1
                    .DateDefault = DateTime.Now.AddMonths(-3)
                Case 2
                    .DateDefault = DateTime.Now.AddMonths(-4)
                Case 4, 6, 9, 11
                    .DateDefault = DateTime.Now.AddMonths(-1)
                Case 12
                    .DateDefault = DateTime.Now.AddMonths(-2)
                Case Else
                    .DateDefault = DateTime.Now
            End Select
        End With
        ' One cell-type instance is shared by both entry cells and three challan cells, so they
        ' all get the same format and default date.
        sprEntry_Sheet1.Cells(0, 1).CellType = objdate
        sprEntry_Sheet1.Cells(1, 1).CellType = objdate
        sprChallan_Sheet1.Cells(0, 14).CellType = objdate
        sprChallan_Sheet1.Cells(0, 25).CellType = objdate
        sprChallan_Sheet1.Cells(0, 27).CellType = objdate

        ' MdiParent is dereferenced here, so the form must be opened as an MDI child. The grids
        ' end up 30 pixels narrower than Panel3, which is itself 30 pixels narrower than the
        ' parent.
        Panel3.Width = Me.MdiParent.Width - 30
        Panel2.Width = Me.MdiParent.Width - 30
        sprTransDetails.Width = Panel3.Width - 30
        Panel4.Width = Me.MdiParent.Width - 30
        sprChallan.Width = Panel3.Width - 30

        ' When theming is on, every listed control reuses the image held by
        ' frmAssesseeIndex.btnImage. Otherwise the designer backgrounds are left as they are.
        If blnNoTheme = False Then
            Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            Me.BackgroundImageLayout = ImageLayout.Stretch

            Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            Panel1.BackgroundImageLayout = ImageLayout.Stretch


            btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF10.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF11.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF12.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF4.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF9.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnOk.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnSaveDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnCancelDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnImportExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnCancelAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnViewData.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnReports.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        End If

        lblDeductorName.Text = strAssesseeName.ToUpper()

        Call FillSecMaster()
        Call PopulateNatureOfPaymentist(False)

        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' A year label such as "2023-24" becomes "2023_24", which is the suffix of the per-year
        ' transaction table used by DeleteBlankRows.
        strTaxYear = lblFY.Text.Replace("-", "_")
        Call LoadBranchCombo()

        ' The quarter always starts at Q1, from 1 April to 30 June of the first four characters of
        ' the year label, e.g. 01/04/2023 to 30/06/2023.
        cboQuarter.Text = "Q1"
        mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
        mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)

        ' SelectedIndex 0 throws if a combo has no items, so cboBranch relies on LoadBranchCombo
        ' having added at least one entry.
        cboReturnType.SelectedIndex = 0
        cboBranch.SelectedIndex = 0
        cboDeducteeCode.SelectedIndex = 0

        Call LoadDeducteeMaster()
        Call FillFromMaster()
        Call UpdateTDSReturnSectionCode()
        blnFormLoad = False

        ' This overrides any designer value with the global setting every time the form opens.
        If blnAlwaysDoPANVerification Then
            chkValidatePAN.Checked = True
        Else
            chkValidatePAN.Checked = False
        End If
        Call LoadDeductorInfo()
        Call CheckChallanBankMasterTable()
        Call FillBankCombo()

        ' Blank rows are purged and section codes rewritten before LoadAllTransaction, so the grid
        ' never shows the rows removed or the short codes replaced.
        Call LoadChallanDetails()
        Call DeleteBlankRows()
        Call LoadAllTransaction(False)

        ' These captions are set after the loaders, so the cess label is what remains even if a
        ' loader wrote to these cells.
        sprEntry_Sheet1.Cells(5, 2).Text = "   Health & Edu. Cess"
        sprChallan_Sheet1.Columns(6).Label = "Health & Edu. Cess"
        Me.Text = Me.Text + "- " + strAssesseeName
        blnFormLoad = False
    End Sub

    ''' <summary>
    ''' Removes this assessee's transaction rows that have neither a deductee name nor a PAN, then
    ''' rewrites short section codes to their full form. The table name is quoted with brackets for
    ''' SQL Server or backticks for MySQL.
    ''' </summary>
    Private Sub DeleteBlankRows()
        Dim strTableName As String
        If blnIsMySql = False Then
            strTableName = "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
        Else
            strTableName = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
        End If
        Dim lngAssesseeNo As Long
        ' If the label is not a number, TryParse leaves 0 and the delete targets AssesseeNo 0.
        Long.TryParse(lblAssesseeNo.Text, lngAssesseeNo)
        Dim SQL As String
        If blnIsMySql = False Then
            ' ISNULL on SQL Server and IFNULL on MySQL both treat NULL as an empty string. A row
            ' is deleted only when both the name and the PAN are blank.
            SQL = "Delete From " & strTableName & " Where AssesseeNo=" & lngAssesseeNo.ToString() & " And Isnull(DeducteeName,'')='' And Isnull(PAN,'')=''"
        Else
            SQL = "Delete From " & strTableName & " Where AssesseeNo=" & lngAssesseeNo.ToString() & " And Ifnull(DeducteeName,'')='' And Ifnull(PAN,'')=''"
        End If
        RunSql(SQL)

        ' The section rewrites have no AssesseeNo filter, so they touch every assessee in the
        ' year's table. Each code update runs before its nature-of-payment update because the
        ' second one selects rows by the new code.
        SQL = "update " & strTableName & " set TDSSection='194Q' Where TDSSection='94Q'"
        RunSql(SQL)
        SQL = "update " & strTableName & " set NatureOfPayment='TDS on payment of certain sum for purchase of goods u/s-194Q' Where TDSSection='194Q'"
        RunSql(SQL)

        SQL = "update " & strTableName & " set TDSSection='194N' Where TDSSection='94N'"
        RunSql(SQL)
        SQL = "update " & strTableName & " set NatureOfPayment='Payment of certain amounts in cash i.e. TDS on cash withdrawal in excess of Rs 1 crore u/s-194N' Where TDSSection='194N'"
        RunSql(SQL)

        ' Here the stored short form is "4NF" rather than a two-digit prefix, so it maps to
        ' "194NF".
        SQL = "update " & strTableName & " set TDSSection='194NF' Where TDSSection='4NF'"
        RunSql(SQL)
        SQL = "update " & strTableName & " set NatureOfPayment='Payment of certain amounts in cash to non filers u/s-194NF' Where TDSSection='194NF'"
        RunSql(SQL)

        SQL = "update " & strTableName & " set TDSSection='194K' Where TDSSection='94K'"
        RunSql(SQL)
        SQL = "update " & strTableName & " set NatureOfPayment='Income From Mutual Fund Units u/s-194K' Where TDSSection='194K'"
        RunSql(SQL)

        ' Rows that already held the full code also get their NatureOfPayment text overwritten by
        ' the following update, not only the rows just converted.
        SQL = "update " & strTableName & " set TDSSection='194O' Where TDSSection='94O'"
        RunSql(SQL)
        SQL = "update " & strTableName & " set NatureOfPayment='TDS on E commerce transations u/s-194O' Where TDSSection='194O'"
        RunSql(SQL)


    End Sub

End Class
