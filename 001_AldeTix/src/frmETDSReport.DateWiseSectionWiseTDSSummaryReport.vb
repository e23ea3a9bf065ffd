' Builds a section-wise TDS summary for the current assessee and shows it in the
' sprSectionWiseReport grid. The method first deletes the assessee's rows from TDS_TDSSummary. It
' then runs up to sixteen INSERT…SELECT statements, one for each form (138, 140, 144, 143) and
' quarter (Q1–Q4). Each statement copies grouped totals from that form's transaction table for the
' current financial year. Checkbox cells in sprStatus_Sheet1 decide which quarters are copied and
' whether as Original or Revised. The summary is then read back sorted by section code, and a
' shaded Total row is inserted after each run of one section. The order matters: delete, then
' inserts, then the read, because the grid shows only what the summary table holds at the end.
Imports System.Data
Imports System.Data.OleDb
Imports ACA_TDS
Imports System.Security.Cryptography
Imports ICSharpCode.SharpZipLib.Zip
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.Drawing.Printing
Imports System.ServiceModel.Description
Imports System.Web.UI.WebControls
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Web.UI
Imports System.CodeDom
Imports System.Web
Imports Browser = System.Web.HttpBrowserCapabilities
Imports FarPoint.Win.Spread.Model
Imports CrystalDecisions.ReportSource
Imports System.ComponentModel
Imports System.Reflection.Emit
Imports System.Net.Mail
Imports Microsoft.Win32
Imports System.Net.NetworkInformation
Imports System.Runtime.InteropServices
Imports System.ServiceModel
Imports System.Web.Services.Description
Imports System.Text.RegularExpressions
Imports System.Text.Encoding
Imports System.Threading.Thread

Imports System.Security
Imports System.Web.Security
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI.WebControls.WebParts

