' Builds three reports for the current deductor and tax year in one FarPoint Spread sheet. They
' read the per-year transaction tables and the TDS_ComputationChallan table, on SQL Server or
' MySQL as blnIsMySql decides. cboReportType starts each one: index 0 lists challans grouped by
' section with a Total row per section; index 1 writes each challan with its transactions and sets
' the transaction totals against the deposited amounts; index 2 fills the name picker, and a pick
' there draws payments grouped by deductee and section. Every report first joins the distinct
' challan IDs tagged on Original-return transactions, filtered by cboReportOption and cboQuarter,
' into a comma-separated IN list, and shows no data rows when that list is empty. Load must set
' strTaxYear before any report runs, because every transaction table name ends in it, and Preview
' and Export take the sheet as the last report left it.
Imports FarPoint.Win.Spread
''' <summary>
''' Report form for one deductor and tax year. Each report rebuilds the same sheet,
''' sprReport_Sheet1, from scratch.
''' </summary>
Public Class frmETDCorporateReport

    ''' <summary>
    ''' InitializeComponent creates the controls that every report method writes into, sprReport and
    ''' its sheet among them, so it has to run before anything else in the form touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1
    End Sub

    ''' <summary>
    ''' Index 2 only lists deductees. The detail appears once a name is picked. Index -1 does
    ''' nothing.
    ''' </summary>
    Private Sub cboReportType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboReportType.SelectedIndexChanged
        ' Each report called below has its own handler that logs its errors and returns. This
        ' message box therefore appears only for errors those methods do not trap themselves, such
        ' as one raised while changing the picker's visibility.
        On Error GoTo ER
        ' WinForms raises SelectedIndexChanged only when the index actually changes. Picking the
        ' report that is already selected does not rebuild the sheet, so after changing the option
        ' or quarter the user must pick another report and then come back.
        Select Case cboReportType.SelectedIndex
            ' The summary and challan detail reports cover every deductee at once, so the name
            ' picker and its label are hidden for both.
            Case 0
                cboDeducteeName.Visible = False
                lblDeducteeName.Visible = False
                ' The summary takes its amounts only from the challan table. The transaction table
                ' only decides which challans are tagged and so appear.
                Call ShowChallanSummaryReport()
            Case 1
                cboDeducteeName.Visible = False
                lblDeducteeName.Visible = False
                ' The detail report reads both tables. Challans supply the block headers and the
                ' deposited amounts, and transactions supply the rows between them.
                Call ShowChallanDetailsReport2()
            ' Only the picker is refilled here and the sheet is not touched. Clearing the items
            ' leaves SelectedIndex at -1, so the previous report stays on screen until a name or
            ' All is picked, which runs ShowDeducteeWiseDetail.
            Case 2
                cboDeducteeName.Visible = True
                lblDeducteeName.Visible = True
                Call ShowDeducteeList()
        End Select
EX:
        Exit Sub
ER:
        MsgBox("Error at frmETDSCorporateReport : cboReportType_SelectedIndexChanged " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' Resume EX ends error handling and leaves through Exit Sub, so the form stays open and
        ' usable after the message is closed.
        Resume EX
    End Sub

    ''' <summary>
    ''' For each challan tagged in the chosen return, this writes a section header, a challan line
    ''' and the transaction rows. It then writes the transaction totals beside the amounts the
    ''' challan says were deposited.
    ''' </summary>
    Private Sub ShowChallanDetailsReport2()
        On Error GoTo ER
        ' strChallanID starts as Nothing, which VB compares equal to "". So a missing table or no
        ' tagged challans ends the report at the check below.
        Dim strChallanID, strDeductee As String
        ' Doubles start at 0 in VB, and each new block sets them back to 0. Every block's
        ' transaction total row therefore covers only the rows written since its own header.
        Dim dblTotalTDS, dblTotalSurcharge, dblTotalEducess, dblTotalInterest, dblTotalOther, dblTotalFees, dblTotalTDSAS, dblTotalAMTAFTER As Double
        Dim dstDeductee As New DataSet
        ' Created at declaration so that the Dispose after the If has an object to act on, even
        ' when the transaction table does not exist and no query ran.
        Dim dtbChallan As New DataTable
        ' Dropping to zero rows first discards the previous report's text, spans and styles. The
        ' sheet then starts at 100 rows and grows as needed.
        sprReport_Sheet1.RowCount = 0
        sprReport_Sheet1.RowCount = 100
        ' Columns 0 to 4 describe a payment (name, PAN, date, amount, rate), and columns 5 to 12
        ' hold tax amounts. The two total rows rely on this split when they span their label over
        ' the first five columns and put sums from column 5 on.
        sprReport_Sheet1.ColumnCount = 13
        Dim drw As DataRow
        Dim drwDetail As DataRow
        ' strSQL is rebuilt for each query in turn: the tagged ID list, then the challan list,
        ' then one detail query per challan inside the loop.
        Dim strSQL As String = ""
        Dim strTableName As String = ""
        Dim strChallanTableName As String
        ' Index 2 (TCS) reads the same table as index 0. Only the captions and the last column's
        ' formula change, and those test the text "TCS".
        Select Case cboReportOption.SelectedIndex
            Case 0
                strTableName = "TDSForm138_SalaryTDSTransaction_" & strTaxYear
            Case 1
                strTableName = "TDSForm140_NonSalaryTDSTransaction_" & strTaxYear
            Case 2
                strTableName = "TDSForm138_SalaryTDSTransaction_" & strTaxYear
            Case 3
                strTableName = "TDSForm144_NonResidentTDSTransaction_" & strTaxYear
        End Select
        ' Only transactions from the Original return that are tagged to a challan (ID above 0)
        ' take part.
        If CheckTableExist(strTableName) = True Then
            ' blnIsMySql picks the SQL dialect. SQL Server quotes the table in brackets and uses
            ' isnull, while MySQL uses backticks and ifnull. Both branches must keep the same
            ' filters, or the two databases would produce different challan lists for the same
            ' data.
            If blnIsMySql = False Then
                strSQL = "Select Distinct TagedChallanID as ChallanID " & _
                                " From [" & strTableName & "] " & _
                                " Where AssesseeNo=" + lblAssesseeNo.Text + _
                                " And  ReturnType ='Original' And isnull(TagedChallanID,0) > 0 "
            Else
                strSQL = "Select Distinct TagedChallanID as ChallanID " & _
                                " From `" & strTableName & "` " & _
                                " Where AssesseeNo=" + lblAssesseeNo.Text + _
                                " And  ReturnType ='Original' And ifnull(TagedChallanID,0) > 0 "
            End If
            ' Quarter index 0 is "All". Only Q1 to Q4 add a filter, using the item text.
            If cboQuarter.SelectedIndex > 0 Then
                strSQL = strSQL + " And Quarter ='" + cboQuarter.Text + "'"
            End If
            ' The ordering only makes the ID list predictable. An IN clause ignores order, and the
            ' challan query below sets the display order by section and deposit date.
            strSQL = strSQL + " Order by TagedChallanID"

            ' The IDs are placed in the IN list without quotes, so TagedChallanID values must be
            ' numbers. The filter above already drops NULL and non-positive IDs, so none of those
            ' reach the list.
            dtbChallan = Connect.GetTable(strSQL)
            strChallanID = ""
            ' Builds a comma-separated ID list for the IN clause, e.g. IDs 4, 7 and 9 give "4, 7,
            ' 9".
            For intRow As Integer = 0 To dtbChallan.Rows.Count - 1
                drw = dtbChallan.Rows(intRow)
                If strChallanID = "" Then
                    strChallanID = CStr(drw("ChallanID"))
                Else
                    strChallanID = strChallanID + ", " & CStr(drw("ChallanID"))
                End If
            Next
        End If
        ' This runs on both paths, disposing either the filled result or the empty table created
        ' at the start.
        dtbChallan.Dispose()

        ' No tagged challans: the cleared grid is left as it is.
        If strChallanID = "" Then Exit Sub
        'Challan List
        strChallanTableName = ""
        ' Challans are matched on lnAssesseeNo, while the transaction queries use
        ' lblAssesseeNo.Text. Both must name the same deductor for the two lists to line up.
        strChallanTableName = "TDS_ComputationChallan"
        ' Returning here leaves the sheet cleared down to 100 empty rows. None of this report's
        ' column formatting below has run yet.
        If CheckTableExist(strChallanTableName) = False Then Exit Sub
        If blnIsMySql = False Then
            ' Rows must come grouped by TDSSection for the section blocks below. Style 103 reads
            ' DateOfDeposit as dd/mm/yyyy, so deposits sort by date within a section.
            strSQL = "Select * From [" & strChallanTableName & "]" & _
                     " Where AssesseeNo = " & CStr(lnAssesseeNo) & _
                      " And ChallanID IN(" & strChallanID & ") " + _
                      " Order by TDSSection,Convert(smalldatetime,DateOfDeposit,103)"
        Else
            strSQL = "Select * From `" & strChallanTableName & "`" & _
                     " Where AssesseeNo = " & CStr(lnAssesseeNo) & _
                      " And ChallanID IN(" & strChallanID & ") " + _
                      " Order by TDSSection,str_to_date(DateOfDeposit,'%d/%m/%Y')"
        End If

        ' Rows arrive grouped by section. drw keeps the current challan row for the whole pass,
        ' and it supplies the challan line, the ID used in the detail query and the deposited
        ' amounts written after the transactions.
        Dim dtbChallanList As DataTable = Connect.GetTable(strSQL)

        'Formatting of Grid Cells
        Dim objCellNumber As New FarPoint.Win.Spread.CellType.NumberCellType
        ' One numeric cell type is shared by all amount columns: two decimals, range 0 to
        ' 99999999999.99.
        objCellNumber.MaximumValue = 99999999999.99
        objCellNumber.MinimumValue = 0
        objCellNumber.DecimalPlaces = 2
        ' The text type is shared by columns 0 to 2. MaxLength is given the string "5000", which
        ' VB converts to the number 5000 at run time.
        Dim objtext As New FarPoint.Win.Spread.CellType.TextCellType
        objtext.WordWrap = True
        objtext.MaxLength = "5000"
        sprReport_Sheet1.ColumnHeader.Rows(0).Height = 30

        ' The widths in this report are fixed values set here. Unlike the summary report, this one
        ' does not autofit its columns after filling, so long names rely on word wrap in the
        ' 300-wide column.
        sprReport_Sheet1.ColumnHeader.Cells(0, 0).Text = "Deductee Name"
        sprReport_Sheet1.Columns(0).CellType = objtext
        sprReport_Sheet1.Columns(0).HorizontalAlignment = CellHorizontalAlignment.Left
        sprReport_Sheet1.Columns(0).Width = 300

        sprReport_Sheet1.ColumnHeader.Cells(0, 1).Text = "PAN"
        sprReport_Sheet1.Columns(1).CellType = objtext
        sprReport_Sheet1.Columns(1).HorizontalAlignment = CellHorizontalAlignment.Center
        sprReport_Sheet1.Columns(1).Width = 90

        sprReport_Sheet1.ColumnHeader.Cells(0, 2).Text = "Date of Payment"
        sprReport_Sheet1.Columns(2).CellType = objtext
        sprReport_Sheet1.Columns(2).HorizontalAlignment = CellHorizontalAlignment.Center
        sprReport_Sheet1.Columns(2).Width = 80

        ' Amount Paid and the rate use the numeric type, so they show two decimals even though
        ' they sit in the descriptive half of the row.
        sprReport_Sheet1.ColumnHeader.Cells(0, 3).Text = "Amount Paid"
        sprReport_Sheet1.Columns(3).CellType = objCellNumber
        sprReport_Sheet1.Columns(3).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(3).Width = 80

        sprReport_Sheet1.ColumnHeader.Cells(0, 4).Text = "TDS Rate (%)"
        sprReport_Sheet1.Columns(4).CellType = objCellNumber
        sprReport_Sheet1.Columns(4).HorizontalAlignment = CellHorizontalAlignment.Center
        sprReport_Sheet1.Columns(4).Width = 80

        ' The TCS captions are chosen by the option's text, not its index.
        If cboReportOption.Text = "TCS" Then
            sprReport_Sheet1.ColumnHeader.Cells(0, 5).Text = "TCS"
        Else
            sprReport_Sheet1.ColumnHeader.Cells(0, 5).Text = "TDS"
        End If
        sprReport_Sheet1.Columns(5).Width = 80
        sprReport_Sheet1.Columns(5).CellType = objCellNumber
        sprReport_Sheet1.Columns(5).HorizontalAlignment = CellHorizontalAlignment.Right

        sprReport_Sheet1.ColumnHeader.Cells(0, 6).Text = "Surcharge"
        sprReport_Sheet1.Columns(6).CellType = objCellNumber
        sprReport_Sheet1.Columns(6).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(6).Width = 80

        sprReport_Sheet1.ColumnHeader.Cells(0, 7).Text = "Edu. Cess"
        sprReport_Sheet1.Columns(7).CellType = objCellNumber
        sprReport_Sheet1.Columns(7).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(7).Width = 80

        sprReport_Sheet1.ColumnHeader.Cells(0, 8).Text = "Interest"
        sprReport_Sheet1.Columns(8).CellType = objCellNumber
        sprReport_Sheet1.Columns(8).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(8).Width = 80

        sprReport_Sheet1.ColumnHeader.Cells(0, 9).Text = "Other"
        sprReport_Sheet1.Columns(9).CellType = objCellNumber
        sprReport_Sheet1.Columns(9).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(9).Width = 80

        sprReport_Sheet1.ColumnHeader.Cells(0, 10).Text = "Fees"
        sprReport_Sheet1.Columns(10).CellType = objCellNumber
        sprReport_Sheet1.Columns(10).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(10).Width = 80

        If cboReportOption.Text = "TCS" Then
            sprReport_Sheet1.ColumnHeader.Cells(0, 11).Text = "Total TCS"
        Else
            sprReport_Sheet1.ColumnHeader.Cells(0, 11).Text = "Total TDS"
        End If
        sprReport_Sheet1.Columns(11).CellType = objCellNumber
        sprReport_Sheet1.Columns(11).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(11).Width = 80

        If cboReportOption.Text = "TCS" Then
            sprReport_Sheet1.ColumnHeader.Cells(0, 12).Text = "Amt. + TCS"
        Else
            sprReport_Sheet1.ColumnHeader.Cells(0, 12).Text = "Amt. After TDS"
        End If
        sprReport_Sheet1.Columns(12).CellType = objCellNumber
        sprReport_Sheet1.Columns(12).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(12).Width = 80

        ' The sheet is made visible before any row is written. The DoEvents calls in the loops let
        ' the form repaint while it fills.
        sprReport.Visible = True
        ' In this report strDeductee holds the last section header text, not a deductee name.
        ' Starting it empty makes the first challan open a block.
        strDeductee = ""
        ' intSheetRow is the next free row. Every write in the loop comes after a grow check
        ' against RowCount.
        Dim intSheetRow As Integer = 0
        ' One border object is reused for every section header, challan line and total row that
        ' this report draws.
        Dim borders1 As New FarPoint.Win.LineBorder(Color.Black, 1, False, True, True, True)

        For intRow As Integer = 0 To dtbChallanList.Rows.Count - 1
            ' DoEvents lets queued UI events run mid-fill. A combo change handled here starts
            ' another report on the same shared sheet.
            Application.DoEvents()
            drw = dtbChallanList.Rows(intRow)
            ' A new section block opens whenever this text differs from strDeductee, and the
            ' block's running totals are cleared. strDeductee is then set from the header cell,
            ' which carries the "Section - " prefix.
            If strDeductee <> CStr(IIf(IsDBNull(drw("TDSSection")) = True, "", drw("TDSSection"))) Then
                ' The challan totals written after the detail rows accumulate from this reset.
                dblTotalTDS = 0
                dblTotalSurcharge = 0
                dblTotalEducess = 0
                dblTotalInterest = 0
                dblTotalOther = 0
                dblTotalFees = 0
                dblTotalTDSAS = 0
                dblTotalAMTAFTER = 0

                ' Rule used throughout: keep at least one row beyond intSheetRow, adding a row
                ' when the write position reaches the last one.
                If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
                    sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                sprReport_Sheet1.Cells(intSheetRow, 0).Text = "Section - " & CStr(IIf(IsDBNull(drw("TDSSection")) = True, "", drw("TDSSection")))
                strDeductee = sprReport_Sheet1.Cells(intSheetRow, 0).Text
                sprReport_Sheet1.Rows.Get(intSheetRow).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)
                ' Bold text, the border and the 224,224,224 grey fill mark section headers. The
                ' two total rows after each challan's transactions use the same look, and the
                ' challan line uses the same font and border.
                sprReport_Sheet1.Rows.Get(intSheetRow).Border = borders1

                sprReport_Sheet1.Rows(intSheetRow).BackColor = Color.FromArgb(224, 224, 224)
                ' Spanning all 13 columns keeps the header on one merged line. The next row is a
                ' blank spacer with the same span.
                sprReport_Sheet1.Cells(intSheetRow, 0).ColumnSpan = 13
                sprReport_Sheet1.Cells(intSheetRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                ' A block uses two rows before its first challan line. For example, the first
                ' block puts the header at row 0, the spacer at row 1, the challan line at row 2
                ' and the first transaction at row 3.
                intSheetRow = intSheetRow + 1
                If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
                    sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1

                sprReport_Sheet1.Cells(intSheetRow, 0).ColumnSpan = 13
                intSheetRow = intSheetRow + 1
                If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
                    sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
            End If
            If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
                sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
            ' The challan line spans all 13 columns and gets the same bold font and border as
            ' section headers. It marks where this challan's transactions begin and carries the
            ' date, challan and cheque numbers and BSR code as one text.
            sprReport_Sheet1.Cells(intSheetRow, 0).ColumnSpan = 13
            sprReport_Sheet1.Rows.Get(intSheetRow).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)
            sprReport_Sheet1.Rows.Get(intSheetRow).Border = borders1
            ' Challan number and cheque number are joined with no separator, e.g. "123" and "456"
            ' show as "123456".
            sprReport_Sheet1.Cells(intSheetRow, 0).Text = "Date of Deposit : " & CStr(IIf(IsDBNull(drw("DateOfDeposit")) = True, "", drw("DateOfDeposit"))) & "    Challan. No : " & CStr(IIf(IsDBNull(drw("ChallanNo")) = True, "", drw("ChallanNo"))) & CStr(IIf(IsDBNull(drw("ChequeNo")) = True, "", drw("ChequeNo"))) & "  BSR Code : " & CStr(IIf(IsDBNull(drw("BSRCode")) = True, "", drw("BSRCode")))
            intSheetRow = intSheetRow + 1
            If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
                sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
            ' Only the salary option aliases EmployeeName as DeducteeName. The other options read
            ' DeducteeName directly, including TCS, which uses the same table. The detail loop
            ' reads one column name for every option.
            If cboReportOption.SelectedIndex = 0 Then
                'salary
                If blnIsMySql = False Then
                    strSQL = "Select *,EmployeeName as DeducteeName " & _
                                " From [" & strTableName & "]" & _
                                " Where AssesseeNo=" & lblAssesseeNo.Text & _
                                " And ReturnType='Original' And TagedChallanID =" & CStr(IIf(IsDBNull(drw("ChallanID")) = True, 0, drw("ChallanID")))
                Else
                    strSQL = "Select *,EmployeeName as DeducteeName " & _
                                " From `" & strTableName & "`" & _
                                " Where AssesseeNo=" & lblAssesseeNo.Text & _
                                " And ReturnType='Original' And TagedChallanID =" & CStr(IIf(IsDBNull(drw("ChallanID")) = True, 0, drw("ChallanID")))
                End If
                If cboQuarter.SelectedIndex > 0 Then
                    strSQL = strSQL + " And Quarter ='" + cboQuarter.Text + "'"
                End If
                If blnIsMySql = False Then
                    ' Within a challan, rows sort by name and then by PaymentDate read as
                    ' dd/mm/yyyy text: style 103 on SQL Server, '%d/%m/%Y' on MySQL. Payment dates
                    ' must be stored in that form for this order to be by date.
                    strSQL = strSQL + " Order By EmployeeName,Convert(smalldatetime,PaymentDate,103)"
                Else
                    strSQL = strSQL + " Order By EmployeeName,str_to_date(PaymentDate,'%d/%m/%Y')"
                End If
            Else
                If blnIsMySql = False Then
                    strSQL = "Select *  " & _
                                "From [" & strTableName & "]" & _
                                " Where AssesseeNo=" & lblAssesseeNo.Text & _
                                " And ReturnType='Original' And TagedChallanID =" & CStr(IIf(IsDBNull(drw("ChallanID")) = True, 0, drw("ChallanID")))
                Else
                    strSQL = "Select *  " & _
                                "From `" & strTableName & "`" & _
                                " Where AssesseeNo=" & lblAssesseeNo.Text & _
                                " And ReturnType='Original' And TagedChallanID =" & CStr(IIf(IsDBNull(drw("ChallanID")) = True, 0, drw("ChallanID")))
                End If

                If cboQuarter.SelectedIndex > 0 Then
                    strSQL = strSQL + " And Quarter ='" + cboQuarter.Text + "'"
                End If
                If blnIsMySql = False Then
                    strSQL = strSQL + " Order By DeducteeName,Convert(smalldatetime,PaymentDate,103)"
                Else
                    strSQL = strSQL + " Order By DeducteeName,str_to_date(PaymentDate,'%d/%m/%Y')"
                End If
            End If

            ' This runs one query per challan, limited to that challan's ID, the quarter filter
            ' and Original returns. Its rows are written directly under the challan line, so a
            ' transaction appears only under the challan it is tagged to.
            Dim dtbDetail As DataTable = Connect.GetTable(strSQL)
            For intRowD As Integer = 0 To dtbDetail.Rows.Count - 1
                Application.DoEvents()
                drwDetail = dtbDetail.Rows(intRowD)

                If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then
                    sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                End If
                ' Name, PAN and payment date are copied as text, and NULL fields show as empty
                ' cells.
                sprReport_Sheet1.Cells(intSheetRow, 0).Text = CStr(IIf(IsDBNull(drwDetail("DeducteeName")) = True, "", drwDetail("DeducteeName")))
                sprReport_Sheet1.Cells(intSheetRow, 1).Text = CStr(IIf(IsDBNull(drwDetail("PAN")) = True, "", drwDetail("PAN")))
                sprReport_Sheet1.Cells(intSheetRow, 2).Text = CStr(IIf(IsDBNull(drwDetail("PaymentDate")) = True, "", drwDetail("PaymentDate")))
                ' Val turns the field into a Double, with a NULL field read as 0. The numeric cell
                ' type then shows it with two decimals.
                sprReport_Sheet1.Cells(intSheetRow, 3).Value = Val(IIf(IsDBNull(drwDetail("AmountPaid")) = True, 0, drwDetail("AmountPaid")))
                ' The rate column stays blank for the salary option. Otherwise a positive
                ' ManualRate replaces Rate, e.g. ManualRate 0 and Rate 10 show 10.
                If cboReportOption.SelectedIndex > 0 Then
                    If Val(IIf(IsDBNull(drwDetail("ManualRate")) = True, 0, drwDetail("ManualRate"))) > 0 Then
                        sprReport_Sheet1.Cells(intSheetRow, 4).Value = Val(IIf(IsDBNull(drwDetail("ManualRate")) = True, 0, drwDetail("ManualRate")))
                    Else
                        sprReport_Sheet1.Cells(intSheetRow, 4).Value = Val(IIf(IsDBNull(drwDetail("Rate")) = True, 0, drwDetail("Rate")))
                    End If
                End If
                sprReport_Sheet1.Cells(intSheetRow, 5).Value = Val(IIf(IsDBNull(drwDetail("TDS")) = True, 0, drwDetail("TDS")))
                ' Each total adds back the value just written to the cell rather than the raw
                ' field, so the sums are built from the values shown in the column.
                dblTotalTDS = dblTotalTDS + Val(sprReport_Sheet1.Cells(intSheetRow, 5).Value)
                sprReport_Sheet1.Cells(intSheetRow, 6).Value = Val(IIf(IsDBNull(drwDetail("Surcharge")) = True, 0, drwDetail("Surcharge")))
                dblTotalSurcharge = dblTotalSurcharge + Val(sprReport_Sheet1.Cells(intSheetRow, 6).Value)
                sprReport_Sheet1.Cells(intSheetRow, 7).Value = Val(IIf(IsDBNull(drwDetail("EduCess")) = True, 0, drwDetail("EduCess")))
                dblTotalEducess = dblTotalEducess + Val(sprReport_Sheet1.Cells(intSheetRow, 7).Value)
                ' Interest, other and fees are recorded only on the challan, so transaction rows
                ' show 0 here. They are compared in the challan row written after the totals.
                sprReport_Sheet1.Cells(intSheetRow, 8).Value = 0
                sprReport_Sheet1.Cells(intSheetRow, 9).Value = 0
                sprReport_Sheet1.Cells(intSheetRow, 10).Value = 0

                sprReport_Sheet1.Cells(intSheetRow, 11).Value = Val(IIf(IsDBNull(drwDetail("TotalTDS")) = True, 0, drwDetail("TotalTDS")))
                ' dblTotalTDSAS sums the TotalTDS column and fills column 11 of the transaction
                ' total row below.
                dblTotalTDSAS = dblTotalTDSAS + Val(sprReport_Sheet1.Cells(intSheetRow, 11).Value)

                ' For TCS the last column adds the collected amount to the payment, e.g. 10000
                ' paid + 100 TCS = 10100. Other options show the stored AmtAfterTDS.
                If cboReportOption.Text = "TCS" Then
                    sprReport_Sheet1.Cells(intSheetRow, 12).Value = Val(sprReport_Sheet1.Cells(intSheetRow, 3).Value) + Val(sprReport_Sheet1.Cells(intSheetRow, 11).Value)
                Else
                    sprReport_Sheet1.Cells(intSheetRow, 12).Value = Val(IIf(IsDBNull(drwDetail("AmtAfterTDS")) = True, 0, drwDetail("AmtAfterTDS")))
                End If
                intSheetRow = intSheetRow + 1
            Next

            If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
                sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
            ' The label spans the five text columns, and totals fill columns 5 to 11. The last
            ' column is not totalled.
            sprReport_Sheet1.Cells(intSheetRow, 0).ColumnSpan = 5
            sprReport_Sheet1.Cells(intSheetRow, 0).Text = "Total as per TDS Transaction"
            sprReport_Sheet1.Cells(intSheetRow, 0).HorizontalAlignment = CellHorizontalAlignment.Right
            sprReport_Sheet1.Rows.Get(intSheetRow).Border = borders1
            sprReport_Sheet1.Rows.Get(intSheetRow).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)
            sprReport_Sheet1.Rows(intSheetRow).BackColor = Color.FromArgb(224, 224, 224)
            ' For example, two transactions with TDS 400 and 500 show 900 here. The row below
            ' shows the TDS figure recorded on the challan itself, so any difference between the
            ' two can be read column by column.
            sprReport_Sheet1.Cells(intSheetRow, 5).Value = dblTotalTDS
            sprReport_Sheet1.Cells(intSheetRow, 6).Value = dblTotalSurcharge
            sprReport_Sheet1.Cells(intSheetRow, 7).Value = dblTotalEducess
            sprReport_Sheet1.Cells(intSheetRow, 8).Value = 0
            sprReport_Sheet1.Cells(intSheetRow, 9).Value = 0
            sprReport_Sheet1.Cells(intSheetRow, 10).Value = 0
            sprReport_Sheet1.Cells(intSheetRow, 11).Value = dblTotalTDSAS

            intSheetRow = intSheetRow + 1
            If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
                sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
            sprReport_Sheet1.Cells(intSheetRow, 0).ColumnSpan = 5
            sprReport_Sheet1.Cells(intSheetRow, 0).HorizontalAlignment = CellHorizontalAlignment.Right
            sprReport_Sheet1.Cells(intSheetRow, 0).Text = "Total as per Challan Deposited"
            sprReport_Sheet1.Rows.Get(intSheetRow).Border = borders1
            sprReport_Sheet1.Rows(intSheetRow).BackColor = Color.FromArgb(224, 224, 224)
            sprReport_Sheet1.Rows.Get(intSheetRow).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)
            ' drw is still the current challan, so this row shows what was deposited, under the
            ' transaction totals written just above.
            sprReport_Sheet1.Cells(intSheetRow, 5).Value = Val(IIf(IsDBNull(drw("TDS")) = True, 0, drw("TDS")))
            sprReport_Sheet1.Cells(intSheetRow, 6).Value = Val(IIf(IsDBNull(drw("Surcharge")) = True, 0, drw("Surcharge")))
            sprReport_Sheet1.Cells(intSheetRow, 7).Value = Val(IIf(IsDBNull(drw("EduCess")) = True, 0, drw("EduCess")))
            sprReport_Sheet1.Cells(intSheetRow, 8).Value = Val(IIf(IsDBNull(drw("Interest")) = True, 0, drw("Interest")))
            sprReport_Sheet1.Cells(intSheetRow, 9).Value = Val(IIf(IsDBNull(drw("Other")) = True, 0, drw("Other")))
            sprReport_Sheet1.Cells(intSheetRow, 10).Value = Val(IIf(IsDBNull(drw("Fees")) = True, 0, drw("Fees")))
            ' Column 11 sets the summed TotalTDS of the transactions above against the challan's
            ' TotalTaxDeposited.
            sprReport_Sheet1.Cells(intSheetRow, 11).Value = Val(IIf(IsDBNull(drw("TotalTaxDeposited")) = True, 0, drw("TotalTaxDeposited")))
            intSheetRow = intSheetRow + 1
            If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
                sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
            ' A full-width empty row closes the challan, so the next block's header starts after a
            ' gap.
            sprReport_Sheet1.Cells(intSheetRow, 0).ColumnSpan = 13
            intSheetRow = intSheetRow + 1
        Next
