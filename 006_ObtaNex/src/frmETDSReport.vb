' Runs a report screen that opens as a child of MDIParent1. Checking the assessee or TDS summary
' radio button shows that report's group box, hides the other report groups, sizes the group from
' the parent window and fills its spreadsheet. The assessee report binds TDS_AssesseeInfo to a
' FarPoint sheet, fills a blank column from TDS_TDSAuthority and then appends a tick column. The
' summary view copies status marks from labels on frmAssesseeIndex into a status grid. The print
' and export buttons act on the checked option, and for the summary on whichever of its two
' spreadsheets is visible. Connection type, license, assessee name and financial year are read
' from state held outside this form.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Work is done only when the button becomes checked, because CheckedChanged also fires on
    ''' uncheck. Every other report group is hidden so that one group shows, and print and export
    ''' are enabled here without the license check the summary report applies.
    ''' </summary>
    Private Sub radAssesseeReport_CheckedChanged(sender As Object, e As EventArgs) Handles radAssesseeReport.CheckedChanged
        If radAssesseeReport.Checked = True Then
            btnPreviewPrint.Enabled = True
            btnExportToExcel.Enabled = True

            grpAssesseeInfo.Visible = True
            grpAssesseeInfo.BringToFront()
            grpTDSSummaryReport.Visible = False
            grpReturnReport.Visible = False
            grpTraces16ARegister.Visible = False
            grpTraces16Register.Visible = False

            ' The size follows the MDI parent. For a 1000 by 700 parent the group becomes 970 by
            ' 520 and the spreadsheet inside it 950 by 470.
            grpAssesseeInfo.Left = 3
            grpAssesseeInfo.Top = 10
            grpAssesseeInfo.Width = MDIParent1.Width - 30
            grpAssesseeInfo.Height = MDIParent1.Height - 180
            sprAssesseeReport.Width = grpAssesseeInfo.Width - 20
            sprAssesseeReport.Height = grpAssesseeInfo.Height - 50

            ' The sheet is reloaded from the database each time this option is checked, so its
            ' rows, including any ticks, are rebuilt from scratch.
            ViewAssesseeReport()
        End If
    End Sub

    ''' <summary>
    ''' Loads the assessees into sprAssesseeReport in three passes: bind the query result, write the
    ''' authority name into column 31, then add a check-box column. Fixed column indexes come from
    ''' the order of the select list. File_No is 0, the empty literal '' is 31 and AssesseeNo is 33,
    ''' so changing strAssesseeInfo shifts every index used below.
    ''' </summary>
    Private Sub ViewAssesseeReport()
        On Error GoTo ErrHandler1
        Dim strSql, strAssesseeInfo, strPR As String
        Dim rsAssesseeInfo As DataTable
        Dim i, intNo As Integer
        Dim lngAssesseeNo As Long
        ' The '' literal reserves an empty column 31 for the PRName lookup that runs later. The
        ' expression (STDCode+'-'+Phone) joins the two phone fields into one column inside the
        ' query.
        strAssesseeInfo = "File_No,Assessee_Group,SubGroup,Category,Assessee_Name,PAN,TAN,Status,Residential_Status,Father_Name,Office_Name,Address1,Address2,Address3,Address4,City,District,State,PIN,Fax,(STDCode+'-'+Phone),MobileNo,eMail,Date_of_Birth,Sex,Ward,DeductorType,AsdhaarNo,TANRegNo,TRACESLogin,TRACESPassword,'',DeductorEfilingOtherFormPassword,AssesseeNo"
        ' Only the non-MySQL query filters on HideFlag, and Isnull counts a missing flag as 0, so
        ' those rows are shown. The MySQL query returns every row, including hidden ones.
        If blnIsMySql = False Then
            strSql = "Select " & strAssesseeInfo & " From TDS_AssesseeInfo Where Isnull(HideFlag,0)=0 Order By Assessee_Name"
        Else
            strSql = "Select " & strAssesseeInfo & " From TDS_AssesseeInfo Order By Assessee_Name"
        End If
        rsAssesseeInfo = GetTable(strSql)
        ' Setting RowCount to 0 first clears the rows from an earlier load before the sheet is
        ' sized to the new result. With no assessees the sheet ends with zero rows.
        sprAssesseeReport_Sheet1.RowCount = 0
        sprAssesseeReport_Sheet1.RowCount = rsAssesseeInfo.Rows.Count
        sprAssesseeReport_Sheet1.DataSource = rsAssesseeInfo
        ' After binding, each column is widened to fit its content, so the widths depend on the
        ' data just loaded.
        For i = 0 To sprAssesseeReport_Sheet1.ColumnCount - 1
            sprAssesseeReport_Sheet1.Columns(i).Width = sprAssesseeReport_Sheet1.Columns(i).GetPreferredWidth
        Next
        ' The variable is reused for the authority table. The assessee table is no longer needed
        ' because its data now lives in the sheet.
        strSql = "Select AssesseeNo,PRName from TDS_TDSAuthority"
        rsAssesseeInfo = New DataTable
        rsAssesseeInfo = GetTable(strSql)
        ' NonEmptyRowCount limits the loop to rows that hold data. For a row whose column 33 holds
        ' 12, the filter "AssesseeNo =12" runs; if it matches, the first match's PRName goes into
        ' column 31, and otherwise column 31 stays empty. Val turns a blank cell into 0.
        For i = 0 To sprAssesseeReport_Sheet1.NonEmptyRowCount - 1
            lngAssesseeNo = CLng(Val(sprAssesseeReport_Sheet1.Cells(i, 33).Value))
            If rsAssesseeInfo.Select("AssesseeNo =" & lngAssesseeNo.ToString).Length > 0 Then
                sprAssesseeReport_Sheet1.Cells(i, 31).Text = rsAssesseeInfo.Select("AssesseeNo =" & lngAssesseeNo.ToString)(0)("PRName").ToString
            End If
        Next
        ' The bound columns occupy 0 to 33, so adding one column makes index 34 the new Tick
        ' column with check-box cells.
        sprAssesseeReport_Sheet1.ColumnCount = sprAssesseeReport_Sheet1.ColumnCount + 1
        sprAssesseeReport_Sheet1.Columns(34).Label = "Tick"
        Dim acb As New CheckBoxCellType
        sprAssesseeReport_Sheet1.Columns(34).CellType = acb
' Normal completion falls into this label and exits. After an error, ErrHandler1 logs and reports
' it, then Resume jumps here, so the remaining steps are skipped, including adding the tick
' column.
ErrHandler:
        Exit Sub
ErrHandler1:
        Dim strArrError As String = "Error at frmETDSReport : ViewAssesseeReport "
        ClsError.LogError(strArrError)
        ClsError.ReportErrors()
        Resume ErrHandler
    End Sub

    ''' <summary>
    ''' Makes the form an MDI child and copies the look of frmAssesseeIndex. Its back colour and the
    ''' background image of its btnImage button are applied to this form, to both panels and to the
    ''' four action buttons.
    ''' </summary>
    Private Sub frmETDSReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler1
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        ' CheckTDSSummaryTable runs on every load, before any report is shown.
        CheckTDSSummaryTable()
        Dim m As InputMap
        m = New InputMap
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        btnPreviewPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnGenerateTDSSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnGenerateSectionWiseSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' The financial year label is copied once at load. The export titles, however, read cboFY
        ' directly, so the two can differ if the year changes later.
        lblFY.Text = frmAssesseeIndex.cboFY.Text

        ' When blnETDSStandard is set, the TDS summary option is hidden and that report cannot be
        ' chosen on this form.
        If blnETDSStandard = True Then
            radTDSSummaryReport.Visible = False
        Else
            radTDSSummaryReport.Visible = True
        End If

        ' The assessee name is appended to the form title on each load.
        Me.Text = Me.Text & "- " & strAssesseeName