Imports System.Drawing.Font
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports System.ComponentModel.DescriptionAttribute


Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds TDS_TDSSummary from the year's form tables and then fills
    ''' sprSectionWiseReport_Sheet1 from it. The database is the hand-off point between the two
    ''' halves, so the grid never reads the transaction tables directly. Every statement is sent to
    ''' the engine chosen by blnIsMySql, which picks between two versions of each query.
    ''' </summary>
    Private Sub DateWiseSectionWiseTDSSummaryReport()

        ' From here on, any runtime error jumps to ErrHandler, which shows Err.Description and
        ' leaves through ErrExit. Work already sent to the database before the error, such as the
        ' delete and any completed inserts, is not undone in this method.
        On Error GoTo ErrHandler

        ' In the Standard edition only the section grid and the preview/print button are disabled
        ' after the message. Execution continues into the rebuild below.
        If blnETDSStandard = True Then
            MsgBox("This Features is available only in TaxPro e-TDS Professional and TaxPro e-TDS Corporate." & vbCrLf & _
                             "Contact Northwind Software - 0000-0000000, +00 0000000000", MsgBoxStyle.OkOnly)
            ' With the grid disabled it can still be filled, but the user cannot scroll or select
            ' in it.
            sprSectionWiseReport.Enabled = False
            btnPreviewPrint.Enabled = False

        End If
        ' The section-wise grid replaces sprReport on screen, so only one report grid is visible
        ' at a time.
        sprReport.Visible = False
        sprSectionWiseReport.Visible = True
        ' Read-only mode stops edits to the computed detail rows and the subtotal rows written
        ' further down.
        sprSectionWiseReport_Sheet1.OperationMode = OperationMode.ReadOnly

        Dim str As String
        ' Clearing this assessee's rows first lets the report be run again without adding a second
        ' copy of every total. The assessee number is joined into the SQL without quotes, so
        ' lblAssesseeNo.Text has to be a bare number for the statement to parse.
        str = "Delete From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text
        Connect.RunSql(str)

        ' The same year suffix is rebuilt for every form block below, while the form prefix
        ' changes from block to block.
        Dim TableName As String
        ' An empty ReturnType means that neither box was ticked for the current form and quarter,
        ' and the block then skips its insert.
        Dim ReturnType As String = ""

        ' The financial-year text has each hyphen turned into an underscore to form the table
        ' name. The grid must hold the same text the year tables were created with, or no
        ' table is found.
        TableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' sprStatus_Sheet1 holds one pair of rows per form: rows 0/1 for Form 138, 2/3 for 140,
        ' 4/5 for 144 and 6/7 for 143. Columns 2–5 are Q1–Q4. The odd row of each pair is Revised
        ' and the even row is Original. Revised is tested first, so if both boxes are ticked, e.g.
        ' Cells(1,2) and Cells(0,2) are both True, the quarter is copied as Revised only.
        If sprStatus_Sheet1.Cells(1, 2).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 2).Value = True Then
            ReturnType = "Original"
        End If

        ' VB's And does not short-circuit, so CheckTableExist is called even when ReturnType is
        ' empty. The insert runs only when a box is ticked and the year's table exists.
        If ReturnType <> "" And CheckTableExist(TableName) = True Then
            Dim strQuery As String

            ' The two branches differ only in the null function: Isnull on the non-MySQL engine
            ' and Ifnull on MySQL. Any change to one query has to be made in both branches.
            If blnIsMySql = False Then
                ' Wrapping UpdationMode as Isnull(...,'') keeps rows whose mode is NULL; without
                ' it, NOT IN would drop them. Only rows marked 'Delete' are left out. Rows are
                ' summed per assessee, PAN, employee, return type, section and payment date. For
                ' example, two payments of 10000 and 5000 with tax of 1000 and 500 on the same
                ' date and section become one row of 15000 and 1500. The Order By here does not
                ' set the report order, because the read below sorts on its own.
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & ReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If

        End If

        ' Resetting ReturnType stops the previous quarter's choice from carrying into this block
        ' when neither of its boxes is ticked.
        ReturnType = ""

        TableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Column 3 is Q2 for Form 138 (rows 1 = Revised, 0 = Original).
        If sprStatus_Sheet1.Cells(1, 3).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 3).Value = True Then
            ReturnType = "Original"
        End If

        If ReturnType <> "" And CheckTableExist(TableName) = True Then
            Dim strQuery As String
            If blnIsMySql = False Then
                ' This block filters on lnAssesseeNo, while the delete above and the read below
                ' use lblAssesseeNo.Text. Its rows reach the report only when both hold the same
                ' assessee number.
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted , '138' From " & TableName & _
                " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q2' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted , '138' From " & TableName & _
                " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q2' And ReturnType='" & ReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If

        End If

        ReturnType = ""

        TableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Column 4 is Q3 for Form 138.
        If sprStatus_Sheet1.Cells(1, 4).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 4).Value = True Then
            ReturnType = "Original"
        End If

        If ReturnType <> "" And CheckTableExist(TableName) = True Then
            Dim strQuery As String
            If blnIsMySql = False Then
                ' The quarter literal in the SELECT list and the Quarter filter in the WHERE
                ' clause must match. The literal is what gets stored, and the filter decides which
                ' source rows are summed.
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & ReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If

        End If

        ReturnType = ""

        TableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Column 5 is Q4 for Form 138, the last of the four salary blocks.
        If sprStatus_Sheet1.Cells(1, 5).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 5).Value = True Then
            ReturnType = "Original"
        End If

        If ReturnType <> "" And CheckTableExist(TableName) = True Then
            Dim strQuery As String
            If blnIsMySql = False Then
                ' Like the Q2 block, this one filters on lnAssesseeNo rather than the label text
                ' used for the delete and the read.
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & TableName & _
                " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q4' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & TableName & _
                " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q4' And ReturnType='" & ReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If

        End If

        ReturnType = ""

        ' Form 140 rows keep the code in TDSSection, and AmountPaid and TotalTDS fill the two
        ' amounts.
        TableName = "TDSForm140_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Form 140 uses status rows 2 (Original) and 3 (Revised), with the same quarter columns
        ' 2–5 as Form 138.
        If sprStatus_Sheet1.Cells(3, 2).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 2).Value = True Then
            ReturnType = "Original"
        End If

        If ReturnType <> "" And CheckTableExist(TableName) = True Then
            Dim strQuery As String
            If blnIsMySql = False Then
                ' Form 140 tables name the payee column DeducteeName rather than EmployeeName, so
                ' that column is both selected and grouped on here. FormNo is stored as the
                ' literal '140', which lets the report tell these rows from salary rows that share
                ' a section.
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & TableName & _
                " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q1' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & TableName & _
                " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q1' And ReturnType='" & ReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If
        End If

        ReturnType = ""

        TableName = "TDSForm140_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Column 3 is Q2 for Form 140 (rows 3 = Revised, 2 = Original).
        If sprStatus_Sheet1.Cells(3, 3).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 3).Value = True Then
            ReturnType = "Original"
        End If

        If ReturnType <> "" And CheckTableExist(TableName) = True Then
            Dim strQuery As String
            If blnIsMySql = False Then
                ' From this block on, the filter uses lblAssesseeNo.Text again, the same value the
                ' delete and the final read use.
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & ReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If

        End If

        ReturnType = ""

        TableName = "TDSForm140_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Column 4 is Q3 for Form 140.
        If sprStatus_Sheet1.Cells(3, 4).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 4).Value = True Then
            ReturnType = "Original"
        End If

        If ReturnType <> "" And CheckTableExist(TableName) = True Then
            Dim strQuery As String
            If blnIsMySql = False Then
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & ReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If
        End If

        ReturnType = ""

        TableName = "TDSForm140_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Column 5 is Q4 for Form 140.
        If sprStatus_Sheet1.Cells(3, 5).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 5).Value = True Then
            ReturnType = "Original"
        End If

        If ReturnType <> "" And CheckTableExist(TableName) = True Then
            Dim strQuery As String
            If blnIsMySql = False Then
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & ReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If
        End If


        ReturnType = ""

        ' Form 144 uses status rows 4 (Original) and 5 (Revised). Its table has the same column
        ' names as Form 140, so the queries differ only in table name and FormNo.
        TableName = "TDSForm144_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If sprStatus_Sheet1.Cells(5, 2).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 2).Value = True Then
            ReturnType = "Original"
        End If

        If ReturnType <> "" And CheckTableExist(TableName) = True Then
            Dim strQuery As String
            If blnIsMySql = False Then
                ' The stored FormNo '144' is the only thing that tells these rows apart from Form
                ' 140 rows with the same section, quarter and payee.
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & ReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If
        End If

        ReturnType = ""

        TableName = "TDSForm144_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Column 3 is Q2 for Form 144.
        If sprStatus_Sheet1.Cells(5, 3).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 3).Value = True Then
            ReturnType = "Original"
        End If

        If ReturnType <> "" And CheckTableExist(TableName) = True Then
            Dim strQuery As String
            If blnIsMySql = False Then
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & ReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If

        End If

        ReturnType = ""

        TableName = "TDSForm144_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Column 4 is Q3 for Form 144.
        If sprStatus_Sheet1.Cells(5, 4).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 4).Value = True Then
            ReturnType = "Original"
        End If

        If ReturnType <> "" And CheckTableExist(TableName) = True Then
            Dim strQuery As String
            If blnIsMySql = False Then
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & ReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If

        End If

        ReturnType = ""

        TableName = "TDSForm144_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Column 5 is Q4 for Form 144.
        If sprStatus_Sheet1.Cells(5, 5).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 5).Value = True Then
            ReturnType = "Original"
        End If

        If ReturnType <> "" And CheckTableExist(TableName) = True Then
            Dim strQuery As String
            If blnIsMySql = False Then
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                ' MySQL treats function names without regard to case, so the lowercase ifnull here
                ' acts the same as Ifnull in the other blocks.
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & ReturnType & "' And ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If

        End If

        ReturnType = ""

        ' Form 143 is a collection return. PAN and DeducteeName fill the payee columns,
        ' TDSSection is stored as SectionCode.
        ' TotalTDS goes into TotalTDSDeducted, so collected tax is grouped and
        ' subtotalled by collection code in the same columns as deducted tax.
        TableName = "TDSForm143_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Form 143 uses status rows 6 (Original) and 7 (Revised), the last pair in
        ' sprStatus_Sheet1.
        If sprStatus_Sheet1.Cells(7, 2).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 2).Value = True Then
            ReturnType = "Original"
        End If

        ' The Q1 block for Form 143 is gated on ReturnType alone. The Q2–Q4 blocks after it also
        ' test CheckTableExist.
        If ReturnType <> "" Then
            Dim strQuery As String

            If blnIsMySql = False Then
                ' FormNo '143' is stored so these collection rows can be told apart in the report
                ' from the deduction rows that sit beside them.
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & ReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If

        End If

        ReturnType = ""

        TableName = "TDSForm143_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Column 3 is Q2 for Form 143.
        If sprStatus_Sheet1.Cells(7, 3).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 3).Value = True Then
            ReturnType = "Original"
        End If

        If ReturnType <> "" And CheckTableExist(TableName) = True Then
            Dim strQuery As String
            If blnIsMySql = False Then
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & ReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If

        End If

        ReturnType = ""

        TableName = "TDSForm143_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Column 4 is Q3 for Form 143.
        If sprStatus_Sheet1.Cells(7, 4).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 4).Value = True Then
            ReturnType = "Original"
        End If

        If ReturnType <> "" And CheckTableExist(TableName) = True Then
            Dim strQuery As String
            If blnIsMySql = False Then
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & ReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If

        End If

        ReturnType = ""

        TableName = "TDSForm143_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Column 5 is Q4 for Form 143, the last insert before the summary is read back.
        If sprStatus_Sheet1.Cells(7, 5).Value = True Then
            ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 5).Value = True Then
            ReturnType = "Original"
        End If

        If ReturnType <> "" And CheckTableExist(TableName) = True Then
            Dim strQuery As String
            If blnIsMySql = False Then
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & ReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            Else
                strQuery = "Insert INTO TDS_TDSSummary " & _
                " (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & ReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                "  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate" & _
                " Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Connect.RunSql(strQuery)
            End If

        End If


        ' RowCount is the next grid row to write, and it counts both detail rows and Total rows.
        ' TDSSectionCode holds the section of the last detail row written. FirstRowIndex is the
        ' first detail row of the current section group.
        Dim RowCount As Integer = 0
        Dim TDSSectionCode As String = "" ' used for subtotal

        Dim FirstRowIndex As Long = 0
        ' Setting the row count to zero clears any rows, spans and colours left from an earlier
        ' run before the new rows are sized.
        sprSectionWiseReport_Sheet1.RowCount = 0
        If blnIsMySql = False Then
            ' SectionCode must be the first sort key. The subtotal logic closes a group only when
            ' the section changes, so any other leading key would split one section across several
            ' Total rows. PaymentDate is stored as dd/mm/yyyy text. Converting it with style 103
            ' here, or str_to_date with '%d/%m/%Y' on MySQL, sorts it by date, whereas plain text
            ' order would sort by day first.
            str = "Select PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode,PaymentDate, TotalPaymentMade,TotalTDSDeducted " & _
                                                           " From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text & _
                                                            " Order By SectionCode,FormNo,Quarter, ReturnType,Convert(smalldatetime,PaymentDate,103),PAN, DeducteeName"
        Else
            str = "Select PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode,PaymentDate, TotalPaymentMade,TotalTDSDeducted " & _
                                                           " From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text & _
                                                            " Order By SectionCode,FormNo,Quarter, ReturnType,str_to_date(PaymentDate,'%d/%m/%Y'),PAN, DeducteeName"
        End If


        Dim tblAselWiseReport As DataTable
        ' The whole summary for the assessee is loaded into memory before any grid rows are
        ' written.
        tblAselWiseReport = Connect.GetTable(str)
        ' Detail rows need one grid row each, and every section adds one Total row. The extra 100
        ' rows leave room for those. For example, 10 detail rows in 3 sections need 13 rows, and
        ' 110 are allocated. The checks inside the loop add a row whenever RowCount gets within
        ' one row of the end.
        sprSectionWiseReport_Sheet1.RowCount = tblAselWiseReport.Rows.Count + 100
        For i As Integer = 0 To tblAselWiseReport.Rows.Count - 1

            'For Subtotal
            If RowCount >= sprSectionWiseReport_Sheet1.RowCount - 1 Then
                ' Adding one row here keeps at least one free row past RowCount before a Total row
                ' is written.
                sprSectionWiseReport_Sheet1.RowCount = sprSectionWiseReport_Sheet1.RowCount + 1
            End If

            ' The Total row is written when the incoming row's section differs from the group
            ' being built. The RowCount = 0 test stops an empty Total row from appearing before
            ' the first detail row.
            If TDSSectionCode <> tblAselWiseReport.Rows(i)("SectionCode").ToString And Not RowCount = 0 Then

                ' The finished group's section code goes in column 0. The word Total spans columns
                ' 1–6, so the two sums in columns 7 and 8 sit under the amount columns.
                sprSectionWiseReport_Sheet1.Cells(RowCount, 0).Text = TDSSectionCode
                sprSectionWiseReport_Sheet1.Cells(RowCount, 1).Text = "Total"
                sprSectionWiseReport_Sheet1.Cells(RowCount, 1).ColumnSpan = 6
                ' The light grey background marks subtotal rows. Detail rows keep the default
                ' colour.
                sprSectionWiseReport_Sheet1.Rows(RowCount).BackColor = Color.FromArgb(224, 224, 224)
                ' The span on the group's first row merges column 0 over its detail rows only. For
                ' example, with FirstRowIndex 0 and RowCount 3, it spans 3 rows covering rows 0–2,
                ' and the Total sits in row 3.
                sprSectionWiseReport_Sheet1.Cells(FirstRowIndex, 0).RowSpan = CInt(RowCount - FirstRowIndex)
                Dim dblTotalPaymentMade As Double = 0
                Dim dblTotalTDSDeducted As Double = 0
                ' The sums are taken from the grid cells just written, not from the DataTable. Val
                ' turns the text in columns 7 and 8 into numbers, and empty or non-numeric text
                ' counts as 0.
                For l As Long = FirstRowIndex To RowCount - 1

                    dblTotalPaymentMade = dblTotalPaymentMade + Val(sprSectionWiseReport_Sheet1.Cells(l, 7).Value)
                    dblTotalTDSDeducted = dblTotalTDSDeducted + Val(sprSectionWiseReport_Sheet1.Cells(l, 8).Value)
                Next
                sprSectionWiseReport_Sheet1.Cells(RowCount, 7).Value = dblTotalPaymentMade
                sprSectionWiseReport_Sheet1.Cells(RowCount, 8).Value = dblTotalTDSDeducted
                ' Moving past the Total row makes the next detail row start a new group, and
                ' FirstRowIndex marks where its span and sums begin.
                RowCount = RowCount + 1
                FirstRowIndex = RowCount

            End If


            ' This second growth check covers the case where a Total row was just written and the
            ' detail row now needs a row of its own.
            If RowCount >= sprSectionWiseReport_Sheet1.RowCount - 1 Then
                sprSectionWiseReport_Sheet1.RowCount = sprSectionWiseReport_Sheet1.RowCount + 1
            End If

            ' Grid columns are 0 section, 1 form, 2 quarter, 3 return type, 4 PAN, 5 name, 6 date,
            ' 7 amount paid and 8 TDS. The subtotal code reads columns 7 and 8 by index, so moving
            ' these columns means changing both places.
            sprSectionWiseReport_Sheet1.Cells(RowCount, 0).Text = tblAselWiseReport.Rows(i)("SectionCode").ToString
            ' The section is remembered so the next row can be compared with it and the group
            ' closed when it changes.
            TDSSectionCode = tblAselWiseReport.Rows(i)("SectionCode").ToString
            sprSectionWiseReport_Sheet1.Cells(RowCount, 1).Text = tblAselWiseReport.Rows(i)("FormNo").ToString
            sprSectionWiseReport_Sheet1.Cells(RowCount, 2).Text = tblAselWiseReport.Rows(i)("Quarter").ToString
            sprSectionWiseReport_Sheet1.Cells(RowCount, 3).Text = tblAselWiseReport.Rows(i)("ReturnType").ToString
            sprSectionWiseReport_Sheet1.Cells(RowCount, 4).Text = tblAselWiseReport.Rows(i)("PAN").ToString
            sprSectionWiseReport_Sheet1.Cells(RowCount, 5).Text = tblAselWiseReport.Rows(i)("DeducteeName").ToString
            sprSectionWiseReport_Sheet1.Cells(RowCount, 6).Text = tblAselWiseReport.Rows(i)("PaymentDate").ToString
            ' The amounts are written as text from ToString. The subtotal step later reads them
            ' back through Val.
            sprSectionWiseReport_Sheet1.Cells(RowCount, 7).Text = tblAselWiseReport.Rows(i)("TotalPaymentMade").ToString
            sprSectionWiseReport_Sheet1.Cells(RowCount, 8).Text = tblAselWiseReport.Rows(i)("TotalTDSDeducted").ToString
            RowCount += 1

        Next

        'For Subtotal
        If RowCount >= sprSectionWiseReport_Sheet1.RowCount - 1 Then
            sprSectionWiseReport_Sheet1.RowCount = sprSectionWiseReport_Sheet1.RowCount + 1
        End If

        ' The loop closes a group only when the next row starts a new section, so the last group's
        ' Total is written here. When the summary is empty, RowCount and FirstRowIndex are both 0.
        ' That gives a Total row at row 0 with a blank section, a span of 0 and sums of 0, because
        ' the loop from 0 to -1 never runs.
        sprSectionWiseReport_Sheet1.Cells(RowCount, 0).Text = TDSSectionCode
        sprSectionWiseReport_Sheet1.Cells(RowCount, 1).Text = "Total"
        sprSectionWiseReport_Sheet1.Cells(RowCount, 1).ColumnSpan = 6
        sprSectionWiseReport_Sheet1.Rows(RowCount).BackColor = Color.FromArgb(224, 224, 224)
        sprSectionWiseReport_Sheet1.Cells(FirstRowIndex, 0).RowSpan = CInt(RowCount - FirstRowIndex)
        Dim dblTotalPaymentMade1 As Double = 0
        Dim dblTotalTDSDeducted1 As Double = 0
        ' This is the same summing as inside the loop, over the rows from FirstRowIndex up to the
        ' final Total row.
        For l As Long = FirstRowIndex To RowCount - 1

            dblTotalPaymentMade1 = dblTotalPaymentMade1 + Val(sprSectionWiseReport_Sheet1.Cells(l, 7).Value)
            dblTotalTDSDeducted1 = dblTotalTDSDeducted1 + Val(sprSectionWiseReport_Sheet1.Cells(l, 8).Value)
        Next
        sprSectionWiseReport_Sheet1.Cells(RowCount, 7).Value = dblTotalPaymentMade1
        sprSectionWiseReport_Sheet1.Cells(RowCount, 8).Value = dblTotalTDSDeducted1

        ' Columns 0–8 are resized to fit their content only after all detail and Total rows are
        ' filled, so both kinds of row are taken into account.
        For i As Integer = 0 To 8
            sprSectionWiseReport_Sheet1.Columns(i).Width = sprSectionWiseReport_Sheet1.Columns(i).GetPreferredWidth
        Next

' On success the method falls through to here, and Exit Sub keeps it from running into the error
' handler below.
ErrExit:
        Exit Sub

ErrHandler:
        ' The message names the form and method and gives Err.Description. Resume ErrExit then
        ' clears the error and leaves, so a failure part way through leaves the grid only partly
        ' filled.
        MsgBox("Error at frmETDSReport : DateWiseSectionWiseTDSSummaryReport " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrExit

    End Sub


End Class