EX:
        Exit Sub
ER:
        ' Errors here are logged through ClsError instead of a message box. The grid keeps
        ' whatever was written before the failure.
        Dim strError As String = "Error at frmETDSCorporateReport: " + "ShowChallanDetailsReport2 "
        ' The Err object still holds the failure while these calls run, because Resume EX has not
        ' yet been reached. The text passed in names only the method.
        ClsError.LogError(strError)
        ClsError.ReportErrors()
        Resume EX
    End Sub
    ''' <summary>
    ''' One row per challan, grouped by TDSSection, with a Total row after each section. Columns are
    ''' autofitted at the end.
    ''' </summary>
    Private Sub ShowChallanSummaryReport()
        On Error GoTo ER
        Dim intChallanCount As Integer = 0
        Dim intRow As Integer
        Dim strChallanID, strDeductee As String
        ' The seven sums follow columns 5 to 11 in order and are passed in that same order to
        ' SetTotalRowForChallanSummaryReportSectionWise after each section and after the last one.
        Dim dblTotalTDS, dblTotalSurcharge, dblTotalEducess, dblTotalInterest, dblTotalOther, dblTotalFees, dblTotalTDSAS As Double
        dblTotalInterest = 0
        dblTotalFees = 0
        sprReport_Sheet1.RowCount = 0
        sprReport_Sheet1.RowCount = 100
        ' Twelve columns: section, date, challan number, cheque number and BSR code as text, then
        ' seven amount columns, 5 to 11.
        sprReport_Sheet1.ColumnCount = 12

        Dim strSQL As String = ""
        Dim strTableName As String = ""
        Select Case cboReportOption.SelectedIndex
            Case 0
                strTableName = "TDSForm138_SalaryTDSTransaction_" & strTaxYear
            Case 1
                strTableName = "TDSForm140_NonSalaryTDSTransaction_" & strTaxYear
            Case 2
                strTableName = "TDSForm138_SalaryTDSTransaction_" & strTaxYear
            Case 3
                strTableName = "TDSForm144_NonResidentTDSTransaction_" & strTaxYear
        End Select
        If CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSQL = "Select Distinct TagedChallanID as ChallanID " & _
                                " From [" & strTableName & "] " & _
                                " Where AssesseeNo=" + lblAssesseeNo.Text + _
                                " And  ReturnType ='Original' And isnull(TagedChallanID,0) > 0 "
            Else
                strSQL = "Select Distinct TagedChallanID as ChallanID " & _
                                " From `" & strTableName & "` " & _
                                " Where AssesseeNo=" + lblAssesseeNo.Text + _
                                " And  ReturnType ='Original' And ifnull(TagedChallanID,0) > 0 "
            End If
            If cboQuarter.SelectedIndex > 0 Then
                strSQL = strSQL + " And Quarter ='" + cboQuarter.Text + "'"
            End If
            strSQL = strSQL + " Order by TagedChallanID"

            intChallanCount = 0
            strChallanID = ""
            ' Each dialect has its own reader, but both build the same comma-separated list as the
            ' detail report (IDs 3 and 8 give "3, 8"). Each reader is closed once the list is
            ' complete.
            If blnIsMySql = False Then
                Dim cmdDReader As SqlClient.SqlDataReader
                cmdDReader = Connect.GetReader(strSQL)
                While cmdDReader.Read
                    If strChallanID = "" Then
                        ' ToString gives the same text as CStr here, since the query has already
                        ' filtered out NULL IDs.
                        strChallanID = cmdDReader("ChallanID").ToString
                    Else
                        strChallanID = strChallanID + ", " & cmdDReader("ChallanID").ToString
                    End If
                    intChallanCount = intChallanCount + 1
                End While
                cmdDReader.Close()
            Else
                Dim cmdDReaderMySQL As MySql.Data.MySqlClient.MySqlDataReader
                cmdDReaderMySQL = Connect.GetReaderMysql(strSQL)
                While cmdDReaderMySQL.Read
                    If strChallanID = "" Then
                        strChallanID = CStr(cmdDReaderMySQL("ChallanID"))
                    Else
                        strChallanID = strChallanID + ", " & CStr(cmdDReaderMySQL("ChallanID"))
                    End If
                    intChallanCount = intChallanCount + 1
                End While
                cmdDReaderMySQL.Close()
            End If
        End If
        ' No tagged challans or no transaction table: the grid stays cleared and no headers are
        ' drawn.
        If strChallanID = "" Then Exit Sub
        'Challan List
        strTableName = ""
        ' From here on strTableName names the challan table, including in the challan query
        ' further down.
        strTableName = "TDS_ComputationChallan"
        If CheckTableExist(strTableName) = False Then Exit Sub
        intChallanCount = 0

        'Formatting of Grid Cells
        Dim objCellNumber As New FarPoint.Win.Spread.CellType.NumberCellType
        objCellNumber.MaximumValue = 99999999999.99
        objCellNumber.MinimumValue = 0
        objCellNumber.DecimalPlaces = 2
        Dim objtext As New FarPoint.Win.Spread.CellType.TextCellType
        objtext.WordWrap = True
        objtext.MaxLength = "5000"
        sprReport_Sheet1.ColumnHeader.Rows(0).Height = 30

        sprReport_Sheet1.ColumnHeader.Cells(0, 0).Text = "Section"
        ' These narrow widths hold only until the fill ends, when each column takes its preferred
        ' width.
        sprReport_Sheet1.Columns(0).Width = 7
        sprReport_Sheet1.Columns(0).CellType = objtext
        ' Equal adjacent section cells merge, so each section name shows once over its challans.
        sprReport_Sheet1.Columns(0).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        sprReport_Sheet1.Columns(0).HorizontalAlignment = CellHorizontalAlignment.Left

        sprReport_Sheet1.ColumnHeader.Cells(0, 1).Text = "Challan Date"
        sprReport_Sheet1.Columns(1).Width = 12
        sprReport_Sheet1.Columns(1).CellType = objtext
        sprReport_Sheet1.Columns(1).HorizontalAlignment = CellHorizontalAlignment.Center
        sprReport_Sheet1.ColumnHeader.Cells(0, 2).Text = "Challan No / Transfer Vou. No."
        sprReport_Sheet1.Columns(2).Width = 12
        sprReport_Sheet1.Columns(2).CellType = objtext
        sprReport_Sheet1.Columns(2).HorizontalAlignment = CellHorizontalAlignment.Center
        sprReport_Sheet1.ColumnHeader.Cells(0, 3).Text = "Cheque No./ Transfer ID No."
        sprReport_Sheet1.Columns(3).Width = 14
        sprReport_Sheet1.Columns(3).CellType = objtext
        sprReport_Sheet1.Columns(3).HorizontalAlignment = CellHorizontalAlignment.Center
        sprReport_Sheet1.ColumnHeader.Cells(0, 4).Text = "BSR Code"
        sprReport_Sheet1.Columns(4).Width = 13
        sprReport_Sheet1.Columns(4).CellType = objtext
        sprReport_Sheet1.Columns(4).HorizontalAlignment = CellHorizontalAlignment.Center
        ' Only column 5's caption changes for TCS. The Total Tax Deposited caption stays the same
        ' for every option.
        If cboReportOption.Text = "TCS" Then
            sprReport_Sheet1.ColumnHeader.Cells(0, 5).Text = "TCS"
        Else
            sprReport_Sheet1.ColumnHeader.Cells(0, 5).Text = "TDS"
        End If
        sprReport_Sheet1.Columns(5).Width = 13
        sprReport_Sheet1.Columns(5).CellType = objCellNumber
        sprReport_Sheet1.Columns(5).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.ColumnHeader.Cells(0, 6).Text = "Surcharge"
        sprReport_Sheet1.Columns(6).Width = 13
        sprReport_Sheet1.Columns(6).CellType = objCellNumber
        sprReport_Sheet1.Columns(6).HorizontalAlignment = CellHorizontalAlignment.Right

        sprReport_Sheet1.ColumnHeader.Cells(0, 7).Text = "Edu. Cess"
        sprReport_Sheet1.Columns(7).Width = 13
        sprReport_Sheet1.Columns(7).CellType = objCellNumber
        sprReport_Sheet1.Columns(7).HorizontalAlignment = CellHorizontalAlignment.Right

        sprReport_Sheet1.ColumnHeader.Cells(0, 8).Text = "Interest"
        sprReport_Sheet1.Columns(8).Width = 13
        sprReport_Sheet1.Columns(8).CellType = objCellNumber
        sprReport_Sheet1.Columns(8).HorizontalAlignment = CellHorizontalAlignment.Right

        sprReport_Sheet1.ColumnHeader.Cells(0, 9).Text = "Other"
        sprReport_Sheet1.Columns(9).Width = 13
        sprReport_Sheet1.Columns(9).CellType = objCellNumber
        sprReport_Sheet1.Columns(9).HorizontalAlignment = CellHorizontalAlignment.Right

        sprReport_Sheet1.ColumnHeader.Cells(0, 10).Text = "Fees"
        sprReport_Sheet1.Columns(10).Width = 13
        sprReport_Sheet1.Columns(10).CellType = objCellNumber
        sprReport_Sheet1.Columns(10).HorizontalAlignment = CellHorizontalAlignment.Right

        sprReport_Sheet1.ColumnHeader.Cells(0, 11).Text = "Total Tax Deposited"
        sprReport_Sheet1.Columns(11).Width = 13
        sprReport_Sheet1.Columns(11).CellType = objCellNumber
        sprReport_Sheet1.Columns(11).HorizontalAlignment = CellHorizontalAlignment.Right

        sprReport.Visible = True
        ' In this report strDeductee holds the raw TDSSection text with no prefix, so consecutive
        ' challans of one section stay in one group until the text changes.
        strDeductee = ""

        If blnIsMySql = False Then
            ' Challans are ordered only by section. Within a section they appear in whatever order
            ' the database returns, unlike the date order in the detail report.
            strSQL = "Select * From [" & strTableName & "]" & _
                          " Where AssesseeNo = " & CStr(lnAssesseeNo) & _
                          " And ChallanID IN(" & strChallanID & ") " + _
                          " Order by TDSSection"
        Else
            strSQL = "Select * From `" & strTableName & "`" & _
                         " Where AssesseeNo = " & CStr(lnAssesseeNo) & _
                         " And ChallanID IN(" & strChallanID & ") " + _
                         " Order by TDSSection"
        End If
        Dim dtbChallanList As DataTable = Connect.GetTable(strSQL)

        Dim intSheetRow As Integer = 0
        For intRow = 0 To dtbChallanList.Rows.Count - 1
            ' This check covers the row written next, whether that is a Total or the challan
            ' itself. When a Total is written first, the check is repeated for the challan row one
            ' below it.
            If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
                sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1

            ' A Total row closes a section only once a non-empty section has been seen. Challans
            ' whose TDSSection is NULL or blank sort first, and their amounts are carried into the
            ' first named section's total.
            If dtbChallanList.Rows(intRow).Item("TDSSection").ToString <> strDeductee And strDeductee <> "" Then
                ' For example, three section-A challans followed by one section-B challan put A's
                ' rows at 0 to 2, A's total at row 3 and the B challan at row 4. The seven sums
                ' are then zeroed so that B starts from nothing.
                SetTotalRowForChallanSummaryReportSectionWise(intSheetRow, dblTotalTDS, dblTotalSurcharge, dblTotalEducess, dblTotalInterest, dblTotalOther, dblTotalFees, dblTotalTDSAS)
                dblTotalTDS = 0
                dblTotalSurcharge = 0
                dblTotalEducess = 0
                dblTotalOther = 0
                dblTotalTDSAS = 0
                dblTotalInterest = 0
                dblTotalFees = 0
                intSheetRow = intSheetRow + 1
                If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
                    sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
            End If

            sprReport_Sheet1.Cells(intSheetRow, 0).Text = dtbChallanList.Rows(intRow).Item("TDSSection").ToString
            ' The section is read back from the cell, which holds the same ToString text, so the
            ' next comparison is raw text against raw text.
            strDeductee = sprReport_Sheet1.Cells(intSheetRow, 0).Text
            ' The identity columns are shown as stored, and ToString turns a NULL into an empty
            ' cell.
            sprReport_Sheet1.Cells(intSheetRow, 1).Text = dtbChallanList.Rows(intRow).Item("DateOfDeposit").ToString
            sprReport_Sheet1.Cells(intSheetRow, 2).Text = dtbChallanList.Rows(intRow).Item("ChallanNo").ToString
            sprReport_Sheet1.Cells(intSheetRow, 3).Text = dtbChallanList.Rows(intRow).Item("ChequeNo").ToString
            sprReport_Sheet1.Cells(intSheetRow, 4).Text = dtbChallanList.Rows(intRow).Item("BSRCode").ToString
            ' NULL reads as "" and becomes 0. Val stops at the first character it cannot read, so
            ' "1,500.00" gives 1.
            sprReport_Sheet1.Cells(intSheetRow, 5).Value = Val(dtbChallanList.Rows(intRow).Item("TDS").ToString)

            dblTotalTDS = dblTotalTDS + Val(sprReport_Sheet1.Cells(intSheetRow, 5).Value)
            sprReport_Sheet1.Cells(intSheetRow, 6).Value = Val(dtbChallanList.Rows(intRow).Item("Surcharge").ToString)
            dblTotalSurcharge = dblTotalSurcharge + Val(sprReport_Sheet1.Cells(intSheetRow, 6).Value)
            sprReport_Sheet1.Cells(intSheetRow, 7).Value = Val(dtbChallanList.Rows(intRow).Item("EduCess").ToString)
            dblTotalEducess = dblTotalEducess + Val(sprReport_Sheet1.Cells(intSheetRow, 7).Value)
            sprReport_Sheet1.Cells(intSheetRow, 8).Value = Val(dtbChallanList.Rows(intRow).Item("Interest").ToString)
            dblTotalInterest = dblTotalInterest + Val(sprReport_Sheet1.Cells(intSheetRow, 8).Value)
            sprReport_Sheet1.Cells(intSheetRow, 9).Value = Val(dtbChallanList.Rows(intRow).Item("Other").ToString)
            dblTotalOther = dblTotalOther + Val(sprReport_Sheet1.Cells(intSheetRow, 9).Value)
            sprReport_Sheet1.Cells(intSheetRow, 10).Value = Val(dtbChallanList.Rows(intRow).Item("Fees").ToString)
            dblTotalFees = dblTotalFees + Val(sprReport_Sheet1.Cells(intSheetRow, 10).Value)
            sprReport_Sheet1.Cells(intSheetRow, 11).Value = Val(dtbChallanList.Rows(intRow).Item("TotalTaxDeposited").ToString)
            dblTotalTDSAS = dblTotalTDSAS + Val(sprReport_Sheet1.Cells(intSheetRow, 11).Value)
            intSheetRow = intSheetRow + 1
        Next

        ' With no challan rows nothing was written, and the grid keeps only its headers.
        If intSheetRow > 0 Then
            If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
                sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
            ' The last section has no later change to close it, so its Total is written at the
            ' next free row. For example, after challans at rows 0 to 4 it lands at row 5.
            SetTotalRowForChallanSummaryReportSectionWise(intSheetRow, dblTotalTDS, dblTotalSurcharge, dblTotalEducess, dblTotalInterest, dblTotalOther, dblTotalFees, dblTotalTDSAS)
        End If

        ' Autofit runs after all rows exist, so the widths fit the longest text.
        For intCol As Integer = 0 To sprReport_Sheet1.ColumnCount - 1
            sprReport_Sheet1.Columns(intCol).Width = sprReport_Sheet1.Columns(intCol).GetPreferredWidth
        Next
        sprReport.Visible = True
