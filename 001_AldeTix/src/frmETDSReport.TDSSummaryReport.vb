' Builds a per-deductee tax summary in two passes that share the staging table TDS_TDSSummary. The
' first pass deletes the assessee's staged rows and then runs one grouped insert per form and
' quarter. Each insert runs only when the tick boxes in sprStatus_Sheet1 choose a return type and
' that year's table exists. The second pass reads the staged rows back sorted by PAN and writes
' them into sprReport_Sheet1, closing each PAN's run with a total row summed from the grid cells.
' The delete must come before the inserts, and both before the read-back, or totals would double
' or come out stale.
Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the deductee summary for the assessee in lblAssesseeNo and the year in
    ''' frmAssesseeIndex.cboFY. It clears TDS_TDSSummary for that assessee and refills it from up to
    ''' the year tables of forms 138, 140, 144 and 143, a quarter at a time (Q1 to Q4). It then lists the result
    ''' in sprReport with a grey total row after each PAN.
    ''' </summary>
    Private Sub NormalTDSSummaryReport()
        ' Any runtime error jumps to L1, which logs it and leaves. If the delete has already run,
        ' TDS_TDSSummary keeps only the quarters inserted before the failure, and the grid is left
        ' as the previous run drew it.
        On Error GoTo L1
        ' When blnETDSStandard is set, the user sees the message and the grid and its print and
        ' export buttons are disabled. No statement here leaves the method, so the table rebuild
        ' and grid fill below still run.
        If blnETDSStandard Then
            MsgBox("This Features is available only in TaxPro e-TDS Professional and TaxPro e-TDS Corporate." + vbNewLine + "Contact Example Software Private Limited - 0000-0000000, +91 0000000000")
            sprReport.Enabled = False
            btnPreviewPrint.Enabled = False
            btnExportToExcel.Enabled = False
        End If
        ' Both grids sit on this form. Showing sprReport and hiding sprSectionWiseReport makes
        ' sure the deductee layout built below is the one the user sees.
        sprReport.Visible = True
        sprSectionWiseReport.Visible = False


        ' lblAssesseeNo.Text is joined without quotes, so the database reads it as a number. The
        ' filter is on AssesseeNo alone, and the insert column lists below carry no year, so
        ' staged rows for every year of this assessee are removed. Without this delete, a second
        ' run would add another copy of each summary row and every total would double.
        Dim strSql As String = "Delete From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text
        RunSql(strSql)

        ' strTDSReturnType holds "Revised" or "Original" for the block about to run. It is reset
        ' to empty before every block, and an empty value makes that block insert nothing.
        Dim strTDSReturnType As String = ""
        ' This one variable holds the table name for every form and quarter, not only Q1.
        Dim strQ1TableName As String = ""
        ' The tick-box grid keeps two rows per form: rows 0 and 1 for 138, rows 2 and 3 for 140,
        ' rows 4 and 5 for 144, and rows 6 and 7 for 143. The odd row of each pair is Revised and
        ' the even row is Original. Columns 2 to 5 are Q1 to Q4. The Revised row is tested first,
        ' so when both boxes are ticked only the Revised rows are summarised.
        strTDSReturnType = ""

        'From Form No 138 TDS Summary

        'Q1 Form 138 TDS 

        If sprStatus_Sheet1.Cells(1, 2).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(0, 2).Value = True Then strTDSReturnType = "Original"
        ' The table name is built from the financial year with hyphens turned into underscores. A
        ' year text of "2024-25" gives TDSForm138_SalaryTDSTransaction_2024_25; each query takes its quarter's rows.
        strQ1TableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' VB And does not short-circuit, so CheckTableExist runs even when no return is ticked. A
        ' form whose table is missing is skipped instead of letting the insert fail. A failed
        ' insert would send control to L1 and abandon the remaining quarters and the grid.
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then
            ' blnIsMySql chooses between two statements that differ only in the null function. The
            ' first uses the two-argument ISNULL accepted by SQL Server, and the second uses
            ' MySQL's IFNULL. Any change to the query must be made in both branches.
            If blnIsMySql = False Then
                ' A null PAN becomes '' and '' is in the excluded list, so rows with no PAN are
                ' dropped along with the three placeholder PAN values. A null UpdationMode is
                ' kept, and only 'Delete' rows are dropped. Form 138 takes its name from
                ' EmployeeName and its tax from TotalTaxDeducted. For example, two Q1 rows with
                ' the same PAN, name, Original return and section, paying 40000 and 60000 with tax
                ' of 4000 and 6000, become one staged row of 100000 and 10000.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & strQ1TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'" & _
                " And ReturnType='" & strTDSReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"


            Else
                ' This is the same insert as the branch above, using IFNULL. The quarter 'Q1' and
                ' the form '138' are written as literals, because the grid shows them as text.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                   " Select AssesseeNo, PAN, EmployeeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & strQ1TableName & _
                   " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'" & _
                   " And ReturnType='" & strTDSReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                   " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"

            End If

            ' In this first block RunSql sits after End If, so both branches share it. The later
            ' blocks call it inside each branch instead, with the same effect.
            RunSql(strSql)
        End If

        'Q2

        strTDSReturnType = ""
        ' The table name does not change between quarters of a form. Each quarter reads the same
        ' year table and keeps only its own Quarter value.
        strQ1TableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Q2 reads column 3: Cells(1,3) for Revised, then Cells(0,3) for Original. If neither is
        ' ticked, this block adds nothing, even when the table holds Q2 rows.
        If sprStatus_Sheet1.Cells(1, 3).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(0, 3).Value = True Then strTDSReturnType = "Original"
        ' The guard works the same as in the Q1 block: no return type or no table means no insert.
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then
            If blnIsMySql = False Then

                ' This matches the Q1 statement for form 138. Only the stamped quarter and the
                ' Quarter filter differ.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted , '138' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'" & _
               " And ReturnType='" & strTDSReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
               " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strSql)

            Else
                ' This is the IFNULL form of the Q2 insert. It keeps the same grouping, so one row
                ' is staged per PAN, name, return type and section.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, EmployeeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted , '138' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'" & _
               " And ReturnType='" & strTDSReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
               " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strSql)

            End If
        End If

        'Q3

        strTDSReturnType = ""
        strQ1TableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Q3 reads column 4 of the tick-box grid. Cells(1,4) is Revised and Cells(0,4) is
        ' Original.
        If sprStatus_Sheet1.Cells(1, 4).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(0, 4).Value = True Then strTDSReturnType = "Original"
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then
            If blnIsMySql = False Then

                ' Apart from the stamped 'Q3' and the Quarter filter, this is the same grouped
                ' insert as the earlier form 138 quarters.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'" & _
               " And ReturnType='" & strTDSReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
               " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strSql)

            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, EmployeeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'" & _
               " And ReturnType='" & strTDSReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
               " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strSql)

            End If
        End If

        'Q4

        strTDSReturnType = ""
        strQ1TableName = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Q4 reads column 5, the last quarter column of the tick-box grid.
        If sprStatus_Sheet1.Cells(1, 5).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(0, 5).Value = True Then strTDSReturnType = "Original"
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then
            If blnIsMySql = False Then

                ' This is the last form 138 insert. After it, the form 138 rows for every ticked
                ' quarter are staged.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'" & _
               " And ReturnType='" & strTDSReturnType & "' And isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
               " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strSql)

            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, EmployeeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTaxDeducted) as TDSDeducted, '138' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'" & _
               " And ReturnType='" & strTDSReturnType & "' And ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
               " Group By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection Order By AssesseeNo, PAN, EmployeeName,ReturnType,TDSSection"
                RunSql(strSql)

            End If
        End If

        'From Form No 140 TDS Summary

        'Q1 Form 140 TDS 

        strTDSReturnType = ""
        ' Form 140 and 144 rows keep the code in TDSSection and the tax in TotalTDS.
        strQ1TableName = "TDSForm140_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Form 140 uses rows 2 and 3 of the tick-box grid. For example, its Q1 reads Cells(3,2)
        ' for Revised and Cells(2,2) for Original.
        If sprStatus_Sheet1.Cells(3, 2).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(2, 2).Value = True Then strTDSReturnType = "Original"
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then
            If blnIsMySql = False Then
                ' Form 140 takes the name from DeducteeName instead of EmployeeName, and FormNo is
                ' stamped '140'. The PAN and UpdationMode filters are the same as for form 138.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strQ1TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'" & _
                " And ReturnType='" & strTDSReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)

            Else
                ' This is the IFNULL form of the form 140 Q1 insert. Keep it in step with the
                ' branch above.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                   " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strQ1TableName & _
                   " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'" & _
                   " And ReturnType='" & strTDSReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                   " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)

            End If
        End If

        'Q2

        strTDSReturnType = ""
        strQ1TableName = "TDSForm140_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' This is form 140 Q2: Cells(3,3) for Revised and Cells(2,3) for Original.
        If sprStatus_Sheet1.Cells(3, 3).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(2, 3).Value = True Then strTDSReturnType = "Original"
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then
            If blnIsMySql = False Then

                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'" & _
               " And ReturnType='" & strTDSReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " & _
               " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)

            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strQ1TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'" & _
                " And ReturnType='" & strTDSReturnType & "' And IFNULL(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And IFNULL(UpdationMode,'') Not IN ('Delete')  " & _
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)

            End If
        End If

        'Q3

        strTDSReturnType = ""
        strQ1TableName = "TDSForm140_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' This is form 140 Q3: Cells(3,4) for Revised and Cells(2,4) for Original.
        If sprStatus_Sheet1.Cells(3, 4).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(2, 4).Value = True Then strTDSReturnType = "Original"
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'" & _
               " And ReturnType='" & strTDSReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " & _
               " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)

            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'" & _
               " And ReturnType='" & strTDSReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " & _
               " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)

            End If
        End If

        'Q4

        strTDSReturnType = ""
        strQ1TableName = "TDSForm140_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' This is form 140 Q4: Cells(3,5) for Revised and Cells(2,5) for Original.
        If sprStatus_Sheet1.Cells(3, 5).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(2, 5).Value = True Then strTDSReturnType = "Original"
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then

            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'" & _
               " And ReturnType='" & strTDSReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " & _
               " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '140' From " & strQ1TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'" & _
                " And ReturnType='" & strTDSReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " & _
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        'From Form No 144 TDS Summary

        'Q1 Form 144 TDS 

        strTDSReturnType = ""
        ' Form 144 has its own year table, built the same way from the year text, so it is only
        ' checked and queried when it exists.
        strQ1TableName = "TDSForm144_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Form 144 uses rows 4 and 5 of the tick-box grid, with Cells(5,2) for Revised and
        ' Cells(4,2) for Original in Q1.
        If sprStatus_Sheet1.Cells(5, 2).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(4, 2).Value = True Then strTDSReturnType = "Original"
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then
            If blnIsMySql = False Then
                ' The form 144 inserts read the same columns as form 140 and are stamped '144'.
                ' That lets the read-back sort and group them alongside the other forms.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'" & _
               " And ReturnType='" & strTDSReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " & _
               " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'" & _
               " And ReturnType='" & strTDSReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " & _
               " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        'Q2

        strTDSReturnType = ""
        strQ1TableName = "TDSForm144_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' This is form 144 Q2: Cells(5,3) for Revised and Cells(4,3) for Original.
        If sprStatus_Sheet1.Cells(5, 3).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(4, 3).Value = True Then strTDSReturnType = "Original"
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
              " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strQ1TableName & _
              " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'" & _
              " And ReturnType='" & strTDSReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " & _
              " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                 " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strQ1TableName & _
                 " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'" & _
                 " And ReturnType='" & strTDSReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " & _
                 " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        'Q3

        strTDSReturnType = ""
        strQ1TableName = "TDSForm144_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' This is form 144 Q3: Cells(5,4) for Revised and Cells(4,4) for Original.
        If sprStatus_Sheet1.Cells(5, 4).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(4, 4).Value = True Then strTDSReturnType = "Original"
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
              " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strQ1TableName & _
              " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'" & _
              " And ReturnType='" & strTDSReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And isnull(UpdationMode,'') Not IN ('Delete')  " & _
              " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                  " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strQ1TableName & _
                  " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'" & _
                  " And ReturnType='" & strTDSReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And ifnull(UpdationMode,'') Not IN ('Delete')  " & _
                  " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        'Q4

        strTDSReturnType = ""
        strQ1TableName = "TDSForm144_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' This is form 144 Q4: Cells(5,5) for Revised and Cells(4,5) for Original.
        If sprStatus_Sheet1.Cells(5, 5).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(4, 5).Value = True Then strTDSReturnType = "Original"
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'" & _
               " And ReturnType='" & strTDSReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " & _
               " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)

            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '144' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'" & _
               " And ReturnType='" & strTDSReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " & _
               " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)

            End If
        End If


        'From Form No 143 TDS Summary

        'Q1 Form 143 TDS 

        strTDSReturnType = ""
        ' Form 143 holds collections. Its PAN, DeducteeName, TDSSection and TotalTDS
        ' are stored in the PAN, DeducteeName, SectionCode and TotalTDSDeducted columns, so
        ' collected tax shows in the same grid columns as deducted tax.
        strQ1TableName = "TDSForm143_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Form 143 uses the last pair of rows, 6 and 7. Q1 reads Cells(7,2) for Revised and
        ' Cells(6,2) for Original.
        If sprStatus_Sheet1.Cells(7, 2).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(6, 2).Value = True Then strTDSReturnType = "Original"
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then
            If blnIsMySql = False Then

                ' FormNo is stamped '143'. Because FormNo is text, the read-back orders a PAN's
                ' rows as 138, 140, 143, 144.
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strQ1TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'" & _
                " And  ReturnType='" & strTDSReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " & _
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)

            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q1',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strQ1TableName & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q1'" & _
                " And  ReturnType='" & strTDSReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " & _
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)

            End If
        End If

        'Q2

        strTDSReturnType = ""
        strQ1TableName = "TDSForm143_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' This is form 143 Q2: Cells(7,3) for Revised and Cells(6,3) for Original.
        If sprStatus_Sheet1.Cells(7, 3).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(6, 3).Value = True Then strTDSReturnType = "Original"
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then
            If blnIsMySql = False Then

                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strQ1TableName & _
                 "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'" & _
                 " And ReturnType='" & strTDSReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " & _
                 " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)

            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                " Select AssesseeNo, PAN, DeducteeName,'Q2',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strQ1TableName & _
                 "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q2'" & _
                 " And ReturnType='" & strTDSReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " & _
                 " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)

            End If
        End If

        'Q3

        strTDSReturnType = ""
        strQ1TableName = "TDSForm143_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' This is form 143 Q3: Cells(7,4) for Revised and Cells(6,4) for Original.
        If sprStatus_Sheet1.Cells(7, 4).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(6, 4).Value = True Then strTDSReturnType = "Original"
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
                  " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strQ1TableName & _
                  " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'" & _
                   " And ReturnType='" & strTDSReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " & _
                   " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)

            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
              " Select AssesseeNo, PAN, DeducteeName,'Q3',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strQ1TableName & _
              " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q3'" & _
               " And ReturnType='" & strTDSReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " & _
               " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        'Q4

        strTDSReturnType = ""
        strQ1TableName = "TDSForm143_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' This is form 143 Q4: Cells(7,5) for Revised and Cells(6,5) for Original. After this
        ' block, every ticked form and quarter is staged.
        If sprStatus_Sheet1.Cells(7, 5).Value = True Then strTDSReturnType = "Revised" Else If sprStatus_Sheet1.Cells(6, 5).Value = True Then strTDSReturnType = "Original"
        If strTDSReturnType <> "" And CheckTableExist(strQ1TableName) = True Then
            If blnIsMySql = False Then
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'" & _
                " And ReturnType='" & strTDSReturnType & "' And Isnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Isnull(UpdationMode,'') Not IN ('Delete')  " & _
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            Else
                strSql = "Insert INTO TDS_TDSSummary  (AssesseeNo,PAN,DeducteeName,Quarter,ReturnType,SectionCode,TotalPaymentMade,TotalTDSDeducted,FormNo)  " & _
               " Select AssesseeNo, PAN, DeducteeName,'Q4',ReturnType,TDSSection as SCode, Sum(AmountPaid) as PaymentMade, Sum(TotalTDS) as TDSDeducted, '143' From " & strQ1TableName & _
               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='Q4'" & _
                " And ReturnType='" & strTDSReturnType & "' And Ifnull(PAN,'') NOT IN ('PANNOTAVBL','PANAPPLIED','PANINVALID','') And Ifnull(UpdationMode,'') Not IN ('Delete')  " & _
                " Group By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection Order By AssesseeNo, PAN, DeducteeName,ReturnType,TDSSection"
                RunSql(strSql)
            End If
        End If

        ''Report Filled Start

        strSql = "Select PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode, TotalPaymentMade,TotalTDSDeducted  From TDS_TDSSummary Where AssesseeNo =" & lblAssesseeNo.Text & _
        " Order By PAN, DeducteeName, FormNo, Quarter, ReturnType, SectionCode "


        ' The read-back sorts by PAN first, and the loop below depends on that. It treats each run
        ' of equal PAN values as one deductee. If PAN were not the first sort key, one PAN could
        ' be split into several runs, each with its own total row.
        Dim rsTemp As DataTable = GetTable(strSql)
        ' iRow is the next grid row to write. It advances for both detail rows and total rows, so
        ' it ends one past the last detail row of the final PAN.
        Dim iRow As Integer = 0
        With sprReport_Sheet1
            ' Setting RowCount to 0 first drops the previous run's cells, spans and grey rows.
            ' Setting it to 1000 then gives empty rows to write into.
            .RowCount = 0
            .RowCount = 1000
            ' The read-only mode stops users from editing the amounts that the totals are summed
            ' from.
            .OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
            ' strPan and strName hold the values of the last detail row written. The total row
            ' uses them for the PAN run it closes.
            Dim strPan As String = ""
            Dim strName As String = ""
            ' lngStartRow is the first grid row of the current PAN run. The spans and the summing
            ' loop run from it up to iRow - 1.
            Dim lngStartRow As Long = 0
            ' The totals are recomputed from the grid cells of each run, not from rsTemp.
            Dim curTotalPayment, curTotalDeduction As Double
            ' i is an Integer, so it can index every row of the result.
            Dim i As Integer
            Dim lngRow As Long
            For i = 0 To rsTemp.Rows.Count - 1

                ' This keeps at least one spare row past iRow. For example, with RowCount 1000 and
                ' iRow 999, the grid grows to 1001 rows before anything is written.
                If iRow >= .RowCount - 1 Then .RowCount = .RowCount + 1
                ' A total row is written when the PAN differs from the previous detail row. The
                ' iRow <> 0 test stops a total row from appearing before the first detail row,
                ' when strPan is still empty.
                If strPan <> rsTemp.Rows(i).Item("PAN").ToString And iRow <> 0 Then

                    .Cells(iRow, 0).Text = strPan
                    ' strName is the name from the last detail row of the run. If one PAN was
                    ' staged under two names, the total row shows the later one.
                    .Cells(iRow, 1).Text = strName
                    ' A span of 5 covers columns 2 through 6, so "Total" stretches across the
                    ' form, quarter, return type and section columns and the unused column 6. The
                    ' sums stay in columns 7 and 8.
                    .Cells(iRow, 2).ColumnSpan = 5
                    .Cells(iRow, 2).Text = "Total"
                    .Rows(iRow).BackColor = System.Drawing.Color.FromArgb(224, 224, 224)

                    ' The PAN and name cells of the run's first row are merged down over its
                    ' detail rows only, since the span ends at iRow - 1. Any differing name on a
                    ' later row of the run sits under the merged cell.
                    .Cells(lngStartRow, 0).RowSpan = iRow - lngStartRow
                    .Cells(lngStartRow, 1).RowSpan = iRow - lngStartRow

                    ' The sums must be reset for each PAN, or one deductee's totals would carry
                    ' into the next.
                    curTotalPayment = 0
                    curTotalDeduction = 0

                    ' Columns 7 and 8 of the run's detail rows are summed through Val. For
                    ' example, detail rows 0 and 1 with payments of 100000 and 50000 give 150000
                    ' in the total row at row 2, and lngStartRow then becomes 3.
                    For lngRow = lngStartRow To iRow - 1
                        curTotalPayment = curTotalPayment + Val(.Cells(lngRow, 7).Value)
                        curTotalDeduction = curTotalDeduction + Val(.Cells(lngRow, 8).Value)
                    Next

                    .Cells(iRow, 7).Value = curTotalPayment
                    .Cells(iRow, 8).Value = curTotalDeduction
                    ' Skipping past the total row makes the current record's detail row land below
                    ' it. The new run starts there.
                    iRow += 1
                    lngStartRow = iRow

                End If

                ' The check is repeated because a total row may have just used the spare row.
                If iRow >= .RowCount - 1 Then .RowCount = .RowCount + 1

                ' The detail row is written from the current record whether or not a total row was
                ' just added above it. Column 6 is left empty.
                .Cells(iRow, 0).Text = rsTemp.Rows(i).Item("PAN").ToString
                strPan = rsTemp.Rows(i).Item("PAN").ToString

                .Cells(iRow, 1).Text = rsTemp.Rows(i).Item("DeducteeName").ToString
                strName = rsTemp.Rows(i).Item("DeducteeName").ToString
                .Cells(iRow, 2).Text = rsTemp.Rows(i).Item("FormNo").ToString
                .Cells(iRow, 3).Text = rsTemp.Rows(i).Item("Quarter").ToString
                .Cells(iRow, 4).Text = rsTemp.Rows(i).Item("ReturnType").ToString
                .Cells(iRow, 5).Text = rsTemp.Rows(i).Item("SectionCode").ToString
                ' The amounts are stored as text from ToString and later read back with Val. A
                ' null amount gives "", which Val counts as 0.
                .Cells(iRow, 7).Text = rsTemp.Rows(i).Item("TotalPaymentMade").ToString
                .Cells(iRow, 8).Text = rsTemp.Rows(i).Item("TotalTDSDeducted").ToString


                ' iRow moves past the detail row just written. The next record, or the final total
                ' below, lands on the following row.
                iRow += 1

            Next

            ' The loop only closes a PAN when the next one begins, so the last PAN still needs its
            ' total row here.
            If iRow >= .RowCount - 1 Then .RowCount = .RowCount + 1


            ' The final total row is written even when rsTemp is empty. In that case it lands on
            ' row 0 with a blank PAN and name, and the summing loop runs no times, so both totals
            ' are 0.
            .Cells(iRow, 0).Text = strPan
            .Cells(iRow, 1).Text = strName
            .Cells(iRow, 2).ColumnSpan = 5
            .Cells(iRow, 2).Text = "Total"
            .Rows(iRow).BackColor = System.Drawing.Color.FromArgb(224, 224, 224)

            ' These spans merge the last PAN's PAN and name cells over its detail rows, the same
            ' as the spans inside the loop.
            .Cells(lngStartRow, 0).RowSpan = iRow - lngStartRow
            .Cells(lngStartRow, 1).RowSpan = iRow - lngStartRow

            curTotalPayment = 0
            curTotalDeduction = 0

            ' The summing matches the loop inside the record pass. If the amount columns move,
            ' both places must change together.
            For lngRow = lngStartRow To iRow - 1

                curTotalPayment = curTotalPayment + Val(.Cells(lngRow, 7).Value)
                curTotalDeduction = curTotalDeduction + Val(.Cells(lngRow, 8).Value)
            Next


            ' The last PAN's totals go in the same columns 7 and 8 as the detail amounts.
            .Cells(iRow, 7).Value = curTotalPayment
            .Cells(iRow, 8).Value = curTotalDeduction

            Dim inti As Integer
            ' Columns 0 through 8 are the nine columns written above. They are sized only after
            ' every row, including the totals, is filled, so the widths fit the final contents.
            For inti = 0 To 8

                .Columns(inti).Width = .Columns(inti).GetPreferredWidth()


            Next

        End With


' L0 is the single exit. It is reached after a normal run and, through Resume L0, after an error.
L0:
        Exit Sub
L1:
        ' The message names only the form and the method, not the statement that failed. It goes
        ' to ClsError.LogError, and then ClsError.ReportErrors is called.
        Dim ErrorMsg As String = "Error at frmETDSReport : NormalTDSSummaryReport "
        ClsError.LogError(ErrorMsg)
        ClsError.ReportErrors()
        ' Resume L0 ends error handling and clears the error before leaving through Exit Sub.
        ' Without it, control would fall to End Sub while still inside the handler.
        Resume L0

    End Sub

End Class
