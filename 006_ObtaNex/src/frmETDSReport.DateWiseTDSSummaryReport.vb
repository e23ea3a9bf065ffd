' Builds a per-PAN summary of tax amounts for the current assessee and shows it in the sprReport
' grid. DateWiseTDSSummaryReport first empties the assessee's rows in TDS_TDSSummary. For each of
' the four forms and four quarters whose return is ticked in sprStatus_Sheet1, it then copies
' grouped totals from that form's year table into TDS_TDSSummary. Finally it reads the summary
' back, sorted by PAN and payment date, and writes one grid row per record plus a grey Total row
' after each PAN. The SQL is built in two dialects chosen by blnIsMySql, and writes and reads go
' through Connect.RunSql and Connect.GetTable.
Imports System.Data.OleDb
Imports RestSharp
Imports Newtonsoft.Json
Imports System.Text.RegularExpressions
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.ServiceModel
Imports System.Security




Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The method runs in one pass: clear, fill, read, render. TDS_TDSSummary is a scratch table
    ''' keyed by AssesseeNo, so the delete must come before the sixteen insert blocks. Without it,
    ''' rows from an earlier run would be read back and summed again into the grid.
    ''' </summary>
    Private Sub DateWiseTDSSummaryReport()
        ' Any runtime error below jumps to err_handler, which logs it and leaves the method. Steps
        ' already done stay done, so TDS_TDSSummary can be left holding only some forms' rows and
        ' the grid only partly filled.
        On Error GoTo err_handler
        ' When blnETDSStandard is True the user sees the message and the grid and the print and
        ' export buttons are disabled. There is no exit inside this block, so the summary is still
        ' rebuilt and drawn into the disabled grid.
        If blnETDSStandard = True Then
            MsgBox("This Features is available only in TaxPro e-TDS Professional and TaxPro e-TDS Corporate." & vbCrLf & "Contact Sample Software Vendor - 00000-000000")
            Me.sprReport.Enabled = False
            Me.btnPreviewPrint.Enabled = False
            Me.btnExportToExcel.Enabled = False
        End If

        ' The two grids share the display, and this report fills only sprReport. So sprReport is
        ' shown and the section-wise grid is hidden.
        Me.sprReport.Visible = True
        Me.sprSectionWiseReport.Visible = False

        Dim strSQL As String = ""
        ' AssesseeNo is concatenated without quotes, so lblAssesseeNo.Text must hold a bare
        ' number. The same value filters this delete, every insert and the final select, which
        ' keeps one assessee's rows apart from others in the shared table.
        strSQL = "Delete From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text
        Call Connect.RunSql(strSQL)

        ' strReturnType carries the chosen return type for one form and quarter at a time. It is
        ' reset to an empty string before each block so a choice made for the previous quarter
        ' cannot carry into the next one.
        Dim strReturnType As String
        Dim strTableName As String = ""
        ' sprStatus_Sheet1 holds a pair of rows per form, with the odd row for Revised and the
        ' even row above it for Original. Columns 2 to 5 stand for Q1 to Q4. For this first block
        ' that means rows 1 and 0 and column 2.
        strReturnType = ""
        'For Q1
        If Me.sprStatus_Sheet1.Cells(1, 2).Value = True Then
            ' Revised is tested first, so when both cells of a pair are True the Revised rows are
            ' summarised. When neither is True, strReturnType stays empty and the quarter is
            ' skipped.
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(0, 2).Value = True Then
            ' Original is used only when the Revised cell is not True. The value becomes a literal
            ' in the WHERE clause, so it must match the ReturnType text stored in the transaction
            ' table exactly.
            strReturnType = "Original"
        End If

        ' Each form keeps one table per year (the year text as it stands), the quarter in its
        ' Quarter column.
        strTableName = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text

        ' VB's And does not short-circuit, so CheckTableExist is called even when no return type
        ' was ticked. The insert runs only when a type was chosen and the year table for this form
        ' exists, so a year with no table for a form is skipped without raising an error.
        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            ' The two branches differ only in dialect. The non-MySQL branch uses square brackets
            ' and Isnull; the MySQL branch uses backticks and Ifnull. A change to a column or
            ' filter has to be made in both strings and in all sixteen blocks.
            If blnIsMySql = False Then
                ' Rows are grouped by assessee, PAN, name, return type, section and payment date,
                ' so several payments to one deductee under one section on one day become one
                ' summary row. Example: payments of 10000 and 5000 on the same date under the same
                ' section insert one row with TotalPaymentMade 15000. The form number is a
                ' literal, here 24Q, and EmployeeName fills DeducteeName.
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' From [" & strTableName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            Else
                ' Without Ifnull, a null UpdationMode would make NOT IN ('Delete') unknown and the
                ' row would be dropped. With it, a null counts as empty and the row is kept. A
                ' null PAN is still excluded, because the empty string is in the PAN list
                ' alongside the three placeholder codes.
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' From `" & strTableName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            End If
        End If

        ' Each quarter block rebuilds the same table name. Only the quarter literal and the status
        ' column change.
        strReturnType = ""

        'For Q2
        strTableName = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 3 of the status grid is Q2. Rows 1 and 0 are still the salary form's Revised and
        ' Original cells.
        If Me.sprStatus_Sheet1.Cells(1, 3).Value = True Then
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(0, 3).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' This is identical to the Q1 query except for the 'Q2' literal, which appears
                ' both as the stored Quarter value and in the WHERE filter. The two must stay
                ' equal or rows would be filed under the wrong quarter.
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted , '24Q' From [" & strTableName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            Else
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted , '24Q' From `" & strTableName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            End If
        End If

        strReturnType = ""
        'For Q3

        strTableName = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 4 selects Q3 for the salary form.
        If Me.sprStatus_Sheet1.Cells(1, 4).Value = True Then
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(0, 4).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' From [" & strTableName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            Else
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' From `" & strTableName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            End If

        End If

        strReturnType = ""
        'For Q4
        strTableName = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Column 5 selects Q4, the last status column read for each form.
        If Me.sprStatus_Sheet1.Cells(1, 5).Value = True Then
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(0, 5).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' From [" & strTableName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            Else
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '24Q' From `" & strTableName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            End If
        End If

        strReturnType = ""
        'For Q1
        strTableName = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Non-salary block: status rows 3 (Revised) and 2 (Original), form literal 26Q. The name
        ' now comes from the DeducteeName column rather than EmployeeName.
        If Me.sprStatus_Sheet1.Cells(3, 2).Value = True Then
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(2, 2).Value = True Then
            strReturnType = "Original"
        End If

        ' This is guarded like the salary blocks. If the non-salary year table is missing, the
        ' summary holds only the other forms' rows.
        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' Null handling and filters match the 24Q queries.
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From [" & strTableName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            Else
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From `" & strTableName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            End If
        End If

        strReturnType = ""
        'For Q2
        strTableName = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        If Me.sprStatus_Sheet1.Cells(3, 3).Value = True Then
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(2, 3).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From [" & strTableName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)

            Else
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From `" & strTableName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)

            End If

        End If

        strReturnType = ""
        'For Q3
        strTableName = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        If Me.sprStatus_Sheet1.Cells(3, 4).Value = True Then
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(2, 4).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From [" & strTableName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            Else
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From `" & strTableName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            End If
        End If

        strReturnType = ""
        'For Q4
        strTableName = "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        If Me.sprStatus_Sheet1.Cells(3, 5).Value = True Then
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(2, 5).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From [" & strTableName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            Else
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '26Q' From `" & strTableName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            End If

        End If

        strReturnType = ""
        'For Q1
        strTableName = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Non-resident block: status rows 5 and 4, form literal 27Q. The grouping and filters are
        ' otherwise the same as for the other forms.
        If Me.sprStatus_Sheet1.Cells(5, 2).Value = True Then
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(4, 2).Value = True Then
            strReturnType = "Original"
        End If

        ' Non-resident totals come from the same AmountPaid and TotalTDS columns, so each year
        ' table read here must carry those column names and Quarter, ReturnType, PAN and
        ' UpdationMode.
        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From [" & strTableName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            Else
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From `" & strTableName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            End If

        End If

        strReturnType = ""
        'For Q2
        strTableName = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        If Me.sprStatus_Sheet1.Cells(5, 3).Value = True Then
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(4, 3).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From [" & strTableName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            Else
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From `" & strTableName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)

            End If

        End If

        strReturnType = ""
        'For Q3
        strTableName = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        If Me.sprStatus_Sheet1.Cells(5, 4).Value = True Then
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(4, 4).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From [" & strTableName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            Else
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From `" & strTableName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            End If
        End If

        strReturnType = ""
        'For Q4
        strTableName = "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        If Me.sprStatus_Sheet1.Cells(5, 5).Value = True Then
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(4, 5).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From [" & strTableName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            Else
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27Q' From `" & strTableName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            End If

        End If

        strReturnType = ""
        'For Q1
        strTableName = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Collection block: status rows 7 and 6, form literal 27EQ. Its TotalTDS sum lands in the
        ' same TotalTDSDeducted column as the other forms. A PAN that appears in 27EQ and in
        ' another form therefore gets one combined Total row in the grid.
        If Me.sprStatus_Sheet1.Cells(7, 2).Value = True Then
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(6, 2).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                ' FormNo 27EQ is the only thing in a summary row that marks it as coming from this
                ' table. The grid shows it in column 2.
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From [" & strTableName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And  ReturnType='" & strReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            Else
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From `" & strTableName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And  ReturnType='" & strReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            End If

        End If

        strReturnType = ""
        'For Q2
        strTableName = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        If Me.sprStatus_Sheet1.Cells(7, 3).Value = True Then
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(6, 3).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From [" & strTableName & "]  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            Else
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode,PaymentDate, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From `" & strTableName & "`  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And IFNULL (PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And IFNULL (UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            End If

        End If

        strReturnType = ""
        'For Q3
        strTableName = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        If Me.sprStatus_Sheet1.Cells(7, 4).Value = True Then
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(6, 4).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From [" & strTableName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            Else
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From `" & strTableName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            End If

        End If

        strReturnType = ""
        'For Q4
        strTableName = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        If Me.sprStatus_Sheet1.Cells(7, 5).Value = True Then
            strReturnType = "Revised"
        ElseIf Me.sprStatus_Sheet1.Cells(6, 5).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From [" & strTableName & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            Else
                strSQL = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,FormNo)   Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, PaymentDate,Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '27EQ' From `" & strTableName & "` Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection,PaymentDate"
                Call Connect.RunSql(strSQL)
            End If

        End If

        ' i is the next grid row to write. lngCntr walks the detail rows of a group when its
        ' totals are summed.
        Dim i As Integer, lngCntr As Long
        i = 0
        ' Setting RowCount to 0 first drops the rows from an earlier run. The grid then starts
        ' again with 100 blank rows and grows one row at a time when needed.
        Me.sprReport_Sheet1.RowCount = 0
        Me.sprReport_Sheet1.RowCount = 100
        ' The report is display only, so cells are locked against editing.
        Me.sprReport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

        ' strSrNo and strName hold the PAN and name of the group being built. A change of PAN in
        ' the next record is what closes a group.
        Dim strSrNo As String = ""
        Dim strName As String = ""
        ' lngRowStart is the grid row of the current group's first detail row. Both the RowSpan
        ' merges and the totals loop start from it.
        Dim lngRowStart As Long = 0

        If blnIsMySql = False Then
            ' PaymentDate is text in dd/mm/yyyy form, so it is converted with style 103 for
            ' sorting. As plain text the day digits would lead, and the first day of a later month
            ' would sort ahead of the last day of an earlier one. PAN is the leading sort key,
            ' which keeps all rows for one PAN together, as the grouping below needs.
            strSQL = "Select PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode, PaymentDate,TotalPaymentMade,TotalTDSDeducted  From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text & " Order By PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode,Convert(smalldatetime,PaymentDate,103) "
        Else
            ' This is the MySQL form of the same ordering. str_to_date returns NULL for text that
            ' does not fit the pattern, and MySQL sorts NULLs first in ascending order.
            strSQL = "Select PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode, PaymentDate,TotalPaymentMade,TotalTDSDeducted  From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text & " Order By PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode,str_to_date(PaymentDate,'%d/%m/%Y') "
        End If

        ' Both variables are Double, because the As clause applies to every name in the Dim list.
        ' So fractional amounts such as 1500.50 survive the sums.
        Dim lngTotPayMade, lngTotTDSDeduct As Double
        ' GetTable's result is read by column name through .Rows, and the With block keeps it in
        ' hand for the whole loop.
        With Connect.GetTable(strSQL)
            ' j is an Integer, so it can index every row of the result.
            Dim j As Integer
            ' Each record becomes one detail row, and a record with a new PAN first produces the
            ' previous group's Total row. The grid therefore ends with one row per record plus one
            ' row per PAN.
            For j = 0 To .Rows.Count - 1
                ' Before each write the grid is grown so that row i is never its last row. With
                ' 100 initial rows, the first growth happens when i reaches 99.
                If i >= (Me.sprReport_Sheet1.RowCount - 1) Then
                    Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                End If

                ' A group closes when this record's PAN differs from the previous one. The i <> 0
                ' test stops a Total row being written before the first record. Grouping uses PAN
                ' only, so records with one PAN but different names share a group, and its Total
                ' row shows the last name seen.
                If strSrNo <> .Rows(j)("PAN").ToString And i <> 0 Then
                    ' The Total row repeats the group's PAN and name in columns 0 and 1, below the
                    ' merged block above it.
                    Me.sprReport_Sheet1.Cells(i, 0).Text = strSrNo
                    Me.sprReport_Sheet1.Cells(i, 1).Text = strName

                    ' Columns 2 through 6 (form, quarter, return type, section and date) are
                    ' merged into one cell labelled Total. That leaves columns 7 and 8 for the
                    ' sums.
                    Me.sprReport_Sheet1.Cells(i, 2).ColumnSpan = 5
                    Me.sprReport_Sheet1.Cells(i, 2).Text = "Total"
                    ' Light grey sets Total rows apart from detail rows. The final group's Total
                    ' row below uses the same colour.
                    Me.sprReport_Sheet1.Rows(i).BackColor = System.Drawing.Color.FromArgb(224, 224, 224)

                    ' This merges the PAN and name cells down over the group's detail rows only.
                    ' Example: a group starting at row 0 with three records has i = 3 here. The
                    ' span is 3 and covers rows 0 to 2, while row 3 is the Total row.
                    Me.sprReport_Sheet1.Cells(lngRowStart, 0).RowSpan = i - lngRowStart
                    Me.sprReport_Sheet1.Cells(lngRowStart, 1).RowSpan = i - lngRowStart

                    ' Totals are recomputed from the grid cells, not from the query, so they match
                    ' exactly what is shown in rows lngRowStart to i - 1.
                    lngTotPayMade = 0
                    lngTotTDSDeduct = 0
                    For lngCntr = lngRowStart To i - 1
                        ' Val reads the leading number from the cell content and gives 0 when
                        ' there is none, so a blank amount adds nothing. Example: detail rows
                        ' holding 10000, 5000 and 2500 give a Total of 17500.
                        lngTotPayMade = lngTotPayMade + Val(Me.sprReport_Sheet1.Cells(lngCntr, 7).Value)
                        lngTotTDSDeduct = lngTotTDSDeduct + Val(Me.sprReport_Sheet1.Cells(lngCntr, 8).Value)
                    Next

                    ' The sums are written as numbers through Value, unlike the detail amounts,
                    ' which are set as text.
                    Me.sprReport_Sheet1.Cells(i, 7).Value = lngTotPayMade
                    Me.sprReport_Sheet1.Cells(i, 8).Value = lngTotTDSDeduct
                    ' i moves past the Total row and the next group starts there. Continuing the
                    ' example, i becomes 4 and lngRowStart becomes 4.
                    i = i + 1
                    lngRowStart = i
                End If

                ' The size is checked again because the Total row just written may have used the
                ' spare row.
                If i >= (Me.sprReport_Sheet1.RowCount - 1) Then
                    Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
                End If

                ' The PAN is set on every detail row. Once the RowSpan merge is applied, it shows
                ' once for the whole group.
                Me.sprReport_Sheet1.Cells(i, 0).Text = .Rows(j)("PAN").ToString
                strSrNo = .Rows(j)("PAN").ToString

                Me.sprReport_Sheet1.Cells(i, 1).Text = .Rows(j)("DeducteeName").ToString
                strName = .Rows(j)("DeducteeName").ToString
                ' Form, quarter, return type, section and date fill columns 2 to 6, the same cells
                ' that are merged under the Total label on total rows.
                Me.sprReport_Sheet1.Cells(i, 2).Text = .Rows(j)("FormNo").ToString
                Me.sprReport_Sheet1.Cells(i, 3).Text = .Rows(j)("Quarter").ToString
                Me.sprReport_Sheet1.Cells(i, 4).Text = .Rows(j)("ReturnType").ToString
                Me.sprReport_Sheet1.Cells(i, 5).Text = .Rows(j)("SectionCode").ToString
                Me.sprReport_Sheet1.Cells(i, 6).Text = .Rows(j)("PaymentDate").ToString
                ' Amounts are copied as the text the database returns. Val later turns them back
                ' into numbers for the totals.
                Me.sprReport_Sheet1.Cells(i, 7).Text = .Rows(j)("TotalPaymentMade").ToString
                Me.sprReport_Sheet1.Cells(i, 8).Text = .Rows(j)("TotalTDSDeducted").ToString

                i = i + 1
            Next j
        End With

        ' The last group has no following PAN change to close it, so its Total row is written here
        ' using the same steps as inside the loop.
        If i >= (Me.sprReport_Sheet1.RowCount - 1) Then
            Me.sprReport_Sheet1.RowCount = Me.sprReport_Sheet1.RowCount + 1
        End If

        ' With an empty result, i and lngRowStart are both 0. Row 0 then becomes a Total row with
        ' empty PAN and name and sums of zero.
        Me.sprReport_Sheet1.Cells(i, 0).Text = strSrNo
        Me.sprReport_Sheet1.Cells(i, 1).Text = strName

        Me.sprReport_Sheet1.Cells(i, 2).ColumnSpan = 5
        Me.sprReport_Sheet1.Cells(i, 2).Text = "Total"
        Me.sprReport_Sheet1.Rows(i).BackColor = System.Drawing.Color.FromArgb(224, 224, 224)

        ' i is now the row just after the last detail row, so the span covers exactly the final
        ' group's records.
        Me.sprReport_Sheet1.Cells(lngRowStart, 0).RowSpan = i - lngRowStart
        Me.sprReport_Sheet1.Cells(lngRowStart, 1).RowSpan = i - lngRowStart

        lngTotPayMade = 0
        lngTotTDSDeduct = 0

        ' This sums the final group, from its first detail row up to the row before its Total.
        For lngCntr = lngRowStart To i - 1
            lngTotPayMade = lngTotPayMade + Val(Me.sprReport_Sheet1.Cells(lngCntr, 7).Value)
            lngTotTDSDeduct = lngTotTDSDeduct + Val(Me.sprReport_Sheet1.Cells(lngCntr, 8).Value)
        Next

        Me.sprReport_Sheet1.Cells(i, 7).Value = lngTotPayMade
        Me.sprReport_Sheet1.Cells(i, 8).Value = lngTotTDSDeduct

        ' i is reused to size the nine columns 0 through 8 to their contents. Loop Until i > 8
        ' runs the body for i = 0 to 8 inclusive.
        i = 0
        Do
            Me.sprReport_Sheet1.Columns(i).Width = Me.sprReport_Sheet1.Columns(i).GetPreferredWidth
            i = i + 1
        Loop Until i > 8
' This is the normal exit path and also where execution resumes after an error.
exit_handler:
        Exit Sub
err_handler:
        ' The message names the form and method, so the log entry shows where the failure arose.
        ' ReportErrors is called afterwards.
        ClsError.LogError("Error at frmETDSReport : DateWiseTDSSummaryReport ")
        ClsError.ReportErrors()
        ' Resume clears the pending error and jumps to exit_handler, so the method returns
        ' normally to its caller.
        Resume exit_handler

    End Sub
End Class