EX:
        Exit Sub
ER:
        Dim strError As String = "Error at frmETDSCorporateReport: " + "ShowChallanSummaryReport "
        ClsError.LogError(strError)
        ClsError.ReportErrors()
        Resume EX
    End Sub
    ''' <summary>
    ''' Writes a section's Total row at intRow, which the caller must already have made exist. The
    ''' label spans columns 0 to 4 and sums fill columns 5 to 11.
    ''' </summary>
    Private Sub SetTotalRowForChallanSummaryReportSectionWise(ByVal intRow As Integer, ByVal dblTotalIncomeTax As Double, ByVal dblTotalSurcharge As Double, _
                                                ByVal dblTotalEduCess As Double, ByVal dblTotalInterest As Double, ByVal dblTotalOther As Double, ByVal dblTotalFees As Double, ByVal dblTotalTDS As Double)

        ' This handler shows a message and returns, so the calling report carries on with the next
        ' challan even if this Total row was only partly written.
        On Error GoTo er
        Dim borders As New FarPoint.Win.LineBorder(Color.Black, 1, False, True, True, True)
        sprReport_Sheet1.Rows.Get(intRow).Border = borders
        sprReport_Sheet1.Rows.Get(intRow).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)
        sprReport_Sheet1.Cells(intRow, 0).Text = "Total"
        sprReport_Sheet1.Cells(intRow, 0).ColumnSpan = 5
        sprReport_Sheet1.Rows(intRow).BackColor = Color.FromArgb(224, 224, 224)
        ' The caller passes its TDS sum as dblTotalIncomeTax and its total-tax-deposited sum as
        ' dblTotalTDS. Parameters are matched by position, not by the names on either side.
        sprReport_Sheet1.Cells(intRow, 5).Value = dblTotalIncomeTax
        sprReport_Sheet1.Cells(intRow, 6).Value = dblTotalSurcharge
        sprReport_Sheet1.Cells(intRow, 7).Value = dblTotalEduCess
        sprReport_Sheet1.Cells(intRow, 8).Value = dblTotalInterest
        sprReport_Sheet1.Cells(intRow, 9).Value = dblTotalOther
        sprReport_Sheet1.Cells(intRow, 10).Value = dblTotalFees
        sprReport_Sheet1.Cells(intRow, 11).Value = dblTotalTDS
