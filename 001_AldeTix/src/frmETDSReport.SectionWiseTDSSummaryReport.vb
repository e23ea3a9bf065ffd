' Rebuilds the TDS_TDSSummary rows for the assessee shown in lblAssesseeNo, then shows them in
' sprSectionWiseReport grouped by section code with a shaded total row after each group. The
' rebuild deletes the assessee's old summary rows. It then runs up to sixteen aggregate inserts:
' four transaction tables times four quarters. Each table name is built from the financial year
' selected in frmAssesseeIndex.cboFY. For each form and quarter, the check boxes in
' sprStatus_Sheet1 decide whether Revised rows, Original rows or nothing is copied, and blnIsMySql
' picks the SQL dialect. The delete must run before the inserts, and the inserts before the
' read-back. Any runtime error jumps to the Pway handler, which logs and reports it through
' ClsError.
Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the summary table through RunSql and then reads it back with GetTable. The insert for
    ''' each form and quarter differs only in the table, the quarter literal, the FormNo literal,
    ''' the status cell it reads and a few column names. The final part works as a control break
    ''' over rows sorted by SectionCode. Each detail row is written at grid row i. When the section
    ''' changes, a total row is written and a new group starts at lnStartRow.
    ''' </summary>
    Private Sub NormalSectionWiseTDSSummaryReport()
        ' Unstructured error handling covers the whole routine. If one insert fails, the rows
        ' already inserted for earlier forms or quarters stay in TDS_TDSSummary, and the grid is
        ' not filled.
        On Error GoTo Pway
        ' For the standard edition this shows a notice and disables the grid and the print button.
        ' Execution then continues, so the summary is still rebuilt and loaded into the disabled
        ' grid.
        If blnETDSStandard = True Then
            MsgBox("This Features is available only in TaxPro e-TDS Professional and TaxPro e-TDS Corporate." & vbCrLf & "Contact Northwind Softworks Pvt Ltd - 000-5550100, +00 5550100000")
            sprSectionWiseReport.Enabled = False
            btnPreviewPrint.Enabled = False
        End If

        ' The same form hosts two grids. This routine hides the general report grid and shows the
        ' section-wise one, so only one of them is visible at a time.
        sprReport.Visible = False
        sprSectionWiseReport.Visible = True
        sprSectionWiseReport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

        Dim strSql As String
        Dim strTableName As String
        Dim strReturnType As String

        'Delete Record of Missing Return Sheet 
        strSql = "Delete From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text
        RunSql(strSql)

        'TDS 138 -Form 24Q Summary
        strReturnType = ""
        ' The table name carries the financial year text with each hyphen replaced by an
        ' underscore, so a year written as X-Y reads from the table ending in X_Y. The same name
        ' is rebuilt before each quarter's block.
        strTableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Status grid column 2 stands for Q1 here, and columns 3 to 5 hold Q2 to Q4 in the blocks
        ' below. For the salary form, row 1 is the Revised flag and row 0 the Original flag.
        ' Revised is tested first, so it wins when both are ticked. When neither is ticked,
        ' strReturnType stays empty and this quarter is skipped.
        If sprStatus_Sheet1.Cells(1, 2).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 2).Value = True Then
            strReturnType = "Original"
        End If

        ' Both a chosen return type and an existing table are required. A missing year table
        ' therefore simply adds no rows instead of raising an SQL error.
        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            ' The two branches build the same statement except for the null-replacement function:
            ' Isnull for the non-MySQL database and Ifnull for MySQL. Any change to one branch's
            ' columns or filters has to be repeated in the other.
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                ' GROUP BY collapses the quarter's transactions into one summary row per PAN,
                ' employee name, return type and section, with the amounts summed. For example,
                ' two Q1 rows for the same PAN and section with 100 and 250 paid become a single
                ' row with 350 paid. The quarter and the FormNo '138' are written as literals, and
                ' EmployeeName fills the DeducteeName column.
                strSql = strSql & "Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & strTableName
                ' Rows whose UpdationMode is 'Delete' are left out. A null UpdationMode is turned
                ' into an empty string first, so it still counts as a live row. The ORDER BY only
                ' affects insertion; the display order comes from the later read.
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        ' Q2 of the salary form, using status column 3 with the same Revised-over-Original rule.
        strReturnType = ""
        strTableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If sprStatus_Sheet1.Cells(1, 3).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 3).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted , '138' From " & strTableName
                ' In this block the assessee filter uses lnAssesseeNo, while the delete and the
                ' read-back use lblAssesseeNo.Text. Rows inserted here only appear in the report
                ' when both hold the same number.
                strSql = strSql & " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted , '138' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        ' Q3 of the salary form, using status column 4.
        strReturnType = ""
        strTableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If sprStatus_Sheet1.Cells(1, 4).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 4).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        ' Q4 of the salary form, using status column 5. Like Q2, its filter uses lnAssesseeNo.
        strReturnType = ""
        strTableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If sprStatus_Sheet1.Cells(1, 5).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 5).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        'TDS 140 -Form 26Q Summary
        strReturnType = ""
        ' The 26Q rows keep the code in TDSSection and the tax in TotalTDS,
        ' mapped here onto the common summary columns; status rows 2 and 3 hold this form's
        ' Original and Revised flags.
        strTableName = "TDSForm140_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Revised is checked before Original, as for the salary form, so a quarter flagged both
        ' ways contributes only its Revised rows.
        If sprStatus_Sheet1.Cells(3, 2).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 2).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                ' FormNo '140' tags these rows. Since the report sorts by SectionCode before
                ' FormNo, rows of different forms that share a section code end up in the same
                ' group and the same total.
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q1' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lnAssesseeNo & " And Quarter='Q1' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')  Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        ' Q2 of the non-salary form, using status column 3.
        strReturnType = ""
        strTableName = "TDSForm140_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If sprStatus_Sheet1.Cells(3, 3).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 3).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If


        ' Q3 of the non-salary form, using status column 4.
        strReturnType = ""
        strTableName = "TDSForm140_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If sprStatus_Sheet1.Cells(3, 4).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 4).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        ' Q4 of the non-salary form, using status column 5.
        strReturnType = ""
        strTableName = "TDSForm140_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If sprStatus_Sheet1.Cells(3, 5).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(2, 5).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        'TDS 144 -Form 27Q Summary
        strReturnType = ""
        ' The non-resident form reads its Original and Revised flags from status rows 4 and 5. It
        ' tags its summary rows with FormNo '144', using the same column mapping as the non-salary
        ' form.
        strTableName = "TDSForm144_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If sprStatus_Sheet1.Cells(5, 2).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 2).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        ' Q2 of the non-resident form, using status column 3.
        strReturnType = ""
        strTableName = "TDSForm144_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If sprStatus_Sheet1.Cells(5, 3).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 3).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        ' Q3 of the non-resident form, using status column 4.
        strReturnType = ""
        strTableName = "TDSForm144_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If sprStatus_Sheet1.Cells(5, 4).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 4).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        ' Q4 of the non-resident form, using status column 5.
        strReturnType = ""
        strTableName = "TDSForm144_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If sprStatus_Sheet1.Cells(5, 5).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(4, 5).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        'EQTCS Form 27EQ TCS

        strReturnType = ""
        ' The collection form reads status rows 6 and 7 and is tagged FormNo '143'. Its collected
        ' amounts land in the same TotalTDSDeducted column, so they are added into the section
        ' totals with the deduction forms.
        strTableName = "TDSForm143_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If sprStatus_Sheet1.Cells(7, 2).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 2).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        ' Q2 of the collection form, using status column 3.
        strReturnType = ""
        strTableName = "TDSForm143_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If sprStatus_Sheet1.Cells(7, 3).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 3).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        ' Q3 of the collection form, using status column 4.
        strReturnType = ""
        strTableName = "TDSForm143_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If sprStatus_Sheet1.Cells(7, 4).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 4).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        ' Q4 of the collection form, using status column 5.
        strReturnType = ""
        strTableName = "TDSForm143_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If sprStatus_Sheet1.Cells(7, 5).Value = True Then
            strReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(6, 5).Value = True Then
            strReturnType = "Original"
        End If

        If strReturnType <> "" And CheckTableExist(strTableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And Isnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)   "
                strSql = strSql & "Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strTableName
                strSql = strSql & " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4' And ReturnType='" & strReturnType & "' And Ifnull(UpdationMode,'') Not IN ('Delete')   Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        ' i is the next grid row to write. It runs ahead of lnRow by one for each total row
        ' inserted, so the grid needs the record count plus the number of distinct sections.
        Dim rs As Data.DataTable
        Dim i As Integer = 0
        ' Clearing the rows first removes the previous run's cells and spans before the new layout
        ' is written.
        sprSectionWiseReport_Sheet1.RowCount = 0

        Dim lnRow As Long
        Dim strSection As String = ""
        Dim strPrevSection As String = ""
        Dim lnStartRow As Long = 0
        Dim dCount As Double, dCount2 As Double
        Dim J As Long
        Dim iCol As Integer
        ' Sorting by SectionCode first keeps all records of a section next to each other. The
        ' control break below depends on this: a section split by another would get two separate
        ' total rows.
        strSql = "Select PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode, TotalPaymentMade,TotalTDSDeducted  From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text & " Order By SectionCode,FormNo,Quarter, ReturnType,PAN, DeducteeName"

        rs = GetTable(strSql)
        ' The extra 100 rows leave room for total rows. The growth checks add one row at a time
        ' once i reaches the last row, so more than 100 sections still fit.
        sprSectionWiseReport_Sheet1.RowCount = rs.Rows.Count + 100
        For lnRow = 0 To rs.Rows.Count - 1
            ' This check runs before a possible total row is written at row i.
            If i >= sprSectionWiseReport_Sheet1.RowCount - 1 Then
                sprSectionWiseReport_Sheet1.RowCount = sprSectionWiseReport_Sheet1.RowCount + 1
            End If

            ' A change of section after at least one detail row closes the previous group. The i
            ' <> 0 test stops a total row from appearing before the first record. An empty
            ' SectionCode is a section of its own here.
            If (strPrevSection <> rs.Rows(lnRow).Item("SectionCode").ToString) And i <> 0 Then
                sprSectionWiseReport_Sheet1.Cells(i, 0).Text = strPrevSection
                sprSectionWiseReport_Sheet1.Cells(i, 1).Text = "Total"
                ' The "Total" label spans columns 1 through 6, leaving columns 7 and 8 free for
                ' the summed amounts.
                sprSectionWiseReport_Sheet1.Cells(i, 1).ColumnSpan = 6
                sprSectionWiseReport_Sheet1.Rows(i).BackColor = Color.FromArgb(224, 224, 224)
                ' The span merges the section cell over the group's detail rows only. For example,
                ' with details at rows 0 to 2 and the total at row 3, the span is 3 - 0 = 3.
                sprSectionWiseReport_Sheet1.Cells(lnStartRow, 0).RowSpan = i - lnStartRow
                dCount = 0 : dCount2 = 0
                ' The totals are recomputed from the cells written for the group, not from the
                ' data table. Val reads the leading numeric part of each cell, and an empty cell
                ' counts as 0.
                For J = lnStartRow To i - 1
                    dCount = dCount + Val(sprSectionWiseReport_Sheet1.Cells(J, 7).Value)
                    dCount2 = dCount2 + Val(sprSectionWiseReport_Sheet1.Cells(J, 8).Value)
                Next
                sprSectionWiseReport_Sheet1.Cells(i, 7).Value = dCount
                sprSectionWiseReport_Sheet1.Cells(i, 8).Value = dCount2
                ' The total row uses up row i, so the next group starts on the row after it.
                i = i + 1
                lnStartRow = i
            End If
            ' This second growth check is needed because a total row may have just taken the row
            ' the detail was meant to use.
            If i >= sprSectionWiseReport_Sheet1.RowCount - 1 Then
                sprSectionWiseReport_Sheet1.RowCount = sprSectionWiseReport_Sheet1.RowCount + 1
            End If
            ' Column 0 holds the section on every detail row. Its value is also remembered as
            ' strPrevSection, which drives the next comparison and the final total row.
            sprSectionWiseReport_Sheet1.Cells(i, 0).Text = rs.Rows(lnRow).Item("SectionCode").ToString
            strPrevSection = rs.Rows(lnRow).Item("SectionCode").ToString
            sprSectionWiseReport_Sheet1.Cells(i, 1).Text = rs.Rows(lnRow).Item("FormNo").ToString
            sprSectionWiseReport_Sheet1.Cells(i, 2).Text = rs.Rows(lnRow).Item("Quarter").ToString
            sprSectionWiseReport_Sheet1.Cells(i, 3).Text = rs.Rows(lnRow).Item("ReturnType").ToString

            sprSectionWiseReport_Sheet1.Cells(i, 4).Text = rs.Rows(lnRow).Item("PAN").ToString
            sprSectionWiseReport_Sheet1.Cells(i, 5).Text = rs.Rows(lnRow).Item("DeducteeName").ToString
            ' The amounts are stored as text. Their totals go back through Val, so any formatting
            ' that puts a non-digit before the number would make it count as 0.
            sprSectionWiseReport_Sheet1.Cells(i, 7).Text = rs.Rows(lnRow).Item("TotalPaymentMade").ToString
            sprSectionWiseReport_Sheet1.Cells(i, 8).Text = rs.Rows(lnRow).Item("TotalTDSDeducted").ToString
            i = i + 1
        Next

        ' The last group never meets a section change inside the loop, so its total row is written
        ' here, after growing the grid if needed.
        If i >= sprSectionWiseReport_Sheet1.RowCount - 1 Then
            sprSectionWiseReport_Sheet1.RowCount = sprSectionWiseReport_Sheet1.RowCount + 1

        End If

        ' If the query returned no rows, i and lnStartRow are both 0 and strPrevSection is empty.
        ' A single total row with a blank section and zero amounts then appears at row 0, with a
        ' span of 0.
        sprSectionWiseReport_Sheet1.Cells(i, 0).Text = strPrevSection
        sprSectionWiseReport_Sheet1.Cells(i, 1).Text = "Total"
        sprSectionWiseReport_Sheet1.Cells(i, 1).ColumnSpan = 6
        sprSectionWiseReport_Sheet1.Rows(i).BackColor = Color.FromArgb(224, 224, 224)
        sprSectionWiseReport_Sheet1.Cells(lnStartRow, 0).RowSpan = i - lnStartRow
        dCount = 0 : dCount2 = 0
        ' This sums the final group the same way as in the loop, over rows lnStartRow to i - 1.
        For J = lnStartRow To i - 1
            dCount = dCount + Val(sprSectionWiseReport_Sheet1.Cells(J, 7).Value)
            dCount2 = dCount2 + Val(sprSectionWiseReport_Sheet1.Cells(J, 8).Value)
        Next
        sprSectionWiseReport_Sheet1.Cells(i, 7).Value = dCount
        sprSectionWiseReport_Sheet1.Cells(i, 8).Value = dCount2

        ' Each of the nine columns, 0 through 8, is sized to its preferred width once all cells,
        ' including the totals, have been written.
        For iCol = 0 To 8
            sprSectionWiseReport_Sheet1.Columns(iCol).Width = sprSectionWiseReport_Sheet1.Columns(iCol).GetPreferredWidth

        Next
' This is the normal exit. It keeps the success path from falling through into the error handler.
PwayExit:
        Exit Sub
' The handler logs the routine's name through ClsError and asks it to report the errors. Resume
' PwayExit then clears the error state and leaves, so the grid keeps whatever rows were written
' before the failure.
Pway:
        Dim strProcName As String = "Error at frmETDSReport : NormalSectionWiseTDSSummaryReport "
        ClsError.LogError(strProcName)
        ClsError.ReportErrors()
        Resume PwayExit

    End Sub

End Class
