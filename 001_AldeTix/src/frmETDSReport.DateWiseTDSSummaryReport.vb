' Builds a per-deductee TDS summary for one assessee and shows it in the sprReport grid. A status
' grid (sprStatus_Sheet1) decides, for each of four return forms and each quarter, whether
' Original or Revised rows are copied. Each chosen quarter is grouped and summed from its yearly
' transaction table into the shared TDS_TDSSummary table. That table is then read back sorted by
' PAN and date and written to the grid, with a grey Total row after each PAN. The steps must run
' in this order, because the grid is filled only from what the inserts above it left in
' TDS_TDSSummary.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Works in three stages: clear this assessee's rows from TDS_TDSSummary, run up to sixteen
    ''' INSERT…SELECT statements (four forms times four quarters), then read the summary back and
    ''' lay it out with subtotals. The SQL text differs only by form table, quarter literal, source
    ''' column names, FormNo tag and the null function for the database engine. blnIsMySql picks
    ''' that function.
    ''' </summary>
    Private Sub DateWiseTDSSummaryReport()
        ' Any runtime error in any stage, whether SQL, grid or conversion, jumps to L1. The error
        ' is logged and reported and the method then leaves through L0. Summary rows already
        ' inserted stay in TDS_TDSSummary, and the grid may be partly filled.
        On Error GoTo L1
        ' In the standard edition the user gets a message and the report, print and export
        ' controls are disabled. There is no Exit Sub, so the summary is still built and the grid
        ' is still filled below.
        If blnETDSStandard = True Then

            MsgBox("This Features is available only in TaxPro e-TDS Professional and TaxPro e-TDS Corporate." & vbCrLf & "Contact Northwind Software Ltd - 000-0000000, +00 0000000000")
            ' Disabling sprReport keeps the user from working with the grid. Because the rows are
            ' still written, re-enabling it shows the full report.
            sprReport.Enabled = False
            btnPreviewPrint.Enabled = False
            btnExportToExcel.Enabled = False

        End If
        ' This report and the section-wise report share one screen area. Only sprReport is shown
        ' here, so output from an earlier section-wise run stays hidden.
        sprReport.Visible = True
        sprSectionWiseReport.Visible = False
        Dim SqlStr As String = ""
        ' Removes every summary row for the current assessee first, so a rerun does not add a
        ' second copy of the same totals. Other assessees' rows are left alone. lblAssesseeNo.Text
        ' is put into the SQL unquoted, so it must hold a numeric value.
        SqlStr = "Delete From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text
        Call RunSql(SqlStr)
        ' strTable and strUpdateMode are reused by all sixteen blocks. Each block sets both again
        ' before its check.
        Dim strTable As String
        Dim strUpdateMode As String
        strTable = ""
        strUpdateMode = ""

        'Form24Q Q1
        If sprStatus_Sheet1.Cells(1, 2).Value = True Then
            ' In the status grid the odd row is Revised and the even row below it is Original, for
            ' the same form. Revised is tested first, so if both boxes are ticked only Revised
            ' rows are summarised. If neither is ticked the mode stays empty and the quarter is
            ' skipped.
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 2).Value = True Then
            strUpdateMode = "Original"
        End If
        ' The table name comes from the financial-year text with hyphens turned into underscores,
        ' so "2024-25" gives TDSForm138_SalaryTDSTransaction_2024_25; the query takes the quarter's rows.
        strTable = "TDSForm138_SalaryTDSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' VB's And does not short-circuit, so CheckTableExist is called even when no return type
        ' is selected. When the form's table does not exist, the quarter adds nothing.
        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            ' blnIsMySql picks the dialect. SQL Server's two-argument ISNULL and MySQL's IFNULL
            ' both turn a NULL PAN or UpdationMode into an empty string, so the NOT IN tests also
            ' drop NULL rows instead of letting NULL comparisons decide.
            If blnIsMySql = False Then
                ' Salary rows for Q1 are grouped by PAN, employee name, return type, section and
                ' payment date, so each deductee gets one summary row per section and date. For
                ' example, two Q1 rows for one PAN, section and date with AmountPaid 10000 and
                ' 5000 give one row with TotalPaymentMade 15000. Rows with an empty or excluded
                ' PAN, or with UpdationMode 'Delete', are left out. '138' tags the rows with their
                ' source form.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strUpdateMode & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " &
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                ' RunSql executes the statement. Nothing is returned to this method, so an empty
                ' quarter simply adds no rows.
                Call RunSql(SummaryStr)
            Else
                ' Same statement as the branch above, with Ifnull instead of Isnull so that MySQL
                ' accepts it. Any change to grouping or filters has to be made in both strings.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strUpdateMode & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " &
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If
        End If

        ' The mode is cleared before each block. Without this, a Q1 "Revised" would carry over
        ' into Q2 when neither Q2 box is ticked.
        strUpdateMode = ""
        strTable = "TDSForm138_SalaryTDSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' Status grid column 3 is Q2. Columns 2 to 5 map to Q1 to Q4, while the row pair stays the
        ' same within a form.
        If sprStatus_Sheet1.Cells(1, 3).Value = True Then
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 3).Value = True Then
            strUpdateMode = "Original"
        End If

        ' This runs the same gate as Q1. Both conditions are evaluated and the insert runs only
        ' when a mode was chosen and the year's table exists.
        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            If blnIsMySql = False Then
                ' Q2 salary insert. It differs from Q1 only in the quarter literal, which appears
                ' twice: once as the stored Quarter value and once in the WHERE filter. The two
                ' must stay equal.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted , '138' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strUpdateMode & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " &
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            Else
                ' MySQL form of the Q2 salary insert.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted , '138' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strUpdateMode & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " &
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If

        End If

        strUpdateMode = ""
        strTable = "TDSForm138_SalaryTDSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' Column 4 is Q3 for the salary form, rows 1 (Revised) and 0 (Original).
        If sprStatus_Sheet1.Cells(1, 4).Value = True Then
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 4).Value = True Then
            strUpdateMode = "Original"
        End If

        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            If blnIsMySql = False Then
                ' Q3 salary insert. The grouping columns and the Order By list match the other
                ' quarters, so each quarter gives rows of the same shape.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strUpdateMode & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " &
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            Else
                ' MySQL form of the Q3 salary insert.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strUpdateMode & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " &
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If

        End If

        strUpdateMode = ""
        strTable = "TDSForm138_SalaryTDSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' Column 5 is Q4, the last quarter column in the status grid.
        If sprStatus_Sheet1.Cells(1, 5).Value = True Then
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 5).Value = True Then
            strUpdateMode = "Original"
        End If

        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            If blnIsMySql = False Then
                ' Q4 salary insert. The lowercase isnull is the same function, since SQL Server
                ' function names are case-insensitive.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strUpdateMode & "' And isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " &
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            Else
                ' MySQL form of the Q4 salary insert.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strUpdateMode & "' And ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " &
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If
        End If

        'Form26Q Q1
        strUpdateMode = ""
        ' The non-salary form's yearly table, built the same way from the financial-year text.
        strTable = "TDSForm140_NonSalaryTDSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' Rows 2 and 3 of the status grid hold the Original and Revised ticks for this form. Q1 is
        ' column 2.
        If sprStatus_Sheet1.Cells(3, 2).Value = True Then
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 2).Value = True Then
            strUpdateMode = "Original"
        End If

        ' Same gate as the salary blocks, with CheckTableExist checking the non-salary table name.
        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            If blnIsMySql = False Then
                ' Form 26Q keeps the code in TDSSection and the tax in TotalTDS. They feed the same
                ' summary columns. The table name is quoted with [ ] here and
                ' with backticks in the MySQL branch.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' " &
                "From [" & strTable & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strUpdateMode & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            Else
                ' MySQL form. The table name is quoted with backticks here, matching the bracket
                ' quoting in the SQL Server branch.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' " &
                "From `" & strTable & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strUpdateMode & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If
        End If

        strUpdateMode = ""
        strTable = "TDSForm140_NonSalaryTDSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' Q2 ticks for the non-salary form, rows 3 and 2, column 3.
        If sprStatus_Sheet1.Cells(3, 3).Value = True Then
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 3).Value = True Then
            strUpdateMode = "Original"
        End If

        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            If blnIsMySql = False Then
                ' Q2 non-salary insert. '140' lets the read-back and the grid tell these rows
                ' apart from the salary rows of the same PAN.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' " &
                "From [" & strTable & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strUpdateMode & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            Else
                ' MySQL form of the Q2 non-salary insert.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' " &
                "From `" & strTable & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strUpdateMode & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If
        End If

        strUpdateMode = ""
        strTable = "TDSForm140_NonSalaryTDSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' Q3 ticks for the non-salary form, column 4.
        If sprStatus_Sheet1.Cells(3, 4).Value = True Then
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 4).Value = True Then
            strUpdateMode = "Original"
        End If

        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            If blnIsMySql = False Then
                ' Q3 non-salary insert, grouped and filtered as in Q1 and Q2.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' " &
                "From [" & strTable & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strUpdateMode & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            Else
                ' MySQL form of the Q3 non-salary insert.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' " &
                "From `" & strTable & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strUpdateMode & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If
        End If

        strUpdateMode = ""
        strTable = "TDSForm140_NonSalaryTDSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' Q4 ticks for the non-salary form, column 5.
        If sprStatus_Sheet1.Cells(3, 5).Value = True Then
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 5).Value = True Then
            strUpdateMode = "Original"
        End If

        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            If blnIsMySql = False Then
                ' Q4 non-salary insert.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' " &
                "From [" & strTable & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strUpdateMode & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            Else
                ' MySQL form of the Q4 non-salary insert.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' " &
                "From `" & strTable & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strUpdateMode & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If
        End If

        'Form27Q Q1
        strUpdateMode = ""
        ' The non-resident form's yearly table. Its columns are read the same way as the
        ' non-salary table: DeducteeName, TDSSection, AmountPaid and TotalTDS.
        strTable = "TDSForm144_NonResidentTDSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' Rows 4 and 5 of the status grid belong to this form. Q1 is column 2.
        If sprStatus_Sheet1.Cells(5, 2).Value = True Then
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 2).Value = True Then
            strUpdateMode = "Original"
        End If

        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            If blnIsMySql = False Then
                ' Q1 non-resident insert, tagged '144'. The table name is in brackets here.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' " &
                "From [" & strTable & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strUpdateMode & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            Else
                ' MySQL form of the Q1 non-resident insert, with the table name in backticks.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' " &
                "From `" & strTable & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strUpdateMode & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If
        End If

        strUpdateMode = ""
        strTable = "TDSForm144_NonResidentTDSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' Q2 ticks for the non-resident form, rows 5 and 4, column 3.
        If sprStatus_Sheet1.Cells(5, 3).Value = True Then
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 3).Value = True Then
            strUpdateMode = "Original"
        End If

        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            If blnIsMySql = False Then
                ' Q2 non-resident insert. The table name is written without brackets here, so it
                ' runs only while the generated name needs no quoting.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strUpdateMode & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            Else
                ' MySQL form of the Q2 non-resident insert. The table name is unquoted here as
                ' well.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strUpdateMode & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If
        End If

        strUpdateMode = ""
        strTable = "TDSForm144_NonResidentTDSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' Q3 ticks for the non-resident form, column 4.
        If sprStatus_Sheet1.Cells(5, 4).Value = True Then
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 4).Value = True Then
            strUpdateMode = "Original"
        End If

        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            If blnIsMySql = False Then
                ' Q3 non-resident insert.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strUpdateMode & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And isnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            Else
                ' MySQL form of the Q3 non-resident insert.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strUpdateMode & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And ifnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If
        End If

        strUpdateMode = ""
        strTable = "TDSForm144_NonResidentTDSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' Q4 ticks for the non-resident form, column 5.
        If sprStatus_Sheet1.Cells(5, 5).Value = True Then
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 5).Value = True Then
            strUpdateMode = "Original"
        End If

        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            If blnIsMySql = False Then
                ' Q4 non-resident insert, the last one for tag '144'.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strUpdateMode & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            Else
                ' MySQL form of the Q4 non-resident insert.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strUpdateMode & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If
        End If

        'Form27EQ Q1
        strUpdateMode = ""
        ' The collection form's yearly table. Its rows are tagged '143' when copied.
        strTable = "TDSForm143_NonSalaryTCSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' Rows 6 and 7 are the last pair in the status grid and hold this form's Original and
        ' Revised ticks.
        If sprStatus_Sheet1.Cells(7, 2).Value = True Then
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 2).Value = True Then
            strUpdateMode = "Original"
        End If

        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            If blnIsMySql = False Then
                ' Form 27EQ is a collection return. Its PAN, DeducteeName, TDSSection,
                ' PaymentDate and TotalTDS are stored in the PAN, name, SectionCode,
                ' PaymentDate and TotalTDSDeducted columns. Tax collected therefore appears in the
                ' same grid column as tax deducted.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And  ReturnType='" & strUpdateMode & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            Else
                ' MySQL form of the Q1 collection insert.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And  ReturnType='" & strUpdateMode & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If
        End If

        strUpdateMode = ""
        strTable = "TDSForm143_NonSalaryTCSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' Q2 ticks for the collection form, column 3.
        If sprStatus_Sheet1.Cells(7, 3).Value = True Then
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 3).Value = True Then
            strUpdateMode = "Original"
        End If

        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            If blnIsMySql = False Then
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' " &
                "From " & strTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strUpdateMode & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            Else
                ' MySQL form of the Q2 collection insert. IFNULL is written in capitals with a
                ' space before the parenthesis.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' " &
                "From " & strTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strUpdateMode & "' And IFNULL (PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And IFNULL (UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If
        End If

        strUpdateMode = ""
        strTable = "TDSForm143_NonSalaryTCSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' Q3 ticks for the collection form, column 4.
        If sprStatus_Sheet1.Cells(7, 4).Value = True Then
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 4).Value = True Then
            strUpdateMode = "Original"
        End If

        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            If blnIsMySql = False Then
                ' Q3 collection insert.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strUpdateMode & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            Else
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strUpdateMode & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If
        End If

        strUpdateMode = ""
        strTable = "TDSForm143_NonSalaryTCSTransaction_" & Trim(frmAssesseeIndex.cboFY.Text.Replace("-", "_"))

        ' Q4 ticks for the collection form, column 5.
        If sprStatus_Sheet1.Cells(7, 5).Value = True Then
            strUpdateMode = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 5).Value = True Then
            strUpdateMode = "Original"
        End If

        If strUpdateMode <> "" And CheckTableExist(strTable) = True Then
            If blnIsMySql = False Then
                ' Q4 collection insert. After it, TDS_TDSSummary holds every row that is read back
                ' below.
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strUpdateMode & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            Else
                Dim SummaryStr As String = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo) " & Chr(13) &
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' " &
                "From " & strTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strUpdateMode & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate  Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call RunSql(SummaryStr)
            End If
        End If

        ' ctr is the next free grid row. Detail rows and Total rows both advance it.
        Dim ctr As Integer
        Dim cntTotal As Integer
        ctr = 0
        ' varPAN and varDeducteeName hold the current group's PAN and name, so the Total row can
        ' repeat them once the PAN changes.
        Dim varPAN As String
        Dim varDeducteeName As String
        ' varLastStartRow is the grid row where the current PAN group began. It sets the merge
        ' span and the range that is summed.
        Dim varLastStartRow As Long
        ' Setting RowCount to 0 first clears rows left from an earlier run. It then starts again
        ' at 100 rows and grows one row at a time when needed.
        sprReport_Sheet1.RowCount = 0
        sprReport_Sheet1.RowCount = 100
        ' In read-only mode the user cannot edit cells. This matters because the Total rows are
        ' summed from cell values.
        sprReport_Sheet1.OperationMode = OperationMode.ReadOnly
        varPAN = ""
        varDeducteeName = ""
        varLastStartRow = 0
        Dim dtData As DataTable
        Dim rowIndex As Int16
        ' PaymentDate is text in day/month/year form. Each branch converts it for sorting, with
        ' style 103 on SQL Server and '%d/%m/%Y' on MySQL. For example, 12/03/2024 sorts before
        ' 05/04/2024, while plain text order would put it after.
        If blnIsMySql = False Then
            SqlStr = "Select PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode, PaymentDate,TotalPaymentMade,TotalTDSDeducted  From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text & " Order By PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode,Convert(smalldatetime,PaymentDate,103) "
        Else
            SqlStr = "Select PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode, PaymentDate,TotalPaymentMade,TotalTDSDeducted  From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text & " Order By PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode,str_to_date(PaymentDate,'%d/%m/%Y') "

        End If

        ' The rows come back sorted by PAN first. The grouping loop below depends on that, because
        ' it starts a new group only when the PAN differs from the previous row.
        dtData = GetTable(SqlStr)
        ' rowIndex is Int16, so the loop holds at most 32767 result rows. A larger result
        ' overflows and goes to the error handler.
        For rowIndex = 0 To dtData.Rows.Count - 1

            ' This keeps at least one spare row past ctr, so the Total row written before the
            ' detail row always has a row to go into.
            If ctr >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
            ' A PAN change closes the previous group, except on the first row (ctr = 0), when
            ' there is no group to close. A change of name under the same PAN does not start a new
            ' group.
            If varPAN <> dtData.Rows(rowIndex)("PAN").ToString And ctr <> 0 Then
                sprReport_Sheet1.Cells(ctr, 0).Text = varPAN
                sprReport_Sheet1.Cells(ctr, 1).Text = varDeducteeName
                ' The "Total" label spans columns 2 to 6 (form through date), leaving columns 7
                ' and 8 for the sums.
                sprReport_Sheet1.Cells(ctr, 2).ColumnSpan = 5
                sprReport_Sheet1.Cells(ctr, 2).Text = "Total"
                sprReport_Sheet1.Rows(ctr).BackColor = Drawing.Color.FromArgb(224, 224, 224)
                ' The group's PAN and name cells are merged across its detail rows only. Example:
                ' details in rows 0 to 2 and a PAN change at ctr = 3 give RowSpan 3 at row 0, with
                ' the Total in row 3.
                sprReport_Sheet1.Cells(varLastStartRow, 0).RowSpan = ctr - varLastStartRow
                sprReport_Sheet1.Cells(varLastStartRow, 1).RowSpan = ctr - varLastStartRow

                ' The paid and tax totals restart at zero for each group. The loop adds only rows
                ' varLastStartRow to ctr - 1, which are this group's detail rows.
                Dim cntPaid, cntTDS As Double
                cntPaid = 0 : cntTDS = 0
                For cntTotal = varLastStartRow To ctr - 1
                    ' Val reads the number at the start of the cell value. An empty or non-numeric
                    ' cell counts as 0, so a missing amount adds nothing.
                    cntPaid = cntPaid + Val(sprReport_Sheet1.Cells(cntTotal, 7).Value)
                    cntTDS = cntTDS + Val(sprReport_Sheet1.Cells(cntTotal, 8).Value)
                Next
                sprReport_Sheet1.Cells(ctr, 7).Value = cntPaid
                sprReport_Sheet1.Cells(ctr, 8).Value = cntTDS
                ' The row after the Total becomes the start of the new PAN group.
                ctr = ctr + 1
                varLastStartRow = ctr
            End If


            ' The grid is checked again because a Total row may have just used the spare row.
            If ctr >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1

            ' Each detail row repeats PAN and name. The later RowSpan merge shows them once per
            ' group.
            sprReport_Sheet1.Cells(ctr, 0).Text = dtData.Rows(rowIndex)("PAN").ToString
            varPAN = dtData.Rows(rowIndex)("PAN").ToString
            sprReport_Sheet1.Cells(ctr, 1).Text = dtData.Rows(rowIndex)("DeducteeName").ToString
            varDeducteeName = dtData.Rows(rowIndex)("DeducteeName").ToString
            sprReport_Sheet1.Cells(ctr, 2).Text = dtData.Rows(rowIndex)("FormNo").ToString
            sprReport_Sheet1.Cells(ctr, 3).Text = dtData.Rows(rowIndex)("Quarter").ToString
            sprReport_Sheet1.Cells(ctr, 4).Text = dtData.Rows(rowIndex)("ReturnType").ToString
            sprReport_Sheet1.Cells(ctr, 5).Text = dtData.Rows(rowIndex)("SectionCode").ToString
            sprReport_Sheet1.Cells(ctr, 6).Text = dtData.Rows(rowIndex)("PaymentDate").ToString
            ' Amounts are written as text. The Val calls above read them back when the group
            ' totals are made.
            sprReport_Sheet1.Cells(ctr, 7).Text = dtData.Rows(rowIndex)("TotalPaymentMade").ToString
            sprReport_Sheet1.Cells(ctr, 8).Text = dtData.Rows(rowIndex)("TotalTDSDeducted").ToString

            ' Moves to the next free row for the next result row or Total row.
            ctr = ctr + 1
        Next
        ' The last PAN group has no following PAN change to close it, so its Total row is written
        ' here after the loop.
        If ctr >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
        sprReport_Sheet1.Cells(ctr, 0).Text = varPAN
        sprReport_Sheet1.Cells(ctr, 1).Text = varDeducteeName
        sprReport_Sheet1.Cells(ctr, 2).ColumnSpan = 5
        sprReport_Sheet1.Cells(ctr, 2).Text = "Total"
        sprReport_Sheet1.Rows(ctr).BackColor = Drawing.Color.FromArgb(224, 224, 224)
        ' When the query returns no rows, ctr and varLastStartRow are both 0. The span becomes 0,
        ' and row 0 shows an empty PAN with "Total" and zero sums.
        sprReport_Sheet1.Cells(varLastStartRow, 0).RowSpan = ctr - varLastStartRow
        sprReport_Sheet1.Cells(varLastStartRow, 1).RowSpan = ctr - varLastStartRow

        ' Separate variables from the in-loop totals, summed in the same way for the last group's
        ' rows.
        Dim cntPaid1, cntTDS1 As Double
        cntPaid1 = 0 : cntTDS1 = 0
        For cntTotal = varLastStartRow To ctr - 1
            cntPaid1 = cntPaid1 + Val(sprReport_Sheet1.Cells(cntTotal, 7).Value)
            cntTDS1 = cntTDS1 + Val(sprReport_Sheet1.Cells(cntTotal, 8).Value)
        Next
        ' Writing the sums as numbers (Value) completes the last group's Total row.
        sprReport_Sheet1.Cells(ctr, 7).Value = cntPaid1
        sprReport_Sheet1.Cells(ctr, 8).Value = cntTDS1

        ' Columns 0 to 8 are sized to their content. The loop tests its condition at the end, so
        ' column 0 is always sized.
        ctr = 0
        Do
            sprReport_Sheet1.Columns(ctr).Width = sprReport_Sheet1.Columns(ctr).GetPreferredWidth
            ctr = ctr + 1
        Loop While ctr <= 8

' Normal exit. The error handler also returns here through Resume.
L0:
        Exit Sub
L1:
        ' The error is logged and shown, and Resume L0 clears the error state before the method
        ' ends, so the caller continues with no error raised.
        Call ClsError.LogError("Error at frmETDSReport : DateWiseTDSSummaryReport ") : ClsError.ReportErrors() : Resume L0
    End Sub
End Class