ex:
        Exit Sub
er:
        MsgBox("Error at frmETDSCorporateReport: SetTotalRowForChallanSummaryReportSectionWise " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ex
    End Sub

    ''' <summary>
    ''' Fills the deductee combo with distinct trimmed names. Names that differ only by surrounding
    ''' spaces collapse into one, and blank or NULL names are skipped.
    ''' </summary>
    Private Sub ShowDeducteeList()
        On Error GoTo ER
        Dim strSQL As String = ""
        Dim strTableName As String = ""
        ' Each option reads the same table as the reports, so the listed names come from the same
        ' column that ShowDeducteeWiseDetail filters on later.
        Select Case cboReportOption.SelectedIndex
            Case 0
                strTableName = "TDSForm138_SalaryTDSTransaction_" & strTaxYear
                ' The salary option lists EmployeeName. TCS reads DeducteeName from the same
                ' table.
                If blnIsMySql = False Then
                    ' RTrim(Ltrim(...)) is valid in both SQL Server and MySQL, so the two branches
                    ' differ only in how the table name is quoted.
                    strSQL = "Select Distinct RTrim(Ltrim(EmployeeName)) as DName" & _
                             " From [" & strTableName & "]" & _
                             " Where AssesseeNo=" + lblAssesseeNo.Text + _
                             " And ReturnType='Original'"
                Else
                    strSQL = "Select Distinct RTrim(Ltrim(EmployeeName)) as DName" & _
                             " From `" & strTableName & "`" & _
                             " Where AssesseeNo=" + lblAssesseeNo.Text + _
                             " And ReturnType='Original'"
                End If
                If cboQuarter.SelectedIndex > 0 Then
                    strSQL = strSQL + " And Quarter ='" + cboQuarter.Text + "'"
                End If
                ' Ordering on the trimmed expression keeps the list alphabetical by the text the
                ' user actually sees.
                strSQL = strSQL + " Order by RTrim(Ltrim(EmployeeName))"
            Case 1
                strTableName = "TDSForm140_NonSalaryTDSTransaction_" & strTaxYear
                If blnIsMySql = False Then
                    strSQL = "Select Distinct RTrim(Ltrim(DeducteeName))as DName" & _
                            " From [" & strTableName & "]" & _
                             " Where AssesseeNo=" + lblAssesseeNo.Text + _
                             " And ReturnType='Original'"
                Else
                    strSQL = "Select Distinct RTrim(Ltrim(DeducteeName))as DName" & _
                            " From `" & strTableName & "`" & _
                             " Where AssesseeNo=" + lblAssesseeNo.Text + _
                             " And ReturnType='Original'"
                End If

                If cboQuarter.SelectedIndex > 0 Then
                    strSQL = strSQL + " And Quarter ='" + cboQuarter.Text + "'"
                End If
                strSQL = strSQL + " Order by RTrim(Ltrim(DeducteeName))"
            Case 2
                strTableName = "TDSForm138_SalaryTDSTransaction_" & strTaxYear
                If blnIsMySql = False Then
                    strSQL = "Select Distinct RTrim(Ltrim(DeducteeName)) as DName" & _
                            " From [" & strTableName & "]" & _
                            " Where AssesseeNo=" + lblAssesseeNo.Text + _
                            " And ReturnType='Original'"
                Else
                    strSQL = "Select Distinct RTrim(Ltrim(DeducteeName)) as DName" & _
                            " From `" & strTableName & "`" & _
                            " Where AssesseeNo=" + lblAssesseeNo.Text + _
                            " And ReturnType='Original'"
                End If

                If cboQuarter.SelectedIndex > 0 Then
                    strSQL = strSQL + " And Quarter ='" + cboQuarter.Text + "'"
                End If
                strSQL = strSQL + " Order by RTrim(Ltrim(DeducteeName))"
            Case 3
                strTableName = "TDSForm144_NonResidentTDSTransaction_" & strTaxYear
                If blnIsMySql = False Then
                    strSQL = "Select Distinct RTrim(Ltrim(DeducteeName)) as DName" & _
                            " From [" & strTableName & "]" & _
                            " Where AssesseeNo=" + lblAssesseeNo.Text + _
                            " And ReturnType='Original'"
                Else
                    strSQL = "Select Distinct RTrim(Ltrim(DeducteeName)) as DName" & _
                            " From `" & strTableName & "`" & _
                            " Where AssesseeNo=" + lblAssesseeNo.Text + _
                            " And ReturnType='Original'"
                End If
                If cboQuarter.SelectedIndex > 0 Then
                    strSQL = strSQL + " And Quarter ='" + cboQuarter.Text + "'"
                End If
                strSQL = strSQL + " Order by RTrim(Ltrim(DeducteeName))"
        End Select
        ' Index 0 is always "All". cboDeducteeName_SelectedIndexChanged and ShowDeducteeWiseDetail
        ' treat index 0 as no name filter.
        cboDeducteeName.Items.Clear()
        cboDeducteeName.Items.Add("All")
        If blnIsMySql = False Then
            Dim cmdDReader As SqlClient.SqlDataReader
            cmdDReader = Connect.GetReader(strSQL)
            While cmdDReader.Read
                ' A NULL name is read as "" and skipped, so "All" may be the only item.
                If CStr(IIf(IsDBNull(cmdDReader("DName")) = True, "", cmdDReader("DName"))) <> "" Then
                    cboDeducteeName.Items.Add(CStr(IIf(IsDBNull(cmdDReader("DName")) = True, "", cmdDReader("DName"))))
                End If
            End While
            cmdDReader.Close()
        Else
            Dim cmdDReaderMySQL As MySql.Data.MySqlClient.MySqlDataReader
            cmdDReaderMySQL = Connect.GetReaderMysql(strSQL)
            While cmdDReaderMySQL.Read
                If CStr(IIf(IsDBNull(cmdDReaderMySQL("DName")) = True, "", cmdDReaderMySQL("DName"))) <> "" Then
                    cboDeducteeName.Items.Add(CStr(IIf(IsDBNull(cmdDReaderMySQL("DName")) = True, "", cmdDReaderMySQL("DName"))))
                End If
            End While
            cmdDReaderMySQL.Close()
        End If

EX:
        Exit Sub
ER:
        Dim strError As String = "Error at frmETDSCorporateReport : " + "ShowDeducteeList "
        ClsError.LogError(strError)
        ClsError.ReportErrors()
        Resume EX
    End Sub

    Private Sub frmETDCorporateReport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ER

        ' Every table name ends in this year, so it must be set before any report runs. The hyphen
        ' becomes an underscore, e.g. "YYYY-YYYY" becomes "YYYY_YYYY".
        strTaxYear = lblFY.Text.Replace("-", "_")
        Me.MdiParent = MDIParent1
        ' The form copies its look from frmAssesseeIndex. The BackgroundImage of btnImage is the
        ' normal button face, and the MouseLeave handlers restore it later.
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        ' All three buttons start on the normal face, which the hover handlers swap out and back.
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportTDSExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' strAssesseeName is read once here, for both the label and the window title.
        lblDeductorName.Text = strAssesseeName
        ' The deductor name is added to the title so several open report windows can be told
        ' apart.
        Me.Text = Me.Text & "- " & strAssesseeName

EX:
        Exit Sub
ER:
        MsgBox("Error at frmETDSCorporateReport: frmETDCorporateReport_Load " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume EX
    End Sub

    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click
        ' Prints the grid as shown, with "GalreRen e-TDS" as the title argument.
        Call GalreRen_TDS.PrintSpreadSheet(Me.sprReport, "", "GalreRen e-TDS")
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnExportTDSExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnExportTDSExcel.Click
        ' Exports the grid as currently filled. An unfilled report exports only its headers.
        Call GalreRen_TDS.ExportSpreadsheetToExcel(sprReport)
    End Sub

    ''' <summary>
    ''' Payments of one deductee or all deductees, grouped by deductee and then by section, with one
    ''' total row per deductee.
    ''' </summary>
    Private Sub ShowDeducteeWiseDetail()
        On Error GoTo ER
        Dim drw As DataRow
        Dim strChallanID As String = ""
        Dim strSection As String = ""
        ' strDeducteeList holds the name of the deductee whose block is open. It starts as "" so
        ' the first row opens a block.
        Dim strDeducteeList As String = ""
        Dim strSQL As String
        ' The five sums cover every section of one deductee. A section change does not reset them,
        ' only a new deductee does.
        Dim dblTotalPaid, dbltotalTAXONINCOME, dblTotalTDSupaidtoyy, dblTOTALMONETARYITEM1, dblTOTALMONETARYITEM2 As Double
        ' blnSectionChange is raised by each deductee header and lowered by the section header
        ' that must follow it.
        Dim blnSectionChange As Boolean = False

        sprReport_Sheet1.RowCount = 0
        sprReport_Sheet1.RowCount = 100
        ' Eight columns and no name column: the deductee and the section are shown as full-width
        ' header rows above the payments.
        sprReport_Sheet1.ColumnCount = 8
        strSQL = ""
        Dim strTableName As String = ""
        Select Case cboReportOption.SelectedIndex
            Case 0
                If blnIsMySql = False Then
                    strTableName = "TDSForm138_SalaryTDSTransaction_" & strTaxYear & ""
                Else
                    ' For MySQL the backticks are part of strTableName itself. The FROM clauses
                    ' below therefore add no quoting, and CheckTableExist receives the quoted
                    ' name.
                    strTableName = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
                End If
            Case 1
                If blnIsMySql = False Then
                    strTableName = "TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & ""
                Else
                    strTableName = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
                End If
            Case 2
                If blnIsMySql = False Then
                    strTableName = "TDSForm138_SalaryTDSTransaction_" & strTaxYear & ""
                Else
                    strTableName = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
                End If
            Case 3
                If blnIsMySql = False Then
                    strTableName = "TDSForm144_NonResidentTDSTransaction_" & strTaxYear & ""
                Else
                    strTableName = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
                End If
        End Select
        ' The backticks are stripped before the existence check, so CheckTableExist receives the
        ' bare table name on both databases.
        If CheckTableExist(strTableName.Replace("`", "")) = True Then
            If blnIsMySql = False Then
                ' On SQL Server the bare name is bracketed here. On MySQL strTableName already
                ' carries its backticks, so the FROM clause adds nothing.
                strSQL = "Select Distinct TagedChallanID as ChallanID " & _
                              " From [" & strTableName & "]" & _
                              " Where AssesseeNo=" + lblAssesseeNo.Text + _
                              " And  ReturnType ='Original' And isnull(TagedChallanID,0) > 0 "
            Else
                strSQL = "Select Distinct TagedChallanID as ChallanID " & _
                              " From " & strTableName & _
                              " Where AssesseeNo=" + lblAssesseeNo.Text + _
                              " And  ReturnType ='Original' And ifnull(TagedChallanID,0) > 0 "
            End If

            If cboQuarter.SelectedIndex > 0 Then
                strSQL = strSQL + " And Quarter ='" + cboQuarter.Text + "'"
            End If
            strSQL = strSQL + " Order by TagedChallanID"

            ' This builds the same ID list as the other reports, but it is used in a single IN
            ' query that covers all challans rather than one query per challan.
            Dim dtbChallan As DataTable = Connect.GetTable(strSQL)
            strChallanID = ""
            For intRow As Integer = 0 To dtbChallan.Rows.Count - 1
                drw = dtbChallan.Rows(intRow)
                If strChallanID = "" Then
                    strChallanID = CStr(drw("ChallanID"))
                Else
                    strChallanID = strChallanID + ", " & CStr(drw("ChallanID"))
                End If
            Next
            dtbChallan.Dispose()
        End If

        'Formatting of Grid Cells
        Dim objCellNumber As New FarPoint.Win.Spread.CellType.NumberCellType
        objCellNumber.MaximumValue = 99999999999.99
        objCellNumber.MinimumValue = 0
        objCellNumber.DecimalPlaces = 2
        Dim objtext As New FarPoint.Win.Spread.CellType.TextCellType
        objtext.WordWrap = True
        objtext.MaxLength = "5000"
        Dim borders1 As New FarPoint.Win.LineBorder(Color.Black, 1, False, True, True, True)
        sprReport_Sheet1.ColumnHeader.Rows(0).Height = 30
        sprReport_Sheet1.ColumnHeader.Cells(0, 0).Text = "Date of Payment"
        sprReport_Sheet1.Columns(0).CellType = objtext
        sprReport_Sheet1.Columns(0).HorizontalAlignment = CellHorizontalAlignment.Center
        sprReport_Sheet1.Columns(0).Width = 100

        sprReport_Sheet1.ColumnHeader.Cells(0, 1).Text = "Amount Paid"
        sprReport_Sheet1.Columns(1).CellType = objCellNumber
        sprReport_Sheet1.Columns(1).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(1).Width = 100

        sprReport_Sheet1.ColumnHeader.Cells(0, 2).Text = "TDS Rate (%)"
        sprReport_Sheet1.Columns(2).CellType = objCellNumber
        sprReport_Sheet1.Columns(2).HorizontalAlignment = CellHorizontalAlignment.Center
        sprReport_Sheet1.Columns(2).Width = 100

        sprReport_Sheet1.ColumnHeader.Cells(0, 3).Text = "TDS"
        sprReport_Sheet1.Columns(3).CellType = objCellNumber
        sprReport_Sheet1.Columns(3).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(3).Width = 100

        sprReport_Sheet1.ColumnHeader.Cells(0, 4).Text = "Surcharge"
        sprReport_Sheet1.Columns(4).CellType = objCellNumber
        sprReport_Sheet1.Columns(4).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(4).Width = 100

        sprReport_Sheet1.ColumnHeader.Cells(0, 5).Text = "Edu. Cess"
        sprReport_Sheet1.Columns(5).CellType = objCellNumber
        sprReport_Sheet1.Columns(5).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(5).Width = 100

        sprReport_Sheet1.ColumnHeader.Cells(0, 6).Text = "Total TDS"
        sprReport_Sheet1.Columns(6).CellType = objCellNumber
        sprReport_Sheet1.Columns(6).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(6).Width = 100

        ' For TCS only the last column's caption changes. The TDS and Total TDS captions stay the
        ' same for every option.
        If cboReportOption.Text = "TCS" Then
            sprReport_Sheet1.ColumnHeader.Cells(0, 7).Text = "Amt. + TCS"
        Else
            sprReport_Sheet1.ColumnHeader.Cells(0, 7).Text = "Amount After TDS"
        End If
        sprReport_Sheet1.Columns(7).CellType = objCellNumber
        sprReport_Sheet1.Columns(7).HorizontalAlignment = CellHorizontalAlignment.Right
        sprReport_Sheet1.Columns(7).Width = 100

        ' The headers are laid out even when there is nothing to show. The data query runs only
        ' with at least one challan.
        If strChallanID = "" Then Exit Sub
        sprReport.Visible = True

        ' Salary is the only option that reads EmployeeName. Every other option, TCS included,
        ' filters and sorts on DeducteeName.
        If cboReportOption.SelectedIndex = 0 Then 'For Salary
            If blnIsMySql = False Then
                ' The EmployeeName alias supplies the DeducteeName column that the loop uses for
                ' the block comparison and the header text.
                strSQL = "Select *,EmployeeName as DeducteeName " & _
                            " From [" & strTableName & "]" & _
                            " Where AssesseeNo=" + lblAssesseeNo.Text + _
                            " And ReturnType='Original' " & _
                            "And TagedChallanID IN (" & strChallanID & ")"
            Else
                strSQL = "Select *,EmployeeName as DeducteeName " & _
                           " From " & strTableName & _
                           " Where AssesseeNo=" + lblAssesseeNo.Text + _
                           " And ReturnType='Original' " & _
                           "And TagedChallanID IN (" & strChallanID & ")"
            End If

            If cboQuarter.SelectedIndex > 0 Then
                strSQL = strSQL + " And Quarter ='" + cboQuarter.Text + "'"
            End If
            ' The name is compared trimmed on both sides, the same way ShowDeducteeList built the
            ' list. Quotes are doubled so a name like O'Neil still matches.
            If cboDeducteeName.SelectedIndex > 0 Then
                strSQL = strSQL + " And RTrim(Ltrim(EmployeeName)) ='" + cboDeducteeName.Text.Replace("'", "''") + "'"
            End If
            ' Rows must arrive grouped by name, then section. The loop below opens a new block
            ' each time either value changes.
            If blnIsMySql = False Then
                strSQL = strSQL + " Order By EmployeeName,TDSSection,Convert(smalldatetime,PaymentDate,103)"
            Else
                strSQL = strSQL + " Order By EmployeeName,TDSSection,str_to_date(PaymentDate,'%d/%m/%Y')"
            End If
        Else
            If blnIsMySql = False Then
                strSQL = "Select *  " & _
                            "From [" & strTableName & "]" & _
                            " Where AssesseeNo=" + lblAssesseeNo.Text + _
                            " And ReturnType='Original' " & _
                            "And TagedChallanID IN (" & strChallanID & ")"
            Else
                strSQL = "Select *  " & _
                           "From " & strTableName & _
                           " Where AssesseeNo=" + lblAssesseeNo.Text + _
                           " And ReturnType='Original' " & _
                           "And TagedChallanID IN (" & strChallanID & ")"
            End If

            If cboQuarter.SelectedIndex > 0 Then
                strSQL = strSQL + " And Quarter ='" + cboQuarter.Text + "'"
            End If

            If cboDeducteeName.SelectedIndex > 0 Then
                strSQL = strSQL + " And RTrim(Ltrim(DeducteeName)) ='" + cboDeducteeName.Text.Replace("'", "''") + "'"
            End If
            If blnIsMySql = False Then
                strSQL = strSQL + " Order By DeducteeName,TDSSection,Convert(smalldatetime,PaymentDate,103)"
            Else
                strSQL = strSQL + " Order By DeducteeName,TDSSection,str_to_date(PaymentDate,'%d/%m/%Y')"
            End If
        End If
        ' The payments of every selected deductee come back in one table, already ordered for the
        ' grouping loop below.
        Dim dtbDetail As DataTable = Connect.GetTable(strSQL)

        ' The sums are zeroed once here and again after each deductee's total.
        dblTotalPaid = 0
        dbltotalTAXONINCOME = 0
        dblTotalTDSupaidtoyy = 0
        dblTOTALMONETARYITEM1 = 0
        dblTOTALMONETARYITEM2 = 0

        Dim intSheetRow As Integer = 0
        For intRow As Integer = 0 To dtbDetail.Rows.Count - 1
            drw = dtbDetail.Rows(intRow)
            If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
            sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
            ' The name is compared as stored, with NULL read as "", so a new block starts whenever
            ' it differs from the previous row's name.
            If strDeducteeList <> CStr(IIf(IsDBNull(drw("DeducteeName")) = True, "", drw("DeducteeName"))) Then
                ' No total is written before the first deductee, whose header sits at row 0. After
                ' that, each total goes in the current row and two rows are skipped, which leaves
                ' one blank row before the next deductee header.
                If intSheetRow > 1 Then
                    ' For example, a first deductee with one section and two payments uses rows 0
                    ' to 3. Its total goes at row 4, row 5 stays blank, and the next deductee's
                    ' header lands at row 6.
                    InsertTotal(intSheetRow, dblTotalPaid, dbltotalTAXONINCOME, dblTotalTDSupaidtoyy, dblTOTALMONETARYITEM1, dblTOTALMONETARYITEM2)

                    dblTotalPaid = 0
                    dbltotalTAXONINCOME = 0
                    dblTotalTDSupaidtoyy = 0
                    dblTOTALMONETARYITEM1 = 0
                    dblTOTALMONETARYITEM2 = 0
                    intSheetRow = intSheetRow + 2
                    ' The header and section paths grow the sheet by four rows at a time, ahead of
                    ' the rows still to come. The per-payment check adds one.
                    If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 4
                End If
                ' Only the deductee header gets the border. Section headers are bold and centred
                ' but have no border.
                sprReport_Sheet1.Rows.Get(intSheetRow).Border = borders1
                ' The header shows the name followed by the PAN in square brackets, in the form
                ' "Deductee Name - name [PAN]".
                sprReport_Sheet1.Cells(intSheetRow, 0).Text = "Deductee Name - " & CStr(IIf(IsDBNull(drw("DeducteeName") + " [" + drw("PAN") + "]") = True, "", (drw("DeducteeName") + " [" + drw("PAN") + "]")))
                ' strDeducteeList keeps the raw name rather than the header text, so the
                ' comparison above matches on the next row of the same deductee.
                strDeducteeList = CStr(IIf(IsDBNull(drw("DeducteeName")) = True, "", drw("DeducteeName")))
                sprReport_Sheet1.Cells(intSheetRow, 0).ColumnSpan = 8
                sprReport_Sheet1.Cells(intSheetRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                sprReport_Sheet1.Rows.Get(intSheetRow).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)
                blnSectionChange = True
                intSheetRow = intSheetRow + 1
                If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 4
            End If
            ' blnSectionChange forces a section header under every new deductee, even when the
            ' section matches the previous deductee's last one.
            If strSection <> CStr(IIf(IsDBNull(drw("TDSSection")) = True, "", drw("TDSSection"))) Or blnSectionChange = True Then
                blnSectionChange = False
                sprReport_Sheet1.Cells(intSheetRow, 0).Text = "Section - " & CStr(IIf(IsDBNull(drw("TDSSection")) = True, "", drw("TDSSection")))
                ' strSection keeps the raw section text, so consecutive payments of one section
                ' under one deductee share a single header.
                strSection = CStr(IIf(IsDBNull(drw("TDSSection")) = True, "", drw("TDSSection")))

                sprReport_Sheet1.Rows.Get(intSheetRow).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)
                sprReport_Sheet1.Cells(intSheetRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                sprReport_Sheet1.Cells(intSheetRow, 0).ColumnSpan = 8
                intSheetRow = intSheetRow + 1
                If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
                    sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 4
            End If

            sprReport_Sheet1.Cells(intSheetRow, 0).Text = CStr(IIf(IsDBNull(drw("PaymentDate")) = True, "", drw("PaymentDate")))

            ' The amount is stored as text, and a NULL becomes "". Val turns that into 0 for the
            ' running total.
            sprReport_Sheet1.Cells(intSheetRow, 1).Value = CStr(IIf(IsDBNull(drw("AmountPaid")) = True, "", (drw("AmountPaid"))))
            dblTotalPaid = dblTotalPaid + Val(sprReport_Sheet1.Cells(intSheetRow, 1).Value)
            ' This mirrors the rate rule in ShowChallanDetailsReport2, so TCS rows show a rate
            ' here too.
            If cboReportOption.SelectedIndex > 0 Then
                If Val(IIf(IsDBNull(drw("ManualRate")) = True, 0, drw("ManualRate"))) > 0 Then
                    sprReport_Sheet1.Cells(intSheetRow, 2).Value = Val(IIf(IsDBNull(drw("ManualRate")) = True, 0, drw("ManualRate")))
                Else
                    sprReport_Sheet1.Cells(intSheetRow, 2).Value = Val(IIf(IsDBNull(drw("Rate")) = True, 0, drw("Rate")))
                End If

            End If
            ' TDS, surcharge, cess and total TDS are read with NULL as 0, and each value is added
            ' to its deductee sum from the cell just written.
            sprReport_Sheet1.Cells(intSheetRow, 3).Value = Val(IIf(IsDBNull(drw("TDS")) = True, 0, drw("TDS")))
            dbltotalTAXONINCOME = dbltotalTAXONINCOME + Val(sprReport_Sheet1.Cells(intSheetRow, 3).Value)
            sprReport_Sheet1.Cells(intSheetRow, 4).Value = Val(IIf(IsDBNull(drw("Surcharge")) = True, 0, drw("Surcharge")))
            ' These sums reach InsertTotal in parameter order: amount paid, TDS, surcharge, edu.
            ' cess, total TDS.
            dblTotalTDSupaidtoyy = dblTotalTDSupaidtoyy + Val(sprReport_Sheet1.Cells(intSheetRow, 4).Value)
            sprReport_Sheet1.Cells(intSheetRow, 5).Value = Val(IIf(IsDBNull(drw("EduCess")) = True, 0, drw("EduCess")))
            dblTOTALMONETARYITEM1 = dblTOTALMONETARYITEM1 + Val(sprReport_Sheet1.Cells(intSheetRow, 5).Value)
            sprReport_Sheet1.Cells(intSheetRow, 6).Value = Val(IIf(IsDBNull(drw("TotalTDS")) = True, 0, drw("TotalTDS")))
            dblTOTALMONETARYITEM2 = dblTOTALMONETARYITEM2 + Val(sprReport_Sheet1.Cells(intSheetRow, 6).Value)
            If cboReportOption.Text = "TCS" Then
                ' For TCS, column 7 is recomputed from the two cells, so 5000 paid plus 50 total
                ' TCS shows 5050. Column 7 is not added to any sum.
                sprReport_Sheet1.Cells(intSheetRow, 7).Value = Val(sprReport_Sheet1.Cells(intSheetRow, 1).Value) + Val(sprReport_Sheet1.Cells(intSheetRow, 6).Value)
            Else
                sprReport_Sheet1.Cells(intSheetRow, 7).Value = Val(IIf(IsDBNull(drw("AmtAfterTDS")) = True, 0, drw("AmtAfterTDS")))
            End If

            intSheetRow = intSheetRow + 1
        Next

        ' A total row is always written, even when no detail rows came back. In that case it lands
        ' at row 0 with zeros.
        If intSheetRow >= sprReport_Sheet1.RowCount - 1 Then _
            sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 4
        ' This closes the last deductee, since no later name change would write its total.
        InsertTotal(intSheetRow, dblTotalPaid, dbltotalTAXONINCOME, dblTotalTDSupaidtoyy, dblTOTALMONETARYITEM1, dblTOTALMONETARYITEM2)

EX:
        Exit Sub
ER:
        Dim strError As String = "Error at frmETDSCorporateReport: " + "ShowDeducteeWiseDetail "
        ClsError.LogError(strError)
        ClsError.ReportErrors()
        Resume EX
    End Sub
    ''' <summary>
    ''' Writes one deductee's total row. The rate column and the last column are left blank. The
    ''' label is not spanned, so it stays within column 0.
    ''' </summary>
    Private Sub InsertTotal(ByVal intRow As Integer, ByVal dblTotalAmtPaid As Double, ByVal dblTotalIncomeTax As Double, _
                                ByVal dblTotalSurcharge As Double, ByVal dblTotalEduCess As Double, ByVal dblTotalTDS As Double)

        ' InsertTotal has no handler of its own, so an error here passes to
        ' ShowDeducteeWiseDetail's ER, which logs it and ends that report.
        Dim borders As New FarPoint.Win.LineBorder(Color.Black, 1, False, True, True, True)

        sprReport_Sheet1.Rows.Get(intRow).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)

        sprReport_Sheet1.Rows.Get(intRow).Border = borders
        ' The row gets the same bold font, border and grey fill as the other total rows on this
        ' form.
        sprReport_Sheet1.Rows(intRow).BackColor = Color.FromArgb(224, 224, 224)
        sprReport_Sheet1.Cells(intRow, 0).Text = "Total as per TDS Transaction"
        ' Column 1 receives the amount-paid sum, which was built with Val from the values the
        ' payment rows wrote.
        sprReport_Sheet1.Cells(intRow, 1).Value = dblTotalAmtPaid
        sprReport_Sheet1.Cells(intRow, 3).Value = dblTotalIncomeTax
        sprReport_Sheet1.Cells(intRow, 4).Value = dblTotalSurcharge
        sprReport_Sheet1.Cells(intRow, 5).Value = dblTotalEduCess
        sprReport_Sheet1.Cells(intRow, 6).Value = dblTotalTDS
    End Sub

    ''' <summary>
    ''' Clearing the list sets the index to -1, and the guard skips that. Picking "All" (index 0)
    ''' shows every deductee.
    ''' </summary>
    Private Sub cboDeducteeName_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboDeducteeName.SelectedIndexChanged
        ' Each new selection rebuilds the whole sheet from the database, with index 0 meaning
        ' every deductee.
        If cboDeducteeName.SelectedIndex >= 0 Then
            Call ShowDeducteeWiseDetail()
        End If
    End Sub

    ''' <summary>
    ''' Hover and leave swap the button image between the two images of frmAssesseeIndex.btnImage.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnClose.MouseHover
        ' Image holds the hover face. The matching MouseLeave handler puts back BackgroundImage,
        ' the face that Load set.
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnExportTDSExcel_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnExportTDSExcel.MouseHover
        btnExportTDSExcel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnExportTDSExcel_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnExportTDSExcel.MouseLeave
        btnExportTDSExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
End Class
