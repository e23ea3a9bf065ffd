' Rebuilds the section-wise tax summary for the assessee shown on the form and displays it in
' sprSectionWiseReport. The method first empties that assessee's rows in the scratch table
' TDS_TDSSummary. It then runs up to sixteen insert-select statements, one per return form (24Q
' salary, 26Q non-salary, 27Q non-resident, 27EQ collection) and quarter. Each reads the Original
' or Revised choice from sprStatus and sums the year's transaction table into one row per deductee
' and section. Finally it reads TDS_TDSSummary back sorted by section and writes it into the grid,
' closing each section with a grey Total row. The delete must come before the inserts, and all
' inserts must finish before the read.
Option Strict Off
Option Explicit On

Imports WebDriver
Imports WebDriver.Support

Imports VB = Microsoft.VisualBasic

Imports System.Data.OleDb
Imports FarPoint.Win.Spread.Model
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports System.Text.RegularExpressions
Imports CrystalDecisions.Shared
Imports System.Math
Imports FarPoint.Excel
Imports FarPoint.Win
Imports Microsoft.Office.Interop
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Interactions
Imports System.Web
Imports RestSharp
Imports Newtonsoft.Json
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Imports System.Web.Services
Imports System.Data.SqlTypes
Imports HtmlAgilityPack
Imports System.Security
Imports System.Runtime.InteropServices
Imports System.Net.Mime.MediaTypeNames
Imports System.Security.Cryptography
Imports System.Xml.XPath


Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in three phases: clear the summary rows, fill them form by form and quarter by quarter,
    ''' then copy them into the grid with per-section totals. The grid shows only what
    ''' TDS_TDSSummary holds for lnSelectedAssesseeNo when the final select runs.
    ''' </summary>
    Private Sub NormalSectionWiseTDSSummaryReport()
        ' Any runtime error in a query or a grid call jumps to ErrPart, which skips every
        ' remaining step. Summary rows inserted before the error stay in TDS_TDSSummary until the
        ' next run deletes them.
        On Error GoTo ErrPart
        Dim strQuerry As String
        Dim strTDSFromTable As String
        Dim strStatus As String
        Dim dtTemp As DataTable, lnI As Integer
        Dim strPrevDeductee As String = ""
        ' lnStart is the grid row where the current section's detail rows begin. It starts at 0 as
        ' a Long default, which matches the first group starting on row 0.
        Dim lnStart As Long

        ' The standard-edition flag only shows a message and disables the grid and the print
        ' button. It does not leave the method, so the summary is still rebuilt and filled below.
        If blnETDSStandard = True Then
            MsgBox("This Features is available only in TaxPro e-TDS Professional and TaxPro e-TDS Corporate." + vbCrLf + "Contact Northwind Software Support Desk - 020-5550100, +91 5550100100")
            sprSectionWiseReport.Enabled = False
            btnPreviewPrint.Enabled = False
        End If

        ' Both grids share the same space on the form, so the general report grid is hidden before
        ' this one is shown.
        sprReport.Visible = False
        sprSectionWiseReport.Visible = True
        ' Read-only mode stops edits to the computed cells, whose totals are not recalculated
        ' after the method ends.
        sprSectionWiseReport_Sheet1.OperationMode = OperationMode.ReadOnly
        ' Val reads the leading numeric part of the label text, so "12" gives 12 and an empty or
        ' non-numeric label gives 0. Assessee 0 is then used for the delete, for most inserts and
        ' for the final select.
        Dim lnSelectedAssesseeNo As Long = CLng(Val(lblAssesseeNo.Text))
        ' Clearing first makes each run a full rebuild. Without it, a second run would insert the
        ' same grouped rows again, and the grid would show duplicates with doubled section totals.
        strQuerry = "Delete From TDS_TDSSummary Where AssesseeNo =" & lnSelectedAssesseeNo
        RunSql(strQuerry)

        strStatus = ""
        ' Each form keeps one table per year (the year text as it stands), the quarter in its
        ' Quarter column.
        strTDSFromTable = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text

        ' sprStatus holds two rows per form (24Q rows 0/1, 26Q rows 2/3, 27Q rows 4/5, 27EQ rows
        ' 6/7) and one column per quarter (Q1 to Q4 in columns 2 to 5). The upper row is Original
        ' and the lower row is Revised. Revised is tested first, so it wins when both cells are
        ' ticked. When neither is ticked, strStatus stays empty and the quarter is skipped.
        If sprStatus_Sheet1.Cells(1, 2).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(0, 2).Value = True Then
            strStatus = "Original"
        End If

        ' And (not AndAlso) evaluates both sides, so CheckTableExist runs even when no status is
        ' ticked. A missing year table skips the quarter without any message.
        If strStatus <> "" And CheckTableExist(strTDSFromTable) = True Then
            ' blnIsMySql selects the dialect. The SQL Server form quotes the table in brackets and
            ' uses two-argument Isnull, while the MySQL form uses backticks and Ifnull. Both
            ' strings must be kept identical apart from those tokens.
            If Not blnIsMySql Then
                ' Groups the chosen quarter's rows per PAN, employee name, return type and
                ' section, and writes one summary row with the literal quarter and form number.
                ' Example: two Q1 rows for one PAN under one section, paying 10000 and 15000 with
                ' tax 1000 and 1500, become a single row of 25000 and 2500. A NULL UpdationMode
                ' counts as empty and is kept; only 'Delete' rows are dropped.
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                ' Same grouping as the SQL Server statement above, so both databases produce
                ' identical summary rows for the same data.
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If


        ' The status is reset before every block so that a tick read for the previous quarter
        ' cannot carry over when this quarter's cells are both unticked.
        strStatus = ""
        strTDSFromTable = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text

        ' Column 3 of the 24Q row pair holds the Q2 choice.
        If sprStatus_Sheet1.Cells(1, 3).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(0, 3).Value = True Then
            strStatus = "Original"
        End If

        If strStatus <> "" And CheckTableExist(strTDSFromTable) = True Then
            If Not blnIsMySql Then
                ' This statement filters on lnAssesseeNo, a member not assigned in this method,
                ' while the delete and the final select use lnSelectedAssesseeNo. Its rows appear
                ' in the grid only when the two hold the same number.
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted , '24Q' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted , '24Q' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If

        strStatus = ""
        strTDSFromTable = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text

        ' Column 4 of the 24Q row pair holds the Q3 choice.
        If sprStatus_Sheet1.Cells(1, 4).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(0, 4).Value = True Then
            strStatus = "Original"
        End If

        If strStatus <> "" And CheckTableExist(strTDSFromTable) = True Then
            If Not blnIsMySql Then
                ' Q3 salary rows are filtered on lnSelectedAssesseeNo, the same number used by the
                ' delete and the final select.
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If


        strStatus = ""
        strTDSFromTable = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 5 of the 24Q row pair holds the Q4 choice.
        If sprStatus_Sheet1.Cells(1, 5).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(0, 5).Value = True Then
            strStatus = "Original"
        End If

        If strStatus <> "" And CheckTableExist(strTDSFromTable) = True Then
            If Not blnIsMySql Then
                ' Like the Q2 block, this filters on lnAssesseeNo rather than the local
                ' lnSelectedAssesseeNo, so both must match for these rows to reach the grid.
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q4' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q4' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If


        strStatus = ""
        ' Non-salary returns read a separate per-year table, and its ticks sit in sprStatus rows 2
        ' (Original) and 3 (Revised).
        strTDSFromTable = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text

        If sprStatus_Sheet1.Cells(3, 2).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(2, 2).Value = True Then
            strStatus = "Original"
        End If

        If strStatus <> "" And CheckTableExist(strTDSFromTable) = True Then
            If Not blnIsMySql Then
                ' Form 26Q and 27Q rows map onto the same summary columns as 24Q.
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                ' The non-salary table supplies DeducteeName directly, whereas the salary
                ' statements copy EmployeeName into the same summary column.
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If


        strStatus = ""
        strTDSFromTable = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text

        ' Column 3 of the 26Q row pair holds the Q2 choice.
        If sprStatus_Sheet1.Cells(3, 3).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(2, 3).Value = True Then
            strStatus = "Original"
        End If

        If strStatus <> "" And CheckTableExist(strTDSFromTable) = True Then
            If Not blnIsMySql Then
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If

        strStatus = ""
        strTDSFromTable = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text

        ' Column 4 of the 26Q row pair holds the Q3 choice.
        If sprStatus_Sheet1.Cells(3, 4).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(2, 4).Value = True Then
            strStatus = "Original"
        End If

        If strStatus <> "" And CheckTableExist(strTDSFromTable) = True Then
            If Not blnIsMySql Then
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If

        strStatus = ""
        strTDSFromTable = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 5 of the 26Q row pair holds the Q4 choice.
        If sprStatus_Sheet1.Cells(3, 5).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(2, 5).Value = True Then
            strStatus = "Original"
        End If

        If strStatus <> "" And CheckTableExist(strTDSFromTable) = True Then
            If Not blnIsMySql Then
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q4' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q4' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If


        strStatus = ""
        ' Non-resident returns read their own per-year table, and their ticks sit in sprStatus
        ' rows 4 (Original) and 5 (Revised).
        strTDSFromTable = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        If sprStatus_Sheet1.Cells(5, 2).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(4, 2).Value = True Then
            strStatus = "Original"
        End If

        If strStatus <> "" And CheckTableExist(strTDSFromTable) = True Then
            If Not blnIsMySql Then
                ' Rows are tagged '27Q' so that the grid's form column tells them apart from 26Q
                ' rows that share a section code.
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If


        strStatus = ""
        strTDSFromTable = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 3 of the 27Q row pair holds the Q2 choice.
        If sprStatus_Sheet1.Cells(5, 3).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(4, 3).Value = True Then
            strStatus = "Original"
        End If

        If strStatus <> "" And CheckTableExist(strTDSFromTable) = True Then
            If Not blnIsMySql Then
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If

        strStatus = ""
        strTDSFromTable = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 4 of the 27Q row pair holds the Q3 choice.
        If sprStatus_Sheet1.Cells(5, 4).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(4, 4).Value = True Then
            strStatus = "Original"
        End If

        If strStatus <> "" And CheckTableExist(strTDSFromTable) = True Then
            If Not blnIsMySql Then
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If


        strStatus = ""
        strTDSFromTable = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 5 of the 27Q row pair holds the Q4 choice.
        If sprStatus_Sheet1.Cells(5, 5).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(4, 5).Value = True Then
            strStatus = "Original"
        End If

        If strStatus <> "" And CheckTableExist(strTDSFromTable) = True Then
            If Not blnIsMySql Then
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q4' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q4' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If


        strStatus = ""
        ' Collection returns read the TCS table for the year, and their ticks sit in sprStatus
        ' rows 6 (Original) and 7 (Revised).
        strTDSFromTable = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        If sprStatus_Sheet1.Cells(7, 2).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(6, 2).Value = True Then
            strStatus = "Original"
        End If

        ' For Q1 of this form the condition tests only the status, so the insert is attempted
        ' whenever a tick is found.
        If strStatus <> "" Then
            If Not blnIsMySql Then
                ' For 27EQ, the collection code is stored as SectionCode and the tax collected as
                ' TotalTDSDeducted. Collection and deduction rows therefore share the report
                ' columns and are grouped by that code.
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q1' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If

        strStatus = ""
        strTDSFromTable = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 3 of the 27EQ row pair holds the Q2 choice.
        If sprStatus_Sheet1.Cells(7, 3).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(6, 3).Value = True Then
            strStatus = "Original"
        End If

        If strStatus <> "" And CheckTableExist(strTDSFromTable) = True Then
            If Not blnIsMySql Then
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q2' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If


        strStatus = ""
        strTDSFromTable = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 4 of the 27EQ row pair holds the Q3 choice.
        If sprStatus_Sheet1.Cells(7, 4).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(6, 4).Value = True Then
            strStatus = "Original"
        End If

        If strStatus <> "" And CheckTableExist(strTDSFromTable) = True Then
            If Not blnIsMySql Then
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q3' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If


        strStatus = ""
        strTDSFromTable = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 5 of the 27EQ row pair holds the Q4 choice.
        If sprStatus_Sheet1.Cells(7, 5).Value = True Then
            strStatus = "Revised"

        ElseIf sprStatus_Sheet1.Cells(6, 5).Value = True Then
            strStatus = "Original"
        End If

        If strStatus <> "" And CheckTableExist(strTDSFromTable) = True Then
            If Not blnIsMySql Then
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From [" & strTDSFromTable & "] Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q4' And ReturnType='" & strStatus & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            Else
                strQuerry = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From `" & strTDSFromTable & "` Where AssesseeNo = " & lnSelectedAssesseeNo & " And Quarter='Q4' And ReturnType='" & strStatus & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strQuerry)
            End If
        End If

        ' lnI is the next grid row to write. It advances once per detail row and once per Total
        ' row.
        lnI = 0
        ' Setting the row count to zero clears the previous report's cells, spans and colours
        ' before the new rows are sized.
        sprSectionWiseReport_Sheet1.RowCount = 0
        Dim strSectionCode As String = ""
        Dim strForm As String = "", strReturnType As String = "", lnPrevious As Long = 0
        ' Sorting by SectionCode first keeps every section's rows together, which the
        ' section-break test in the loop depends on. Within a section, rows run by form, quarter,
        ' return type, PAN and name.
        strQuerry = "Select PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode, TotalPaymentMade,TotalTDSDeducted  From TDS_TDSSummary Where AssesseeNo =" & lnSelectedAssesseeNo & " Order By SectionCode,FormNo,Quarter, ReturnType,PAN, DeducteeName"
        dtTemp = GetTable(strQuerry)
        ' Sum and Sum1 collect the payment and tax totals of the current section. They are reset
        ' before each Total row is built.
        Dim Sum As Double
        Dim Sum1 As Double
        ' Starting with 100 spare rows leaves room for one Total row per section for up to 100
        ' sections. The checks inside the loop add single rows beyond that.
        sprSectionWiseReport_Sheet1.RowCount = dtTemp.Rows.Count + 100
        For lnRow As Integer = 0 To dtTemp.Rows.Count - 1
            ' Adds a row whenever lnI reaches the last row, so the cell written at lnI always
            ' exists.
            If Not lnI < sprSectionWiseReport_Sheet1.RowCount - 1 Then
                sprSectionWiseReport_Sheet1.RowCount = sprSectionWiseReport_Sheet1.RowCount + 1
            End If
            ' A section ends when the code read differs from the one just written. The lnI <> 0
            ' test stops a Total row before the first record. Example: records 194C, 194C, 194J
            ' give detail rows 0 and 1, a Total at row 2 for 194C, then 194J on row 3.
            If strSectionCode <> dtTemp.Rows(lnRow)("SectionCode").ToString And lnI <> 0 Then
                sprSectionWiseReport_Sheet1.Cells(lnI, 0).Text = strSectionCode
                sprSectionWiseReport_Sheet1.Cells(lnI, 1).Text = "Total"
                ' Merging columns 1 to 6 lets "Total" run across form, quarter, type, PAN, name
                ' and the unused column 6.
                sprSectionWiseReport_Sheet1.Cells(lnI, 1).ColumnSpan = 6
                sprSectionWiseReport_Sheet1.Rows(lnI).BackColor = Color.FromArgb(224, 224, 224)
                ' Merges column 0 over the section's detail rows so the code is shown once. With
                ' lnStart 0 and lnI 2, the span of 2 covers rows 0 and 1 and leaves the Total
                ' row's own code cell apart.
                sprSectionWiseReport_Sheet1.Cells(lnStart, 0).RowSpan = lnI - lnStart
                Sum = 0
                Sum1 = 0

                ' Totals are read back from the grid cells rather than from dtTemp. Val turns
                ' "25000.50" into 25000.5 and an empty cell into 0.
                For i As Long = lnStart To lnI - 1
                    Sum = Sum + Val(sprSectionWiseReport_Sheet1.Cells(i, 7).Value)
                    Sum1 = Sum1 + Val(sprSectionWiseReport_Sheet1.Cells(i, 8).Value)
                Next
                sprSectionWiseReport_Sheet1.Cells(lnI, 7).Value = Sum
                sprSectionWiseReport_Sheet1.Cells(lnI, 8).Value = Sum1
                ' The Total row uses up one grid row, and the next section's detail rows begin
                ' right after it.
                lnI = lnI + 1
                lnStart = lnI
            End If

            ' The row may have grown by one for the Total, so the size is checked again before the
            ' detail row is written.
            If Not lnI < sprSectionWiseReport_Sheet1.RowCount - 1 Then
                sprSectionWiseReport_Sheet1.RowCount = sprSectionWiseReport_Sheet1.RowCount + 1
            End If
            ' The section code is written on every detail row, but after the row span is set only
            ' the group's first cell shows. strSectionCode then becomes the reference for the next
            ' break test.
            sprSectionWiseReport_Sheet1.Cells(lnI, 0).Text = dtTemp.Rows(lnRow)("SectionCode").ToString
            strSectionCode = dtTemp.Rows(lnRow)("SectionCode").ToString
            sprSectionWiseReport_Sheet1.Cells(lnI, 1).Text = dtTemp.Rows(lnRow)("FormNo").ToString
            sprSectionWiseReport_Sheet1.Cells(lnI, 2).Text = dtTemp.Rows(lnRow)("Quarter").ToString
            sprSectionWiseReport_Sheet1.Cells(lnI, 3).Text = dtTemp.Rows(lnRow)("ReturnType").ToString
            sprSectionWiseReport_Sheet1.Cells(lnI, 4).Text = dtTemp.Rows(lnRow)("PAN").ToString
            sprSectionWiseReport_Sheet1.Cells(lnI, 5).Text = dtTemp.Rows(lnRow)("DeducteeName").ToString
            ' Amounts go in as text. A NULL sum becomes an empty string, which Val counts as 0
            ' when the totals are added.
            sprSectionWiseReport_Sheet1.Cells(lnI, 7).Text = dtTemp.Rows(lnRow)("TotalPaymentMade").ToString
            sprSectionWiseReport_Sheet1.Cells(lnI, 8).Text = dtTemp.Rows(lnRow)("TotalTDSDeducted").ToString
            lnI = lnI + 1
        Next
        ' After the last record, the final section still needs its Total row, because no section
        ' change follows it.
        If Not lnI < sprSectionWiseReport_Sheet1.RowCount - 1 Then
            sprSectionWiseReport_Sheet1.RowCount = sprSectionWiseReport_Sheet1.RowCount + 1
        End If
        ' When the summary is empty, the loop never runs. This still writes a Total row at row 0
        ' with an empty code, a row span of 0 and sums of 0.
        sprSectionWiseReport_Sheet1.Cells(lnI, 0).Text = strSectionCode
        sprSectionWiseReport_Sheet1.Cells(lnI, 1).Text = "Total"
        sprSectionWiseReport_Sheet1.Cells(lnI, 1).ColumnSpan = 6
        sprSectionWiseReport_Sheet1.Rows(lnI).BackColor = Color.FromArgb(224, 224, 224)
        sprSectionWiseReport_Sheet1.Cells(lnStart, 0).RowSpan = lnI - lnStart
        Sum = 0
        Sum1 = 0

        ' Sums rows lnStart to lnI - 1, which are exactly the last section's detail rows. When no
        ' rows exist, the range is empty.
        For i As Long = lnStart To lnI - 1
            Sum = Sum + Val(sprSectionWiseReport_Sheet1.Cells(i, 7).Value)
            Sum1 = Sum1 + Val(sprSectionWiseReport_Sheet1.Cells(i, 8).Value)
        Next
        sprSectionWiseReport_Sheet1.Cells(lnI, 7).Value = Sum
        sprSectionWiseReport_Sheet1.Cells(lnI, 8).Value = Sum1
        ' Each of columns 0 to 8 is resized to fit its widest content, including the merged Total
        ' cells.
        lnI = 0
        While lnI <= 8
            sprSectionWiseReport_Sheet1.Columns(lnI).Width = sprSectionWiseReport_Sheet1.Columns(lnI).GetPreferredWidth
            lnI = lnI + 1

        End While

' Normal exit point, and also the target of Resume after an error, so both paths leave the method
' here.
Err1:
        Exit Sub
' Logs the fixed procedure name through ClsError and reports it. Resume Err1 then clears the error
' state and exits, leaving the grid with whatever rows were written before the failure.
ErrPart:
        Dim strProcName As String
        strProcName = "Error at frmETDSReport : NormalSectionWiseTDSSummaryReport "
        ClsError.LogError(strProcName)
        ClsError.ReportErrors()
        Resume Err1

    End Sub


End Class
