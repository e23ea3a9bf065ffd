' Builds a section-wise TDS summary for the current assessee and shows it in a read-only grid,
' with a grey total row after each section. The procedure first empties the assessee's rows in the
' shared TDS_TDSSummary table. It then runs one block per form and quarter, four forms by four
' quarters. Each block reads the status grid to pick Revised or Original and appends grouped sums
' from that form's yearly transaction table. It then reads the summary back, sorted by section,
' form, quarter, return type and date, and writes detail rows plus per-section totals into the
' grid. The delete must run before the inserts, and the inserts before the read, because the read
' shows whatever the inserts left in the table.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.ComponentModel
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports RestSharp
Imports HtmlAgilityPack
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI
Imports SHDocVw
Imports Microsoft.Win32
Imports mshtml

Imports CrystalDecisions.CrystalReports.Engine.ReportDocument
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports OpenQA.Selenium.PhantomJS
Imports System.Runtime.InteropServices

Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs lblAssesseeNo.Text, lnAssesseeNo and frmAssesseeIndex.cboFY.Text to be set before it
    ''' is called. Some blocks filter on the label text and others on lnAssesseeNo, so both must
    ''' hold the same assessee number for all sixteen inserts to cover one assessee. Each insert's
    ''' SQL text is written twice, once for SQL Server and once for MySQL, and blnIsMySql picks the
    ''' branch at run time.
    ''' </summary>
    Private Sub DateWiseSectionWiseTDSSummaryReport()
        ' Any runtime error in any step, whether in SQL, grid or conversion, jumps to err_Renamed.
        ' Summary rows already inserted before the failure stay in TDS_TDSSummary until the delete
        ' at the start of the next run clears them.
        On Error GoTo err_Renamed
        ' The single-line If applies all three colon-joined statements after Then: the notice,
        ' disabling the section grid and disabling the preview button.
        If blnETDSStandard = True Then MsgBox("This Features is available only in TaxPro e-TDS Professional and TaxPro e-TDS Corporate." & vbNewLine & "Contact Example Software Co. - 000-0000000, +91 9000000000") : sprSectionWiseReport.Enabled = False : btnPreviewPrint.Enabled = False
        ' Both grids sit in the same place on the form, so the other report grid is hidden before
        ' this one is shown.
        sprReport.Visible = False
        sprSectionWiseReport.Visible = True
        ' ReadOnly operation mode stops the user from editing the totals that this procedure
        ' computes.
        sprSectionWiseReport_Sheet1.OperationMode = OperationMode.ReadOnly

        Dim SqlString As String
        ' Clears this assessee's earlier summary so repeated runs do not stack duplicate rows. The
        ' label text goes into the SQL unquoted, so it must hold a plain numeric assessee number
        ' or the statement fails and control goes to the error handler.
        SqlString = "Delete From TDS_TDSSummary Where AssesseeNo =" + lblAssesseeNo.Text
        RunSql(SqlString)

        Dim strStatus As String
        Dim strTableName As String

        ' The status is reset before each block so that a status chosen for an earlier form or
        ' quarter never carries into the next block.
        strStatus = ""
        ' Each form keeps one table per year (the year text as it stands), the quarter in its
        ' Quarter column; every block below reads its form's table so.
        strTableName = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' In the status grid, row 1 is Revised and row 0 is Original for 24Q, and columns 2 to 5
        ' are Q1 to Q4. Revised is tested first, so when both cells are True only Revised rows are
        ' summarised. When neither is True, strStatus stays empty and the block adds nothing.
        If sprStatus_Sheet1.Cells(1, 2).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(0, 2).Value = True Then
                strStatus = "Original"
            End If
        End If

        ' VB's And evaluates both operands, so CheckTableExist is called even when no status was
        ' chosen. The insert runs only when a status was chosen and the year's table exists, so a
        ' missing table simply contributes no rows.
        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            ' The two branches differ only in how the table name is quoted ([ ] against backticks)
            ' and in the null function (Isnull against Ifnull).
            If blnIsMySql = False Then
                ' INSERT ... SELECT maps columns by position, not by alias. EmployeeName fills
                ' DeducteeName, TDSSection fills SectionCode, and the literal '24Q' fills FormNo.
                ' Grouping down to PaymentDate merges same-day rows. For example, two 194C
                ' payments to one PAN on 15/06 of 10000 and 5000, with TDS of 100 and 50, become a
                ' single row of 15000 and 150. Isnull maps a null UpdationMode to an empty string
                ' so that such rows pass NOT IN; a bare NULL would make the test unknown and drop
                ' them.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                     "Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' " &
                       "From [" & strTableName & "]" &
                     " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete') " &
                     " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                ' Same statement for MySQL. The backticks keep the year-suffixed name as one
                ' identifier, and Ifnull keeps rows whose UpdationMode is null.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                     "Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' " &
                       "From `" & strTableName & "`" &
                     " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " &
                     " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If


        ' Q2 of 24Q reads the same salary table; its status comes from column 3 of rows 0 and 1.
        strStatus = ""
        strTableName = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        If sprStatus_Sheet1.Cells(1, 3).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(0, 3).Value = True Then
                strStatus = "Original"
            End If
        End If

        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' This block filters on lnAssesseeNo rather than the label text, as do Q4 of 24Q
                ' and Q1 of 26Q. The quarter literal 'Q2' is written both into the Quarter column
                ' and into the WHERE filter, so the two must stay in step.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                         "Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted , '24Q' " &
                         "From [" & strTableName & "]" &
                         " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete') " &
                         " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                ' MySQL form of the Q2 salary insert, with the same column order, grouping and
                ' filters.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                         "Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted , '24Q' " &
                         "From `" & strTableName & "`" &
                         " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " &
                         " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If

        strStatus = ""
        strTableName = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Q3 of 24Q uses column 4 of the status grid, again with Revised in row 1 taking
        ' precedence over Original in row 0.
        If sprStatus_Sheet1.Cells(1, 4).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(0, 4).Value = True Then
                strStatus = "Original"
            End If
        End If

        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' Returns the Q3 salary rows, grouped as in Q1, and filters on the label text.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                         "Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' " &
                         "From [" & strTableName & "]" &
                         " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete') " &
                         " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                         "Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' " &
                         "From `" & strTableName & "`" &
                         " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " &
                         " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If

        strStatus = ""
        strTableName = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Q4 of 24Q uses column 5, the last status column read for any form.
        If sprStatus_Sheet1.Cells(1, 5).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(0, 5).Value = True Then
                strStatus = "Original"
            End If
        End If

        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' Q4 salary insert, which filters on lnAssesseeNo like the Q2 block.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                         "Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' " &
                         "From [" & strTableName & "]" &
                         " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q4' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete') " &
                         " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                         "Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' " &
                         "From `" & strTableName & "`" &
                         " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q4' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " &
                         " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If

        ' The 26Q rows map onto the same summary columns as 24Q.
        ' The 26Q status rows are 2 and 3.
        strStatus = ""
        ' The non-salary blocks read a separate yearly table but write into the same summary
        ' columns. The form literal becomes '26Q'.
        strTableName = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Row 3 is tested before row 2, so a Revised tick wins over an Original tick for the same
        ' quarter.
        If sprStatus_Sheet1.Cells(3, 2).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(2, 2).Value = True Then
                strStatus = "Original"
            End If
        End If

        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' Unlike the salary table, this table has a DeducteeName column, so it is selected
                ' and grouped directly. The grouping, and so the merging of same-day payments,
                ' otherwise matches the salary blocks.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' " &
                             "From [" & strTableName & "]" &
                             " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete') " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                ' MySQL form of the 26Q Q1 insert, also filtered on lnAssesseeNo.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' " &
                             "From `" & strTableName & "`" &
                             " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If


        strStatus = ""
        strTableName = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' 26Q Q2 takes its status from column 3 of rows 2 and 3.
        If sprStatus_Sheet1.Cells(3, 3).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(2, 3).Value = True Then
                strStatus = "Original"
            End If
        End If

        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' From this block on, every remaining insert filters on lblAssesseeNo.Text.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                         "Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' " &
                         "From [" & strTableName & "]" &
                         " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                         " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                         "Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' " &
                         "From `" & strTableName & "`" &
                         " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                         " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If

        strStatus = ""
        strTableName = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' 26Q Q3 takes its status from column 4 of rows 2 and 3.
        If sprStatus_Sheet1.Cells(3, 4).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(2, 4).Value = True Then
                strStatus = "Original"
            End If
        End If

        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' Returns Q3 non-salary rows, excluding any row whose UpdationMode is 'Delete'.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                 "Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' " &
                 "From [" & strTableName & "]" &
                 " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                 " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                 "Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' " &
                 "From `" & strTableName & "`" &
                 " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                 " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If

        strStatus = ""
        strTableName = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' 26Q Q4 takes its status from column 5 of rows 2 and 3.
        If sprStatus_Sheet1.Cells(3, 5).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(2, 5).Value = True Then
                strStatus = "Original"
            End If
        End If

        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' Last 26Q insert. After it, every 24Q and 26Q quarter with a chosen status and an
                ' existing table has been added to the summary.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                         "Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' " &
                         "From [" & strTableName & "]" &
                         " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                         " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                         "Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' " &
                         "From `" & strTableName & "`" &
                         " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                         " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If

        strStatus = ""
        ' The non-resident blocks read a third yearly table and write FormNo '27Q'. Their status
        ' rows are 4 for Original and 5 for Revised.
        strTableName = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Revised in row 5 is checked before Original in row 4.
        If sprStatus_Sheet1.Cells(5, 2).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(4, 2).Value = True Then
                strStatus = "Original"
            End If
        End If

        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' Same column mapping as the 26Q inserts, with DeducteeName selected and grouped
                ' directly.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' " &
                             "From [" & strTableName & "]" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' " &
                             "From `" & strTableName & "`" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If

        strStatus = ""
        strTableName = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text

        ' 27Q Q2 takes its status from column 3 of rows 4 and 5.
        If sprStatus_Sheet1.Cells(5, 3).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(4, 3).Value = True Then
                strStatus = "Original"
            End If
        End If

        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' Groups Q2 non-resident rows by deductee, section and date before summing.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' " &
                             "From [" & strTableName & "]" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' " &
                             "From `" & strTableName & "`" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If

        strStatus = ""
        strTableName = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' 27Q Q3 takes its status from column 4 of rows 4 and 5.
        If sprStatus_Sheet1.Cells(5, 4).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(4, 4).Value = True Then
                strStatus = "Original"
            End If
        End If

        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' The Q3 insert for 27Q, with the same null-tolerant exclusion of deleted rows.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' " &
                             "From [" & strTableName & "]" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' " &
                             "From `" & strTableName & "`" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If

        strStatus = ""
        strTableName = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' 27Q Q4 takes its status from column 5 of rows 4 and 5.
        If sprStatus_Sheet1.Cells(5, 5).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(4, 5).Value = True Then
                strStatus = "Original"
            End If
        End If

        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' Final 27Q insert.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' " &
                             "From [" & strTableName & "]" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' " &
                             "From `" & strTableName & "`" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strStatus & "' And ifnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If

        strStatus = ""
        ' 27EQ is collection rather than deduction. The collection code is stored as SectionCode,
        ' the date as PaymentDate and the tax collected as TotalTDSDeducted. This lets
        ' collected and deducted amounts appear in one section listing. The status rows are 6 and
        ' 7.
        strTableName = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Row 7 (Revised) is tested before row 6 (Original) for Q1 of 27EQ.
        If sprStatus_Sheet1.Cells(7, 2).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(6, 2).Value = True Then
                strStatus = "Original"
            End If
        End If

        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' The select still names TDSSection, AmountPaid and TotalTDS, so the collection
                ' table must expose columns with those names for this statement to run.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' " &
                             "From [" & strTableName & "]" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' " &
                             "From `" & strTableName & "`" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If


        strStatus = ""
        strTableName = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' 27EQ Q2 takes its status from column 3 of rows 6 and 7.
        If sprStatus_Sheet1.Cells(7, 3).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(6, 3).Value = True Then
                strStatus = "Original"
            End If
        End If

        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' Q2 collection insert with FormNo '27EQ'.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' " &
                             "From [" & strTableName & "]" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' " &
                             "From `" & strTableName & "`" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If


        strStatus = ""
        strTableName = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' 27EQ Q3 takes its status from column 4 of rows 6 and 7.
        If sprStatus_Sheet1.Cells(7, 4).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(6, 4).Value = True Then
                strStatus = "Original"
            End If
        End If

        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' Q3 collection insert.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' " &
                             "From [" & strTableName & "]" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' " &
                             "From `" & strTableName & "`" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If

        strStatus = ""
        strTableName = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' 27EQ Q4 takes its status from column 5 of rows 6 and 7, the last status cell read.
        If sprStatus_Sheet1.Cells(7, 5).Value = True Then
            strStatus = "Revised"
        Else
            If sprStatus_Sheet1.Cells(6, 5).Value = True Then
                strStatus = "Original"
            End If
        End If

        If strStatus <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' Last of the sixteen inserts. The summary table now holds everything the grid
                ' will show for this assessee.
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' " &
                             "From [" & strTableName & "]" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            Else
                SqlString = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   " &
                             "Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' " &
                             "From `" & strTableName & "`" &
                             " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  " &
                             " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                RunSql(SqlString)
            End If
        End If

        ' lnRow is the next grid row to write, lnFrom is the first detail row of the section being
        ' built, and SecName is the section code of the previous detail row. Together they let the
        ' loop notice a section change and total the rows in between.
        Dim lnRow As Integer = 0
        Dim SecName As String
        Dim oRs As DataTable
        ' Drops every row left from an earlier run before the grid is refilled.
        sprSectionWiseReport_Sheet1.RowCount = 0
        SecName = ""
        Dim strOldSection As String

        strOldSection = ""
        Dim lnFrom As Long
        Dim lnSec As Long

        lnFrom = 0

        If blnIsMySql = False Then
            ' SectionCode must be the first sort key, because the loop below closes a section
            ' whenever the code changes. Unsorted input would split one section into several total
            ' blocks. PaymentDate is stored as text, so style 103 (dd/mm/yyyy) converts it to sort
            ' by date. For example, 15/12/2023 then comes before 02/01/2024, while a plain text
            ' sort would reverse them.
            SqlString = "Select PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode,PaymentDate, TotalPaymentMade,TotalTDSDeducted  " &
                        "From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text &
                    " Order By SectionCode,FormNo,Quarter, ReturnType,Convert(smalldatetime,PaymentDate,103),PAN, DeducteeName"
        Else
            ' The MySQL branch parses the same dd/mm/yyyy text with str_to_date, giving the same
            ' chronological order.
            SqlString = "Select PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode,PaymentDate, TotalPaymentMade,TotalTDSDeducted  " &
                        "From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text &
                    " Order By SectionCode,FormNo,Quarter, ReturnType,str_to_date(PaymentDate,'%d/%m/%Y'),PAN, DeducteeName"
        End If
        ' Both variables are Double; they hold one section's running totals and are reset for
        ' every section.
        Dim SecPayment, SecTDS As Double
        oRs = GetTable(SqlString)
        ' The extra 100 rows leave room for the total rows, one per section. For example, 30
        ' summary rows in 4 sections allocate 130 rows and use 34. The growth checks below add a
        ' row whenever lnRow reaches the second-to-last row, so more sections than the spare rows
        ' still fit.
        sprSectionWiseReport_Sheet1.RowCount = oRs.Rows.Count + 100
        For i As Integer = 0 To oRs.Rows.Count - 1
            ' Checked before a possible total row is written, because that row uses up one grid
            ' row ahead of the detail row.
            If lnRow >= sprSectionWiseReport_Sheet1.RowCount - 1 Then
                sprSectionWiseReport_Sheet1.RowCount += 1
            End If

            ' A change of section code closes the previous section. lnRow <> 0 skips this on the
            ' very first record, when no section is open yet. For example, with three 194C rows at
            ' grid rows 0 to 2 and a 194J row next, the change fires at lnRow = 3.
            If (SecName <> oRs.Rows(i)("SectionCode").ToString) And (lnRow <> 0) Then
                ' The total row repeats the section code in column 0 because the merged section
                ' cell above does not cover it.
                sprSectionWiseReport_Sheet1.Cells(lnRow, 0).Text = SecName
                sprSectionWiseReport_Sheet1.Cells(lnRow, 1).Text = "Total"
                ' Columns 1 to 6 are merged under the word Total, leaving columns 7 and 8 for the
                ' sums.
                sprSectionWiseReport_Sheet1.Cells(lnRow, 1).ColumnSpan = 6
                sprSectionWiseReport_Sheet1.Rows(lnRow).BackColor = Color.FromArgb(&HE0, &HE0, &HE0)
                ' Merges column 0 from the section's first detail row over its detail rows only.
                ' In the 194C example, the span is 3 − 0 = 3 rows.
                sprSectionWiseReport_Sheet1.Cells(lnFrom, 0).RowSpan = lnRow - lnFrom
                SecPayment = 0 : SecTDS = 0
                ' Adds up the payment and tax cells of this section's detail rows, rows 0 to 2 in
                ' the example. Val converts each cell value to a Double.
                For lnSec = lnFrom To lnRow - 1
                    SecPayment = SecPayment + Val(sprSectionWiseReport_Sheet1.Cells(lnSec, 7).Value)
                    SecTDS = SecTDS + Val(sprSectionWiseReport_Sheet1.Cells(lnSec, 8).Value)
                Next
                ' Writes the totals as numbers through Value, whereas the detail rows are written
                ' through Text.
                sprSectionWiseReport_Sheet1.Cells(lnRow, 7).Value = SecPayment
                sprSectionWiseReport_Sheet1.Cells(lnRow, 8).Value = SecTDS
                ' Moves past the total row; the next section's first detail row becomes the new
                ' lnFrom, which is 4 in the example.
                lnRow = lnRow + 1
                lnFrom = lnRow
            End If

            ' Second growth check, because a total row may have just been written.
            If lnRow >= sprSectionWiseReport_Sheet1.RowCount - 1 Then
                sprSectionWiseReport_Sheet1.RowCount += 1
            End If

            ' The section code is written on every detail row, but only the first row of each
            ' section stays visible once the RowSpan merge is applied.
            sprSectionWiseReport_Sheet1.Cells(lnRow, 0).Text = oRs.Rows(i)("SectionCode").ToString
            ' Remembered so the next record can be compared for a section change.
            SecName = oRs.Rows(i)("SectionCode").ToString
            ' Columns 1 to 8 follow the order of the summary table: form, quarter, return type,
            ' PAN, deductee, date, payment and tax.
            sprSectionWiseReport_Sheet1.Cells(lnRow, 1).Text = oRs.Rows(i)("FormNo").ToString
            sprSectionWiseReport_Sheet1.Cells(lnRow, 2).Text = oRs.Rows(i)("Quarter").ToString
            sprSectionWiseReport_Sheet1.Cells(lnRow, 3).Text = oRs.Rows(i)("ReturnType").ToString
            sprSectionWiseReport_Sheet1.Cells(lnRow, 4).Text = oRs.Rows(i)("PAN").ToString
            sprSectionWiseReport_Sheet1.Cells(lnRow, 5).Text = oRs.Rows(i)("DeducteeName").ToString
            sprSectionWiseReport_Sheet1.Cells(lnRow, 6).Text = oRs.Rows(i)("PaymentDate").ToString
            ' The amounts are copied as text; the total steps later read them back through Val.
            sprSectionWiseReport_Sheet1.Cells(lnRow, 7).Text = oRs.Rows(i)("TotalPaymentMade").ToString
            sprSectionWiseReport_Sheet1.Cells(lnRow, 8).Text = oRs.Rows(i)("TotalTDSDeducted").ToString

            ' Each record takes exactly one grid row; total rows are the only other rows added.
            lnRow = lnRow + 1

        Next

        ' Makes room for the closing total of the last section, which the loop never writes
        ' because no later code change triggers it.
        If lnRow >= sprSectionWiseReport_Sheet1.RowCount - 1 Then
            sprSectionWiseReport_Sheet1.RowCount += 1
        End If

        ' Closes the last section in the same way as inside the loop. With an empty result, lnRow
        ' and lnFrom are both 0 and SecName is empty, so a single Total row with a zero span is
        ' written at row 0.
        sprSectionWiseReport_Sheet1.Cells(lnRow, 0).Text = SecName
        sprSectionWiseReport_Sheet1.Cells(lnRow, 1).Text = "Total"
        sprSectionWiseReport_Sheet1.Cells(lnRow, 1).ColumnSpan = 6
        sprSectionWiseReport_Sheet1.Rows(lnRow).BackColor = Color.FromArgb(&HE0, &HE0, &HE0)
        ' The span runs from lnFrom up to, but not including, the total row.
        sprSectionWiseReport_Sheet1.Cells(lnFrom, 0).RowSpan = lnRow - lnFrom

        ' The same summing as inside the loop. With no rows, For lnSec = 0 To -1 does not run, so
        ' both totals show 0.
        SecPayment = 0 : SecTDS = 0
        For lnSec = lnFrom To lnRow - 1
            SecPayment = SecPayment + Val(sprSectionWiseReport_Sheet1.Cells(lnSec, 7).Value)
            SecTDS = SecTDS + Val(sprSectionWiseReport_Sheet1.Cells(lnSec, 8).Value)
        Next
        ' Fills in the last section's payment and tax totals.
        sprSectionWiseReport_Sheet1.Cells(lnRow, 7).Value = SecPayment
        sprSectionWiseReport_Sheet1.Cells(lnRow, 8).Value = SecTDS

        ' lnRow is reused here as a column index, counting from 0 up to 8 to cover the nine
        ' columns written above.
        lnRow = 0
        While lnRow <= 8
            ' Sizes each column to its content after all rows exist, so that long names and totals
            ' are not cut off.
            sprSectionWiseReport_Sheet1.Columns(lnRow).Width = sprSectionWiseReport_Sheet1.Columns(lnRow).GetPreferredWidth
            lnRow = lnRow + 1
        End While

' Normal exit point; the error handler also resumes here.
exit_Renamed:
        Exit Sub
' Reached from any runtime error raised after On Error GoTo.
err_Renamed:
        ' Shows the procedure name with the error text so the user can report where it failed.
        MsgBox("Error at frmETDSReport : DateWiseSectionWiseTDSSummaryReport " + vbNewLine + Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state before leaving through exit_Renamed. Rows already inserted
        ' into the summary table are left as they are.
        Resume exit_Renamed
    End Sub

End Class
