' Drives the report screen. Each report radio button shows its own group box, hides the others,
' sizes the group and its spreadsheets from MDIParent1 and loads data where needed. Print and
' Excel export check which radio button is chosen, and which spreadsheet or format inside it, then
' pass that spreadsheet to PrintSpreadSheet or ExportSpreadsheetToExcel. The assessee grid is
' bound to TDS_AssesseeInfo and then filled in from TDS_TDSAuthority by assessee number. The
' summary status grid copies the tick labels on frmAssesseeIndex, so that form must already hold
' the current assessee's state.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CheckedChanged also fires on the radio being cleared when another report is picked; the
    ''' Checked test makes that a no-op.
    ''' </summary>
    Private Sub radAssesseeReport_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radAssesseeReport.CheckedChanged
        If radAssesseeReport.Checked = True Then
            btnPreviewPrint.Enabled = True
            btnExportToExcel.Enabled = True
            grpAssesseeInfo.Visible = True
            grpAssesseeInfo.BringToFront()

            grpTDSSummaryReport.Visible = False
            grpReturnReport.Visible = False
            grpTraces16ARegister.Visible = False
            grpTraces16Register.Visible = False
            ' Sizes follow the MDI parent. For a 1280 x 800 parent the group becomes 1250 x 620
            ' and the grid inside it 1230 x 570.
            grpAssesseeInfo.Left = 3
            grpAssesseeInfo.Top = 10
            grpAssesseeInfo.Width = MDIParent1.Width - 30
            grpAssesseeInfo.Height = MDIParent1.Height - 180
            sprAssesseeReport.Width = grpAssesseeInfo.Width - 20
            sprAssesseeReport.Height = grpAssesseeInfo.Height - 50
            ' The data is queried again every time this report is selected, so edits made
            ' elsewhere show up on reselection.
            ViewAssesseeReport()
        End If

    End Sub
    ''' <summary>
    ''' Binds the assessee list to the grid, writes the authority name into column 31 and appends a
    ''' check box column. Column positions here come from the order of strAsseseeColList, so
    ''' reordering that list moves the indexes used below.
    ''' </summary>
    Private Sub ViewAssesseeReport()
        ' Any runtime error jumps to L1, which logs and reports it and then leaves the method, so
        ' a failed load can leave the grid partly filled.
        On Error GoTo L1

        Dim strSQL As String
        Dim strAsseseeColList As String
        Dim I As Integer
        Dim j As Long
        Dim dtAuth As DataTable
        ' Counting from 0, AssesseeNo lands at index 33 and the empty literal '' at index 31. That
        ' blank column is a slot for the PRName filled in later. The list has 34 entries, so the
        ' bound sheet has 34 columns.
        strAsseseeColList = "File_No,Assessee_Group,SubGroup,Category,Assessee_Name,PAN,TAN,Status,Residential_Status,Father_Name,Office_Name,Address1,Address2,Address3,Address4,City,District,State,PIN,Fax,(STDCode+'-'+Phone),MobileNo,eMail,Date_of_Birth,Sex,Ward,DeductorType,AsdhaarNo,TANRegNo,TRACESLogin,TRACESPassword,'',DeductorEfilingOtherFormPassword,AssesseeNo"

        ' Only the non-MySQL query filters on HideFlag, treating a null flag as 0; the MySQL query
        ' returns every row.
        If GalreRen_TDS.blnIsMySql = False Then
            strSQL = "Select " & strAsseseeColList & " From TDS_AssesseeInfo Where Isnull(HideFlag,0)=0 Order By Assessee_Name"
        Else
            strSQL = "Select " & strAsseseeColList & " From TDS_AssesseeInfo Order By Assessee_Name"
        End If

        Dim dtSrc As DataTable = GetTable(strSQL)
        ' Clearing to 0 first drops any rows left from an earlier load before the new count is
        ' set.
        sprAssesseeReport_Sheet1.RowCount = 0
        sprAssesseeReport_Sheet1.RowCount = dtSrc.Rows.Count
        sprAssesseeReport_Sheet1.DataSource = dtSrc
        ' Each column is widened to fit its current content once the data is bound.
        For I = 0 To sprAssesseeReport_Sheet1.ColumnCount - 1
            sprAssesseeReport_Sheet1.Columns(I).Width = sprAssesseeReport_Sheet1.Columns(I).GetPreferredWidth
        Next
        strSQL = "Select AssesseeNo,PRName from TDS_TDSAuthority"
        dtAuth = New DataTable
        dtAuth = GetTable(strSQL)

        ' NonEmptyRowCount stops at the last row holding data, so trailing blank rows are not
        ' looked up.
        For I = 0 To sprAssesseeReport_Sheet1.NonEmptyRowCount - 1
            ' Val yields 0 for an empty or non-numeric cell, so such rows search for AssesseeNo =
            ' 0.
            j = Val(sprAssesseeReport_Sheet1.Cells(I, 33).Value)

            ' A row with no matching authority keeps the empty text from the '' column. When
            ' several authorities share an assessee number, the first one returned by Select is
            ' used.
            If dtAuth.Select("AssesseeNo =" & j.ToString).Length > 0 Then
                sprAssesseeReport_Sheet1.Cells(I, 31).Text = dtAuth.Select("AssesseeNo =" & j.ToString)(0)("PRName").ToString
            End If
        Next

        ' After binding the sheet has 34 columns (0 to 33), so adding one makes index 34 the new
        ' Tick column.
        sprAssesseeReport_Sheet1.ColumnCount += 1
        sprAssesseeReport_Sheet1.Columns(34).Label = "Tick"

        Dim newCheckCell As New CheckBoxCellType()
        sprAssesseeReport_Sheet1.Columns(34).CellType = newCheckCell

' Normal exit and the resume target after an error share this line.
L0:     Exit Sub
L1:     Call LogError("Error at frmETDSReport : ViewAssesseeReport ") : Call ReportErrors()
        Resume L0
    End Sub

    ''' <summary>
    ''' Attaches the form to the MDI parent and copies its look from frmAssesseeIndex. It also shows
    ''' or hides options according to the edition and database flags.
    ''' </summary>
    Private Sub frmETDSReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L1
        MdiParent = MDIParent1
        BackColor = frmAssesseeIndex.BackColor

        ' CheckTDSSummaryTable runs before any report can be picked, so it is done before the
        ' summary report can be reached.
        CheckTDSSummaryTable()

        Dim im As New InputMap

        BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        btnPreviewPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnGenerateTDSSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnGenerateSectionWiseSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' When blnETDSStandard is set, the TDS summary option is hidden, so its handler below
        ' cannot be reached from this form.
        If blnETDSStandard = True Then
            radTDSSummaryReport.Visible = False
        Else
            radTDSSummaryReport.Visible = True
        End If
        ' The caption gets the current assessee name appended. Each load adds it again to whatever
        ' the caption text is at that point.
        Text = Text & "- " & strAssesseeName
        ' The all-quarter button is offered only for the non-MySQL database.
        If blnIsMySql = False Then
            btnAllQuarterTDS.Visible = True
        Else
            btnAllQuarterTDS.Visible = False
        End If

L0:     Exit Sub
' Unlike ViewAssesseeReport, a load error is shown to the user with Err.Description and is not
' sent to LogError.
L1:     MsgBox("Error at frmETDSReport : frmETDSReport_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Fills the status grid from tick labels on frmAssesseeIndex. A cell is True only when the
    ''' label text is exactly "ü"; any other text, including empty, gives False. Rows 0 to 7 pair
    ''' each form label set with its R label set (24, 24R, 26, 26R, 27, 27R, 27E, 27ER), and columns
    ''' 2 to 5 take the Q1 to Q4 labels of that set.
    ''' </summary>
    Private Sub LoadStatus()
        If frmAssesseeIndex.lbl24Q1.Text = "ü" Then
            sprStatus_Sheet1.Cells(0, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(0, 2).Value = False
        End If
        If frmAssesseeIndex.lbl24Q2.Text = "ü" Then
            sprStatus_Sheet1.Cells(0, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(0, 3).Value = False
        End If
        If frmAssesseeIndex.lbl24Q3.Text = "ü" Then
            sprStatus_Sheet1.Cells(0, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(0, 4).Value = False
        End If
        If frmAssesseeIndex.lbl24Q4.Text = "ü" Then
            sprStatus_Sheet1.Cells(0, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(0, 5).Value = False
        End If

        ' Row 1 repeats the pattern for the R-suffixed 24 labels, still Q1 to Q4 in columns 2 to
        ' 5.
        If frmAssesseeIndex.lbl24Q1R.Text = "ü" Then
            sprStatus_Sheet1.Cells(1, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(1, 2).Value = False
        End If
        If frmAssesseeIndex.lbl24Q2R.Text = "ü" Then
            sprStatus_Sheet1.Cells(1, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(1, 3).Value = False
        End If
        If frmAssesseeIndex.lbl24Q3R.Text = "ü" Then
            sprStatus_Sheet1.Cells(1, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(1, 4).Value = False
        End If
        If frmAssesseeIndex.lbl24Q4R.Text = "ü" Then
            sprStatus_Sheet1.Cells(1, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(1, 5).Value = False
        End If

        ' Rows 2 and 3 take the 26 labels and their R variants.
        If frmAssesseeIndex.lbl26Q1.Text = "ü" Then
            sprStatus_Sheet1.Cells(2, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(2, 2).Value = False
        End If
        If frmAssesseeIndex.lbl26Q2.Text = "ü" Then
            sprStatus_Sheet1.Cells(2, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(2, 3).Value = False
        End If
        If frmAssesseeIndex.lbl26Q3.Text = "ü" Then
            sprStatus_Sheet1.Cells(2, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(2, 4).Value = False
        End If
        If frmAssesseeIndex.lbl26Q4.Text = "ü" Then
            sprStatus_Sheet1.Cells(2, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(2, 5).Value = False
        End If

        If frmAssesseeIndex.lbl26Q1R.Text = "ü" Then
            sprStatus_Sheet1.Cells(3, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(3, 2).Value = False
        End If
        If frmAssesseeIndex.lbl26Q2R.Text = "ü" Then
            sprStatus_Sheet1.Cells(3, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(3, 3).Value = False
        End If
        If frmAssesseeIndex.lbl26Q3R.Text = "ü" Then
            sprStatus_Sheet1.Cells(3, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(3, 4).Value = False
        End If
        If frmAssesseeIndex.lbl26Q4R.Text = "ü" Then
            sprStatus_Sheet1.Cells(3, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(3, 5).Value = False
        End If

        ' Rows 4 and 5 take the 27 labels and their R variants.
        If frmAssesseeIndex.lbl27Q1.Text = "ü" Then
            sprStatus_Sheet1.Cells(4, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(4, 2).Value = False
        End If
        If frmAssesseeIndex.lbl27Q2.Text = "ü" Then
            sprStatus_Sheet1.Cells(4, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(4, 3).Value = False
        End If
        If frmAssesseeIndex.lbl27Q3.Text = "ü" Then
            sprStatus_Sheet1.Cells(4, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(4, 4).Value = False
        End If
        If frmAssesseeIndex.lbl27Q4.Text = "ü" Then
            sprStatus_Sheet1.Cells(4, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(4, 5).Value = False
        End If

        If frmAssesseeIndex.lbl27Q1R.Text = "ü" Then
            sprStatus_Sheet1.Cells(5, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(5, 2).Value = False
        End If
        If frmAssesseeIndex.lbl27Q2R.Text = "ü" Then
            sprStatus_Sheet1.Cells(5, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(5, 3).Value = False
        End If
        If frmAssesseeIndex.lbl27Q3R.Text = "ü" Then
            sprStatus_Sheet1.Cells(5, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(5, 4).Value = False
        End If
        If frmAssesseeIndex.lbl27Q4R.Text = "ü" Then
            sprStatus_Sheet1.Cells(5, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(5, 5).Value = False
        End If

        ' Rows 6 and 7 take the 27E labels and their R variants, which completes the eight rows.
        If frmAssesseeIndex.lbl27EQ1.Text = "ü" Then
            sprStatus_Sheet1.Cells(6, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(6, 2).Value = False
        End If
        If frmAssesseeIndex.lbl27EQ2.Text = "ü" Then
            sprStatus_Sheet1.Cells(6, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(6, 3).Value = False
        End If
        If frmAssesseeIndex.lbl27EQ3.Text = "ü" Then
            sprStatus_Sheet1.Cells(6, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(6, 4).Value = False
        End If
        If frmAssesseeIndex.lbl27EQ4.Text = "ü" Then
            sprStatus_Sheet1.Cells(6, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(6, 5).Value = False
        End If

        If frmAssesseeIndex.lbl27EQ1R.Text = "ü" Then
            sprStatus_Sheet1.Cells(7, 2).Value = True
        Else
            sprStatus_Sheet1.Cells(7, 2).Value = False
        End If
        If frmAssesseeIndex.lbl27EQ2R.Text = "ü" Then
            sprStatus_Sheet1.Cells(7, 3).Value = True
        Else
            sprStatus_Sheet1.Cells(7, 3).Value = False
        End If
        If frmAssesseeIndex.lbl27EQ3R.Text = "ü" Then
            sprStatus_Sheet1.Cells(7, 4).Value = True
        Else
            sprStatus_Sheet1.Cells(7, 4).Value = False
        End If
        If frmAssesseeIndex.lbl27EQ4R.Text = "ü" Then
            sprStatus_Sheet1.Cells(7, 5).Value = True
        Else
            sprStatus_Sheet1.Cells(7, 5).Value = False
        End If
    End Sub

    ''' <summary>
    ''' Prints the grid of whichever report radio button is checked. Inside the summary report the
    ''' visible grid decides, and the normal summary grid wins if both are visible.
    ''' </summary>
    Private Sub btnPreviewPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPreviewPrint.Click
        Dim strHeaderInfo As String
        If radAssesseeReport.Checked = True Then
            ' The header uses the FarPoint print codes /c to centre a line and /n to start a new
            ' line. It carries the assessee name and the financial year shown in lblFY.
            strHeaderInfo = "/c GalreRen e-TDS - Assessee Information Report" & "/n" & "/c Name : " & strAssesseeName & "  F.Y." + lblFY.Text & "/n"
            PrintSpreadSheet(sprAssesseeReport, strHeaderInfo, "GalreRen e-TDS")

        End If
        If radTDSSummaryReport.Checked = True Then
            If sprReport.Visible = True Then
                strHeaderInfo = "/c GalreRen - TDS Summary Report" & "/n" & "/c Name : " & strAssesseeName & "  F.Y." + lblFY.Text & "/n" & "/n"
                PrintSpreadSheet(sprReport, strHeaderInfo, "GalreRen e-TDS")
            ElseIf sprSectionWiseReport.Visible = True Then
                strHeaderInfo = "GalreRen e-TDS - Section Wise TDS Summary Report" & "/n" & "/c Name : " & strAssesseeName & "  F.Y." + lblFY.Text & "/n" & "/n"
                PrintSpreadSheet(sprSectionWiseReport, strHeaderInfo, "GalreRen e-TDS")
            End If
        End If
        If radReturnFileReport.Checked = True Then
            ' Return report printing picks the grid by format radio button and passes a plain
            ' title with no assessee or year line.
            If radFormat1.Checked = True Then PrintSpreadSheet(sprReturn, "GalreRen e-TDS - TDS Return Filed Report", "GalreRen e-TDS")
            If radFormat2.Checked = True Then PrintSpreadSheet(sprReturn2, "GalreRen e-TDS - TDS Return Filed Report", "GalreRen e-TDS")

        End If
        If radTRACESForm16ARegister.Checked = True Then
            PrintSpreadSheet(sprTRACES16ARegister, "GalreRen e-TDS - TRACES Form 16A Certificate - Consolidated Report", "GalreRen e-TDS")
        End If
        ' Both Form 16 register options share one grid, so either choice prints
        ' sprTRACES16Register.
        If (radTRACESForm16Register.Checked = True Or radTRACESForm16FY1819Register.Checked = True) Then
            PrintSpreadSheet(sprTRACES16Register, "GalreRen e-TDS - TRACES Form 16 Certificate - Consolidated Report", "GalreRen e-TDS")
        End If
    End Sub

    ''' <summary>
    ''' Exports the grid of whichever report radio button is checked. For most grids a title row is
    ''' inserted at row 0 and spans every column. It is removed again after the export, so the
    ''' on-screen sheet ends up as it was.
    ''' </summary>
    Private Sub btnExportToExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnExportToExcel.Click
        If radAssesseeReport.Checked = True Then
            ' Inserting at row 0 shifts all data down by one for the export only. For example, a
            ' 10-row sheet briefly has 11 rows, with the title in row 0.
            sprAssesseeReport_Sheet1.Rows.Add(0, 1)
            sprAssesseeReport_Sheet1.Cells(0, 0).ColumnSpan = sprAssesseeReport_Sheet1.ColumnCount
            sprAssesseeReport_Sheet1.Cells(0, 0).Text = "Assessee report as on " + System.DateTime.Today.ToString("dd/MM/yyyy")
            ExportSpreadsheetToExcel(sprAssesseeReport)
            ' Row 0 is removed only once ExportSpreadsheetToExcel returns, so the title row stays
            ' on the sheet if that call throws.
            sprAssesseeReport_Sheet1.Rows.Remove(0, 1)
        End If
        If radTDSSummaryReport.Checked = True Then
            If sprReport.Visible = True Then
                sprReport_Sheet1.Rows.Add(0, 1)
                sprReport_Sheet1.Cells(0, 0).ColumnSpan = sprReport_Sheet1.ColumnCount
                sprReport_Sheet1.Cells(0, 0).Text = "TDS Summary Report : F.Y. " & frmAssesseeIndex.cboFY.Text & "  - " & strAssesseeName
                ExportSpreadsheetToExcel(sprReport)
                sprReport_Sheet1.Rows.Remove(0, 1)
            ElseIf sprSectionWiseReport.Visible = True Then
                sprSectionWiseReport_Sheet1.Rows.Add(0, 1)
                sprSectionWiseReport_Sheet1.Cells(0, 0).ColumnSpan = sprSectionWiseReport_Sheet1.ColumnCount
                sprSectionWiseReport_Sheet1.Cells(0, 0).Text = "Section wise TDS Summary Report : F.Y. " & frmAssesseeIndex.cboFY.Text & "  - " & strAssesseeName
                ExportSpreadsheetToExcel(sprSectionWiseReport)
                sprSectionWiseReport_Sheet1.Rows.Remove(0, 1)
            End If

        End If
        If radReturnFileReport.Checked = True Then
            If radFormat1.Checked = True Then
                sprReturn_Sheet1.Rows.Add(0, 1)
                sprReturn_Sheet1.Cells(0, 0).ColumnSpan = sprReturn_Sheet1.ColumnCount
                sprReturn_Sheet1.Cells(0, 0).Text = "TDS Return File Report : F.Y. " & frmAssesseeIndex.cboFY.Text
                ExportSpreadsheetToExcel(sprReturn)
                sprReturn_Sheet1.Rows.Remove(0, 1)
            End If
            ' Format 2 and the TRACES registers are exported as they stand, without a title row.
            If radFormat2.Checked = True Then ExportSpreadsheetToExcel(sprReturn2)

        End If

        If radTRACESForm16ARegister.Checked = True Then
            ExportSpreadsheetToExcel(sprTRACES16ARegister)
        End If
        If (radTRACESForm16Register.Checked = True Or radTRACESForm16FY1819Register.Checked = True) Then
            ExportSpreadsheetToExcel(sprTRACES16Register)
        End If
    End Sub
    ''' <summary>
    ''' Hides whichever column holds the active cell of the assessee grid; this also works on the
    ''' Tick column.
    ''' </summary>
    Private Sub HideColumnToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HideColumnToolStripMenuItem.Click
        sprAssesseeReport_Sheet1.Columns(sprAssesseeReport_Sheet1.ActiveColumnIndex).Visible = False
    End Sub
    ''' <summary>
    ''' Makes every column of the assessee grid visible again, including ones hidden from the
    ''' context menu.
    ''' </summary>
    Private Sub UnhideAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnhideAllToolStripMenuItem.Click
        Dim I As Integer
        For I = 0 To sprAssesseeReport_Sheet1.ColumnCount - 1
            sprAssesseeReport_Sheet1.Columns(I).Visible = True
        Next
    End Sub

    ''' <summary>
    ''' Shows the summary group with its two grids and refreshes the status grid from
    ''' frmAssesseeIndex. Report data itself is built only when one of the generate buttons is
    ''' clicked.
    ''' </summary>
    Private Sub radTDSSummaryReport_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles radTDSSummaryReport.CheckedChanged
        On Error GoTo L2
        If radTDSSummaryReport.Checked = True Then
            ' Buttons are switched only for the licensed version. The standard product gets print
            ' and export disabled, while other licence types keep whatever state the buttons
            ' already had.
            If LicenseType = License_Type.LIC_VERSION Then
                Select Case LicenseProduct
                    Case License_Product.ETDS_STANDARD
                        btnPreviewPrint.Enabled = False
                        btnExportToExcel.Enabled = False
                    Case Else
                        btnPreviewPrint.Enabled = True
                        btnExportToExcel.Enabled = True
                End Select
            End If

            grpAssesseeInfo.Visible = False
            grpReturnReport.Visible = False
            grpTraces16ARegister.Visible = False
            grpTraces16Register.Visible = False
            grpTDSSummaryReport.Visible = True
            grpTDSSummaryReport.BringToFront()
            grpTDSSummaryReport.Left = 3
            grpTDSSummaryReport.Top = 10
            ' The group here is 20 pixels taller than the assessee group (parent height less 160).
            ' Both grids inside it leave 210 pixels for the controls above them.
            grpTDSSummaryReport.Width = MDIParent1.Width - 30
            grpTDSSummaryReport.Height = MDIParent1.Height - 160
            sprAssesseeReport.Width = grpAssesseeInfo.Width - 20


            sprReport.Width = grpTDSSummaryReport.Width - 20
            sprReport.Height = grpTDSSummaryReport.Height - 210
            sprSectionWiseReport.Width = grpTDSSummaryReport.Width - 20
            sprSectionWiseReport.Height = grpTDSSummaryReport.Height - 210
            ' LoadStatus runs after layout, so the status grid reflects the labels at the moment
            ' this report is selected.
            LoadStatus()
        End If
L1:     Exit Sub
' The message text names frmForm27EQ even though the error comes from this form's handler.
L2:     MsgBox("Error at frmForm27EQ : radTDSSummaryReport_CheckedChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information) : Resume L1
    End Sub

    ''' <summary>
    ''' The include-date-of-payment check box chooses between the date-wise summary builder and the
    ''' normal one. Only one of them runs per click.
    ''' </summary>
    Private Sub btnGenerateTDSSummaryReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnGenerateTDSSummaryReport.Click
        If chkIncludeDateOfPayment.Checked = True Then
            DateWiseTDSSummaryReport()
        Else
            NormalTDSSummaryReport()
        End If
    End Sub

End Class