ErrHandler:
        Exit Sub
ErrHandler1:
        ' A load error only shows a message. Resume then exits, so the steps after the failing
        ' line do not run.
        MsgBox("Error at frmETDSReport : frmETDSReport_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrHandler
    End Sub

    ''' <summary>
    ''' Fills an 8 by 4 block of the status grid from labels on frmAssesseeIndex. Rows 0 to 7 follow
    ''' the 24Q, 24Q R, 26Q, 26Q R, 27Q, 27Q R, 27EQ and 27EQ R label groups, and columns 2 to 5
    ''' follow Q1 to Q4. A cell is True only when its label text is exactly "ü"; any other text,
    ''' including empty, gives False. For example, lbl26Q3 sets cell (2, 4).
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

        ' Row 1 reads the labels ending in R for the same four quarters that row 0 reads.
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

        ' The 27EQ labels fill rows 6 and 7, the last rows of the block. Another label group would
        ' need two more rows written the same way.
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
    ''' Prints the sheet for the checked report option, with a fixed title passed as the last
    ''' argument. Each option is tested on its own If, so more than one checked option would print
    ''' more than one sheet. The header strings embed /c and /n sequences that PrintSpreadSheet
    ''' receives as they are.
    ''' </summary>
    Private Sub btnPreviewPrint_Click(sender As Object, e As EventArgs) Handles btnPreviewPrint.Click
        Dim strAssessee As String

        If radAssesseeReport.Checked = True Then
            strAssessee = "/c GalreRen e-TDS - Assessee Information Report" & "/n" & _
                          "/c Name : " & strAssesseeName & "  " & "F.Y." & lblFY.Text & "/n"
            Call PrintSpreadSheet(sprAssesseeReport, strAssessee, "GalreRen e-TDS")

        End If
        If radTDSSummaryReport.Checked = True Then
            ' Only the visible one of the two summary spreadsheets is printed. If neither is
            ' visible, nothing prints.
            If sprReport.Visible = True Then
                strAssessee = "/c GalreRen - TDS Summary Report" & "/n" & _
                              "/c Name : " & strAssesseeName & "  " & "F.Y." & lblFY.Text & "/n/n"
                Call PrintSpreadSheet(sprReport, strAssessee, "GalreRen e-TDS")
            ElseIf sprSectionWiseReport.Visible = True Then
                strAssessee = "GalreRen e-TDS - Section Wise TDS Summary Report" & "/n" & _
                              "/c Name : " & strAssesseeName & "  " & "F.Y." & lblFY.Text & "/n/n"
                Call PrintSpreadSheet(sprSectionWiseReport, strAssessee, "GalreRen e-TDS")
            End If
        End If
        If radReturnFileReport.Checked = True Then
            'Return File Report
            If radFormat1.Checked = True Then  'Format-1
                ' The return and TRACES reports pass a plain heading without the name and year
                ' line.
                Call PrintSpreadSheet(sprReturn, "GalreRen e-TDS - TDS Return Filed Report", "GalreRen e-TDS")
            End If
            If radFormat2.Checked = True Then
                Call PrintSpreadSheet(sprReturn2, "GalreRen e-TDS - TDS Return Filed Report", "GalreRen e-TDS")
            End If
        End If

        If radTRACESForm16ARegister.Checked = True Then
            Call PrintSpreadSheet(sprTRACES16ARegister, "GalreRen e-TDS - TRACES Form 16A Certificate - Consolidated Report", "GalreRen e-TDS")
        End If

        ' Both Form 16 options print the same sprTRACES16Register sheet.
        If radTRACESForm16Register.Checked = True Or radTRACESForm16FY1819Register.Checked = True Then
            Call PrintSpreadSheet(sprTRACES16Register, "GalreRen e-TDS - TRACES Form 16 Certificate - Consolidated Report", "GalreRen e-TDS")
        End If

    End Sub

    ''' <summary>
    ''' For the assessee, summary and Format-1 return reports, a title row is inserted at row 0
    ''' spanning every column. The sheet is then exported and the row removed, which leaves the
    ''' on-screen sheet as it was. Format-2 and the TRACES registers are exported without a title
    ''' row.
    ''' </summary>
    Private Sub btnExportToExcel_Click(sender As Object, e As EventArgs) Handles btnExportToExcel.Click
        If radAssesseeReport.Checked = True Then
            sprAssesseeReport_Sheet1.Rows.Add(0, 1)
            sprAssesseeReport_Sheet1.Cells(0, 0).ColumnSpan = sprAssesseeReport_Sheet1.ColumnCount
            ' The title carries today's date in day, month, year order.
            sprAssesseeReport_Sheet1.Cells(0, 0).Text = "Assessee report as on " & Date.Today.ToString("dd/MM/yyyy")
            Call ExportSpreadsheetToExcel(sprAssesseeReport)
            sprAssesseeReport_Sheet1.Rows.Remove(0, 1)
        End If
        If radTDSSummaryReport.Checked = True Then
            If sprReport.Visible = True Then
                sprReport_Sheet1.Rows.Add(0, 1)
                sprReport_Sheet1.Cells(0, 0).ColumnSpan = sprReport_Sheet1.ColumnCount
                ' The summary titles take the year from cboFY on the index form rather than from
                ' lblFY.
                sprReport_Sheet1.Cells(0, 0).Text = "TDS Summary Report : F.Y. " & frmAssesseeIndex.cboFY.Text & "  - " & strAssesseeName
                Call ExportSpreadsheetToExcel(sprReport)
                sprReport_Sheet1.Rows.Remove(0, 1)
            ElseIf sprSectionWiseReport.Visible = True Then
                sprSectionWiseReport_Sheet1.Rows.Add(0, 1)
                sprSectionWiseReport_Sheet1.Cells(0, 0).ColumnSpan = sprSectionWiseReport_Sheet1.ColumnCount
                sprSectionWiseReport_Sheet1.Cells(0, 0).Text = "Section wise TDS Summary Report : F.Y. " & frmAssesseeIndex.cboFY.Text & "  - " & strAssesseeName
                Call ExportSpreadsheetToExcel(sprSectionWiseReport)
                sprSectionWiseReport_Sheet1.Rows.Remove(0, 1)
            End If
        End If
        If radReturnFileReport.Checked = True Then
            'Return File Report
            If radFormat1.Checked = True Then
                sprReturn_Sheet1.Rows.Add(0, 1)
                sprReturn_Sheet1.Cells(0, 0).ColumnSpan = sprReturn_Sheet1.ColumnCount
                sprReturn_Sheet1.Cells(0, 0).Text = "TDS Return File Report : F.Y. " & frmAssesseeIndex.cboFY.Text
                Call ExportSpreadsheetToExcel(sprReturn)
                sprReturn_Sheet1.Rows.Remove(0, 1)
            End If
            If radFormat2.Checked = True Then
                Call ExportSpreadsheetToExcel(sprReturn2)
            End If
        End If

        If radTRACESForm16ARegister.Checked = True Then
            Call ExportSpreadsheetToExcel(sprTRACES16ARegister)
        End If

        If radTRACESForm16Register.Checked = True Or radTRACESForm16FY1819Register.Checked = True Then
            Call ExportSpreadsheetToExcel(sprTRACES16Register)
        End If
    End Sub

    ''' <summary>
    ''' Hides only the active column of the assessee sheet from view; its data stays in the sheet.
    ''' </summary>
    Private Sub HideColumnToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideColumnToolStripMenuItem.Click
        sprAssesseeReport_Sheet1.Columns(sprAssesseeReport_Sheet1.ActiveColumnIndex).Visible = False
    End Sub

    ''' <summary>
    ''' Makes every column of the assessee sheet visible again, including the Tick column.
    ''' </summary>
    Private Sub UnhideAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnhideAllToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To sprAssesseeReport_Sheet1.ColumnCount - 1
            sprAssesseeReport_Sheet1.Columns(i).Visible = True
        Next
    End Sub

    ''' <summary>
    ''' Shows the summary group and refreshes the status grid. Print and export are disabled for a
    ''' licensed ETDS_STANDARD product and enabled for other licensed products. For any other
    ''' license type the buttons keep their previous state.
    ''' </summary>
    Private Sub radTDSSummaryReport_CheckedChanged(sender As Object, e As EventArgs) Handles radTDSSummaryReport.CheckedChanged
        On Error GoTo ErrHandler1
        If radTDSSummaryReport.Checked = True Then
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
            ' For a 1000 by 700 parent the group becomes 970 by 540, and each summary spreadsheet
            ' becomes 950 by 330.
            grpTDSSummaryReport.Width = MDIParent1.Width - 30
            grpTDSSummaryReport.Height = MDIParent1.Height - 160
            ' sprAssesseeReport is resized from grpAssesseeInfo's current width even though that
            ' group is hidden at this point.
            sprAssesseeReport.Width = grpAssesseeInfo.Width - 20
            sprReport.Width = grpTDSSummaryReport.Width - 20
            sprReport.Height = grpTDSSummaryReport.Height - 210
            sprSectionWiseReport.Width = grpTDSSummaryReport.Width - 20
            sprSectionWiseReport.Height = grpTDSSummaryReport.Height - 210
            ' The status grid is reread each time this option is checked, so it matches the index
            ' form labels at that moment.
            Call LoadStatus()
        End If
ErrHandler:
        Exit Sub
ErrHandler1:
        MsgBox("Error at frmForm27EQ : radTDSSummaryReport_CheckedChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrHandler
    End Sub

    ''' <summary>
    ''' The include-date-of-payment check box chooses between the date-wise and the normal summary.
    ''' Either one is built only when this button is pressed, not when the option is checked.
    ''' </summary>
    Private Sub btnGenerateTDSSummaryReport_Click(sender As Object, e As EventArgs) Handles btnGenerateTDSSummaryReport.Click
        If chkIncludeDateOfPayment.Checked = True Then
            Call DateWiseTDSSummaryReport()
        Else
            Call NormalTDSSummaryReport()
        End If
    End Sub

End Class
