' Rebuilds and shows a per-PAN tax summary for one assessee in two stages. First it clears the
' assessee's rows in TDS_TDSSummary. It then refills them with up to sixteen grouped Insert…Select
' statements, one per form and quarter, each reading its Original/Revised choice from
' sprStatus_Sheet1 and its source table from the year in frmAssesseeIndex.cboFY. Next it reads the
' rows back sorted by PAN and writes them into sprReport_Sheet1, adding a grey Total row after
' each PAN's block and merging the PAN and name cells over that block. The delete must run before
' the inserts, and every insert before the read-back, because the grid shows whatever the table
' holds at that moment.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmETDSReport
    Inherits Form

#Region "Summary Reports"
    ''' <summary>
    ''' Rebuilds TDS_TDSSummary for the current assessee from the 24Q, 26Q, 27Q and 27EQ quarters
    ''' saved in the year tables of the year chosen in frmAssesseeIndex. It then lists those rows
    ''' in sprReport with one grey subtotal row per PAN.
    ''' </summary>
    Private Sub NormalTDSSummaryReport()
        Dim strSql As String
        Dim rsTemp As DataTable
        ' lngCntr is the next grid row to write and counts both detail rows and inserted Total
        ' rows. lngCntr1 only walks the rows of the DataTable, so the two drift apart by one for
        ' every Total row placed.
        Dim lngCntr As Integer
        Dim lngCntr1 As Integer
        Dim strPAN As String
        Dim strDeducteeName As String
        ' lngPANStartRow is the first grid row of the PAN block being built, and later the anchor
        ' for its merged cells. lngPANEndRow only serves as the loop variable when a block's
        ' amounts are summed.
        Dim lngPANStartRow As Long
        Dim lngPANEndRow As Long
        ' Every variable on these two lines is a Double, whatever its prefix says. The first pair
        ' holds the subtotal for each finished PAN block inside the main loop, and the second pair
        ' holds the subtotal for the last block after the loop.
        Dim intTotPaymentMade, intTotTDSDeducted As Double
        Dim intTotPymntMade, intTotTDSDed As Double

        ' Any runtime error, whether from SQL execution or grid access, jumps to Err_Handler.
        ' There it is logged and reported, and the method then leaves through Exit_Handler without
        ' showing a partial message of its own.
        On Error GoTo Err_Handler
        ' In the standard edition the user gets a message, and the grid and its print and export
        ' buttons are disabled. The summary is still rebuilt below, so the table and grid contents
        ' are refreshed either way.
        If blnETDSStandard = True Then
            MsgBox("This Features is available only in TaxPro e-TDS Professional and TaxPro e-TDS Corporate." & vbCrLf & _
                   "Contact Northwind Tax Solutions - 0000-0000000, +00 0000000000") : sprReport.Enabled = False : btnPreviewPrint.Enabled = False : btnExportToExcel.Enabled = False
        End If
        ' Only one of the two report grids is shown at a time, so the section-wise grid is hidden
        ' while this summary is displayed.
        sprReport.Visible = True : sprSectionWiseReport.Visible = False
        ' Removing the assessee's old summary rows first means a repeat run does not stack a
        ' second copy of every group on top of the last one. Rows of other assessees are left
        ' alone. The number is spliced in unquoted, so the label must hold a plain number for the
        ' statement to parse.
        strSql = "Delete From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text
        RunSql(strSql)

        Dim strStatus As String

        'For 24Q - Q1

        Dim tblName As String = ""
        ' An empty status means neither box is ticked for this form and quarter, and the whole
        ' block is skipped.
        strStatus = ""
        ' sprStatus_Sheet1 keeps two rows per form and one column per quarter: rows 0/1 for 24Q,
        ' 2/3 for 26Q, 4/5 for 27Q and 6/7 for 27EQ, and columns 2 to 5 for Q1 to Q4. The odd row
        ' means Revised and the even row means Original. Revised is tested first, so it wins when
        ' both are ticked; for example, cells (1,2) and (0,2) both true gives "Revised" for 24Q
        ' Q1.
        If sprStatus_Sheet1.Cells(1, 2).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 2).Value = True Then
            strStatus = "Original"
        End If
        ' Each form keeps one table per year (the year text as it stands, hyphen and all), the
        ' quarter in its Quarter column.
        tblName = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Both a chosen status and an existing year table are needed. A year with no table for a
        ' form contributes no rows instead of failing on a missing table. Because And does not
        ' short-circuit, CheckTableExist runs even when no status is ticked, but the block is
        ' still skipped.
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            ' blnIsMySql picks the SQL dialect. The two branches differ only in identifier quoting
            ' (brackets or backticks) and the null function (Isnull or Ifnull).
            If blnIsMySql = False Then
                ' One summary row is produced per PAN, employee name, return type and section
                ' within this quarter and status, with AmountPaid and TotalTDS summed. For
                ' example, two transactions for one PAN under one section with 10000 and 5000 paid
                ' and 1000 and 500 deducted become one row of 15000 and 1500. The employee name
                ' goes into DeducteeName, and the quarter and form number are constants.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q'" & _
                " From [" & tblName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strStatus & "'" & _
                " And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
            Else
                ' This is the MySQL form of the same statement. Backticks quote the year table
                ' name, and Ifnull plays the role of Isnull, so the rows produced match the other
                ' branch.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q'" & _
                " From `" & tblName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strStatus & "'" & _
                " And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
            End If
            ' Exactly one of the two statements built above is run for 24Q Q1. Its rows join
            ' whatever earlier blocks have already inserted for this assessee.
            RunSql(strSql)
        End If


        'For 24Q - Q2
        strStatus = ""
        ' The salary table name is rebuilt to the same value as for Q1. Each quarter block is
        ' therefore self-contained and can be reordered or removed on its own.
        tblName = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 3 of rows 0 and 1 holds the 24Q second-quarter choice, with Revised again taking
        ' precedence.
        If sprStatus_Sheet1.Cells(1, 3).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 3).Value = True Then
            strStatus = "Original"
        End If
        ' The quarter is again skipped when no return type is ticked or the year's salary table is
        ' absent.
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted , '24Q'" & _
                " From [" & tblName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strStatus & "'" & _
                " And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                ' In this block RunSql is called inside each branch rather than after the If. The
                ' effect is the same single insert for the quarter.
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted , '24Q'" & _
                " From `" & tblName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strStatus & "'" & _
                " And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        'For 24Q - Q3
        strStatus = ""
        tblName = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 4 of rows 0 and 1 holds the 24Q third-quarter choice.
        If sprStatus_Sheet1.Cells(1, 4).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 4).Value = True Then
            strStatus = "Original"
        End If
        ' Apart from the quarter literal 'Q3', the filters and grouping match the Q1 statement.
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q'" & _
                " From [" & tblName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "'" & _
                " And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q'" & _
                " From `" & tblName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "'" & _
                " And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
            End If
            ' One insert runs for 24Q Q3, whichever dialect branch built it.
            RunSql(strSql)
        End If

        'For 24Q - Q4
        strStatus = ""
        tblName = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 5 of rows 0 and 1 holds the 24Q fourth-quarter choice, the last salary quarter.
        If sprStatus_Sheet1.Cells(1, 5).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 5).Value = True Then
            strStatus = "Original"
        End If
        ' Lower-case isnull and ifnull in the statements below behave the same as the capitalised
        ' forms, since both databases match function names without regard to case.
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q'" & _
                " From [" & tblName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strStatus & "'" & _
                " And isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q'" & _
                " From `" & tblName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strStatus & "'" & _
                " And ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
            End If
            RunSql(strSql)
        End If

        'For 26Q - Q1
        strStatus = ""
        ' The 26Q blocks read the non-salary transaction table for the same year. Unlike the
        ' salary table, it names its person column DeducteeName rather than EmployeeName.
        tblName = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Rows 2 and 3 of the status grid belong to 26Q: row 3 means Revised and row 2 means
        ' Original, in column 2 for Q1.
        If sprStatus_Sheet1.Cells(3, 2).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 2).Value = True Then
            strStatus = "Original"
        End If
        ' As with the salary form, a missing year table or an unticked quarter adds nothing.
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            If blnIsMySql = False Then
                ' The section is kept in TDSSection and the tax in TotalTDS, as for 24Q.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q'" & _
                " From [" & tblName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strStatus & "'" & _
                " And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            Else
                ' The MySQL form of the 26Q Q1 insert groups by DeducteeName, tagging each row
                ' '26Q' and 'Q1'.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q'" & _
                " From `" & tblName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strStatus & "'" & _
                " And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            End If
            ' This single insert adds the 26Q Q1 groups to the summary table.
            RunSql(strSql)
        End If

        'For 26Q - Q2
        strStatus = ""
        tblName = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 3 of rows 2 and 3 holds the 26Q second-quarter choice.
        If sprStatus_Sheet1.Cells(3, 3).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 3).Value = True Then
            strStatus = "Original"
        End If
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q'" & _
                " From [" & tblName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strStatus & "'" & _
                " And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                ' As in the 24Q Q2 block, the insert runs inside the branch that built it.
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q'" & _
                " From `" & tblName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strStatus & "'" & _
                " And IFNULL(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And IFNULL(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        'For 26Q - Q3
        strStatus = ""
        tblName = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 4 of rows 2 and 3 holds the 26Q third-quarter choice.
        If sprStatus_Sheet1.Cells(3, 4).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 4).Value = True Then
            strStatus = "Original"
        End If
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q'" & _
                " From [" & tblName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "'" & _
                " And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q'" & _
                " From `" & tblName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "'" & _
                " And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            End If
            RunSql(strSql)
        End If

        'For 26Q - Q4
        strStatus = ""
        tblName = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 5 of rows 2 and 3 holds the 26Q fourth-quarter choice.
        If sprStatus_Sheet1.Cells(3, 5).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 5).Value = True Then
            strStatus = "Original"
        End If
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q'" & _
                " From [" & tblName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strStatus & "'" & _
                " And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q'" & _
                " From `" & tblName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strStatus & "'" & _
                " And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            End If
            RunSql(strSql)
        End If

        'For 27Q - Q1
        strStatus = ""
        ' The 27Q blocks read the non-resident transaction table, with the same columns and
        ' filters as 26Q and the form tag '27Q'.
        tblName = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Rows 4 and 5 of the status grid belong to 27Q, row 5 meaning Revised; column 2 is Q1.
        If sprStatus_Sheet1.Cells(5, 2).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 2).Value = True Then
            strStatus = "Original"
        End If
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            If blnIsMySql = False Then
                ' Null-safe checks keep rows without a usable PAN out of the summary. A null PAN
                ' becomes '' and is excluded with the placeholder values. A null UpdationMode also
                ' becomes '' and is kept, whereas a bare NOT IN on a null would drop it. Only rows
                ' marked 'Delete' are left out.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q'" & _
                " From [" & tblName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strStatus & "'" & _
                " And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q'" & _
                " From `" & tblName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strStatus & "'" & _
                " And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            End If
            RunSql(strSql)
        End If

        'For 27Q - Q2
        strStatus = ""
        tblName = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 3 of rows 4 and 5 holds the 27Q second-quarter choice.
        If sprStatus_Sheet1.Cells(5, 3).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 3).Value = True Then
            strStatus = "Original"
        End If
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q'" & _
                " From [" & tblName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strStatus & "'" & _
                " And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q'" & _
                " From `" & tblName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strStatus & "'" & _
                " And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        'For 27Q - Q3
        strStatus = ""
        tblName = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 4 of rows 4 and 5 holds the 27Q third-quarter choice.
        If sprStatus_Sheet1.Cells(5, 4).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 4).Value = True Then
            strStatus = "Original"
        End If
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q'" & _
                " From [" & tblName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "'" & _
                " And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q'" & _
                " From `" & tblName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "'" & _
                " And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            End If
            RunSql(strSql)
        End If

        'For 27Q - Q4
        strStatus = ""
        tblName = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 5 of rows 4 and 5 holds the 27Q fourth-quarter choice.
        If sprStatus_Sheet1.Cells(5, 5).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 5).Value = True Then
            strStatus = "Original"
        End If
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q'" & _
                " From [" & tblName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strStatus & "'" & _
                " And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q'" & _
                " From `" & tblName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strStatus & "'" & _
                " And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            End If
            RunSql(strSql)
        End If


        'For 27EQ - Q1
        strStatus = ""
        ' The 27EQ blocks read the collection transaction table for the year, and rows 6 and 7 of
        ' the status grid govern them.
        tblName = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Row 7 means Revised and row 6 means Original, in column 2 for Q1.
        If sprStatus_Sheet1.Cells(7, 2).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 2).Value = True Then
            strStatus = "Original"
        End If
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            If blnIsMySql = False Then
                ' For 27EQ, the collection code is stored in SectionCode and the tax collected in
                ' TotalTDSDeducted. That column therefore holds tax collected for these rows and
                ' tax deducted for all the others.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ'" & _
                " From [" & tblName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And  ReturnType='" & strStatus & "'" & _
                " And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ'" & _
                " From `" & tblName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And  ReturnType='" & strStatus & "'" & _
                " And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            End If
            RunSql(strSql)
        End If

        'For 27EQ - Q2
        strStatus = ""
        tblName = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 3 of rows 6 and 7 holds the 27EQ second-quarter choice.
        If sprStatus_Sheet1.Cells(7, 3).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 3).Value = True Then
            strStatus = "Original"
        End If
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ'" & _
                " From [" & tblName & "]  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strStatus & "'" & _
                " And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ'" & _
                " From `" & tblName & "`  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strStatus & "'" & _
                " And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        'For 27EQ - Q3
        strStatus = ""
        tblName = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 4 of rows 6 and 7 holds the 27EQ third-quarter choice.
        If sprStatus_Sheet1.Cells(7, 4).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 4).Value = True Then
            strStatus = "Original"
        End If
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ'" & _
                " From [" & tblName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "'" & _
                " And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ'" & _
                " From `" & tblName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "'" & _
                " And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            End If
            RunSql(strSql)
        End If

        'For 27EQ - Q4
        strStatus = ""
        tblName = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 5 of rows 6 and 7 holds the 27EQ fourth-quarter choice, the last of the sixteen
        ' possible inserts.
        If sprStatus_Sheet1.Cells(7, 5).Value = True Then
            strStatus = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 5).Value = True Then
            strStatus = "Original"
        End If
        If strStatus <> "" And CheckTableExist(tblName) = True Then
            If blnIsMySql = False Then
                ' The Order By inside these inserts does not fix the report order. The read-back
                ' query below sorts the rows again on its own.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ'" & _
                " From [" & tblName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strStatus & "'" & _
                " And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ'" & _
                " From `" & tblName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strStatus & "'" & _
                " And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
            End If
            RunSql(strSql)
        End If


        ' Sorting by PAN first keeps each PAN's rows contiguous, which the subtotal loop relies
        ' on, since it closes a block as soon as the PAN changes. Within a PAN, rows then follow
        ' name, form, quarter, return type and section.
        strSql = "Select PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode, TotalPaymentMade,TotalTDSDeducted " & _
                 " From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text & " Order By PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode "
        ' rsTemp holds every summary row just inserted for the assessee, across all forms and
        ' quarters.
        rsTemp = GetTable(strSql)
        lngCntr = 0
        ' Setting RowCount to 0 first discards cells, spans and colours left by a previous run.
        ' The grid is then regrown to 1000 blank rows as a starting size.
        sprReport_Sheet1.RowCount = 0
        sprReport_Sheet1.RowCount = 1000
        ' ReadOnly mode stops users from editing the report cells. The subtotals are computed once
        ' here and would not follow any edits.
        sprReport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        ' An empty strPAN together with lngCntr 0 ensures the first data row never triggers a
        ' Total row before anything has been written.
        strPAN = ""
        strDeducteeName = ""
        lngPANStartRow = 0
        ' lngCntr1 is an Integer, so it can index every row of the result.
        For lngCntr1 = 0 To rsTemp.Rows.Count - 1
            ' The grid gains one row whenever the write position reaches its last row. A Total row
            ' and a detail row may both be written in one pass, so this check is repeated before
            ' each write.
            If lngCntr >= sprReport_Sheet1.RowCount - 1 Then
                sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
            End If
            ' A PAN change, when something has already been written, closes the previous block.
            ' For example, PAN A on grid rows 0 to 2 followed by PAN B puts A's Total on row 3 and
            ' starts B on row 4. Only the PAN is compared, so one PAN with different names stays
            ' one block, and the Total row shows the last name seen.
            If Not strPAN = rsTemp.Rows(lngCntr1).Item("PAN").ToString And Not lngCntr = 0 Then
                ' The Total row repeats the PAN and name of the block it closes, because the
                ' merged cells above stop just short of it.
                sprReport_Sheet1.Cells(lngCntr, 0).Text = strPAN
                sprReport_Sheet1.Cells(lngCntr, 1).Text = strDeducteeName
                ' The "Total" label spans columns 2 to 6, the form, quarter, return type and
                ' section columns plus the unused column 6, leaving columns 7 and 8 for the sums.
                sprReport_Sheet1.Cells(lngCntr, 2).ColumnSpan = 5
                sprReport_Sheet1.Cells(lngCntr, 2).Text = "Total"
                ' The light grey background marks subtotal rows apart from detail rows in the
                ' displayed grid.
                sprReport_Sheet1.Rows(lngCntr).BackColor = Color.FromArgb(224, 224, 224)
                ' The span equals the number of detail rows in the block. In the example above it
                ' is 3 - 0 = 3, so PAN and name merge over rows 0 to 2 but not over the Total row.
                sprReport_Sheet1.Cells(lngPANStartRow, 0).RowSpan = lngCntr - lngPANStartRow
                sprReport_Sheet1.Cells(lngPANStartRow, 1).RowSpan = lngCntr - lngPANStartRow
                intTotPaymentMade = 0
                intTotTDSDeducted = 0
                ' The block's amounts are summed back out of the grid rather than the DataTable.
                ' With paid amounts 10000, 5000 and 2500 on rows 0 to 2, the Total row gets 17500.
                For lngPANEndRow = lngPANStartRow To lngCntr - 1
                    intTotPaymentMade = intTotPaymentMade + Val(sprReport_Sheet1.Cells(lngPANEndRow, 7).Value)
                    intTotTDSDeducted = intTotTDSDeducted + Val(sprReport_Sheet1.Cells(lngPANEndRow, 8).Value)
                Next
                sprReport_Sheet1.Cells(lngCntr, 7).Value = intTotPaymentMade
                sprReport_Sheet1.Cells(lngCntr, 8).Value = intTotTDSDeducted
                ' The write position moves past the Total row, and the next PAN's block begins
                ' right after it.
                lngCntr = lngCntr + 1
                lngPANStartRow = lngCntr
            End If

            If lngCntr >= sprReport_Sheet1.RowCount - 1 Then
                sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
            End If
            ' strPAN and strDeducteeName always hold the last written row's PAN and name. This is
            ' what the next break test compares against and what the final Total row prints.
            sprReport_Sheet1.Cells(lngCntr, 0).Text = rsTemp.Rows(lngCntr1).Item("PAN").ToString
            strPAN = rsTemp.Rows(lngCntr1).Item("PAN").ToString
            sprReport_Sheet1.Cells(lngCntr, 1).Text = rsTemp.Rows(lngCntr1).Item("DeducteeName").ToString
            strDeducteeName = rsTemp.Rows(lngCntr1).Item("DeducteeName").ToString
            ' Columns 2 to 5 take the form, quarter, return type and section. Column 6 is never
            ' filled, and columns 7 and 8 take the amounts.
            sprReport_Sheet1.Cells(lngCntr, 2).Text = rsTemp.Rows(lngCntr1).Item("FormNo").ToString
            sprReport_Sheet1.Cells(lngCntr, 3).Text = rsTemp.Rows(lngCntr1).Item("Quarter").ToString
            sprReport_Sheet1.Cells(lngCntr, 4).Text = rsTemp.Rows(lngCntr1).Item("ReturnType").ToString
            sprReport_Sheet1.Cells(lngCntr, 5).Text = rsTemp.Rows(lngCntr1).Item("SectionCode").ToString
            ' The amounts go in as text from ToString. The subtotal loops parse them back with
            ' Val, so their text form must start with the number.
            sprReport_Sheet1.Cells(lngCntr, 7).Text = rsTemp.Rows(lngCntr1).Item("TotalPaymentMade").ToString
            sprReport_Sheet1.Cells(lngCntr, 8).Text = rsTemp.Rows(lngCntr1).Item("TotalTDSDeducted").ToString
            ' Each DataTable row takes exactly one grid row.
            lngCntr = lngCntr + 1
        Next
        ' The loop only writes a Total row when the next PAN arrives, so the last PAN's block is
        ' closed here after the loop.
        If lngCntr >= sprReport_Sheet1.RowCount - 1 Then
            sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
        End If
        ' With an empty result the loop never runs. A Total row with a blank PAN and name, zero
        ' spans and zero sums is then written at row 0.
        sprReport_Sheet1.Cells(lngCntr, 0).Text = strPAN
        sprReport_Sheet1.Cells(lngCntr, 1).Text = strDeducteeName
        sprReport_Sheet1.Cells(lngCntr, 2).ColumnSpan = 5
        sprReport_Sheet1.Cells(lngCntr, 2).Text = "Total"
        sprReport_Sheet1.Rows(lngCntr).BackColor = Color.FromArgb(224, 224, 224)
        ' The spans and sums for the last block work the same way as inside the loop, using the
        ' second pair of total variables.
        sprReport_Sheet1.Cells(lngPANStartRow, 0).RowSpan = lngCntr - lngPANStartRow
        sprReport_Sheet1.Cells(lngPANStartRow, 1).RowSpan = lngCntr - lngPANStartRow
        intTotPymntMade = 0
        intTotTDSDed = 0
        ' When no detail row exists, the range runs from lngPANStartRow to one less, so the loop
        ' body is skipped and the totals stay 0.
        For lngPANEndRow = lngPANStartRow To lngCntr - 1
            intTotPymntMade = intTotPymntMade + Val(sprReport_Sheet1.Cells(lngPANEndRow, 7).Value)
            intTotTDSDed = intTotTDSDed + Val(sprReport_Sheet1.Cells(lngPANEndRow, 8).Value)
        Next
        sprReport_Sheet1.Cells(lngCntr, 7).Value = intTotPymntMade
        sprReport_Sheet1.Cells(lngCntr, 8).Value = intTotTDSDed
        ' Columns 0 to 8 are sized to their content once all text, including the Total labels, is
        ' in place.
        lngCntr = 0
        Do While lngCntr <= 8
            sprReport_Sheet1.Columns(lngCntr).Width = sprReport_Sheet1.Columns(lngCntr).GetPreferredWidth
            lngCntr = lngCntr + 1
        Loop
' The normal path and the error path both leave through here, so nothing runs after the grid is
' filled.
Exit_Handler:
        Exit Sub
' The logged text names this form and method. ReportErrors then shows or records the error, and
' Resume returns control to Exit_Handler to end the method.
Err_Handler:
        ClsError.LogError("Error at frmETDSReport : NormalTDSSummaryReport ")
        ClsError.ReportErrors()
        Resume Exit_Handler

    End Sub

#End Region
End Class
