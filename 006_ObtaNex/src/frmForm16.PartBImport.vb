' Builds the Part B salary annexure of a Form 16 certificate for one employee from the saved 24Q
' Q4 annual salary computation and its related detail tables. Import16PARTBNew first deletes the
' certificate's existing Part B header and detail sets, then uses the Revised return rows if a
' usable one exists and the Original ones otherwise. For each matching annual row it fills one
' header row in memory and rebuilds four detail sets: section 10 allowances, other income, 80CCE
' investments and Chapter VI-A deductions. It saves each detail set before moving on. The header
' table is written once, after the loop, so when several annual rows match, the saved header and
' details hold the last row's values. Every query is written twice, once for SQL Server and once
' for MySQL, and blnIsMySql chooses between them.
Imports System.Web.HttpUtility
Imports Newtonsoft.Json
Imports RestSharp
Imports ObtaNex.frmFileConversion
Imports FarPoint.Win.Spread.Model

Imports System.Security.Cryptography
Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called with the certificate's PAN, employee name and number, and the TDS amount to print for
    ''' the current employer. Every record it writes is keyed by the assessee number in
    ''' lblAssesseeNo, the first four characters of txtAY, the certificate number and the form type
    ''' taken from the radio buttons.
    ''' </summary>
    Private Sub Import16PARTBNew(ByVal strPAN As String, ByVal strEmployeeName As String, ByVal strCertNo As String, ByVal dblTDSDeducted As Double)
        ' Any runtime error, such as a non-numeric lblAssesseeNo or a missing column in a reader,
        ' jumps to L1, which shows a message and leaves. Deletes and saves that ran before the
        ' error stay in the database.
        On Error GoTo L1

        Dim rdrRecord As DataRow
        Dim strSQL As String
        Dim intRecNo, intSrNo As Long
        Dim strAY, strQuery, strQuery7 As String
        Dim dr1 As DataRow
        Dim blnRevised As Boolean
        Dim cmndReader As SqlClient.SqlDataReader
        Dim cmndReaderMysql As MySql.Data.MySqlClient.MySqlDataReader


        Dim dtTable, dtTable7 As DataTable
        Dim dr7 As DataRow
        Dim strdeductee As String
        Dim dblGross80CCDTotal10 As Double
        Dim dblGross80DTotal10 As Double
        Dim dblNet80CCDTotal10 As Double
        Dim dblNet80DTotal10 As Double

        Dim dbl80CCGIncome As Double = 0
        Dim strFn24Q4 As String = ""
        Dim strDeducteeTable As String
        Dim strAY24Q4 As String

        ' Turns the assessment year into the financial year before it: txtAY starting with 2024
        ' gives 2023-2024. A txtAY shorter than four characters makes Substring throw, which ends
        ' in the error handler.
        strAY24Q4 = CStr(Val(txtAY.Text.Substring(0, 4)) - 1) & "-" & txtAY.Text.Substring(0, 4)
        ' The 24Q Q4 annual salary computation (F12) saves the year's table, on MySQL named with "_" for "-";
        ' its columns are read below under the annexure's names (totals as the computation route adds them).
        strFn24Q4 = "TDS_AnnualSalaryTDSTransaction_" & IIf(blnIsMySql, strAY24Q4.Replace("-", "_"), strAY24Q4)
        ' Appended after Select *, so each row carries both the raw columns and these aliased
        ' ones. The derived columns use COALESCE so that a null part counts as zero. For example,
        ' TotalSalaryIncome 500000 with ProfTax 2500, StandDeduction16ia 50000 and a null
        ' EntertainmentTax gives TotalDed16 52500 and IncomeChargeableSalary 447500. TotalDedVIA
        ' adds Ded80CCE, Ded80CCG and DedChapVIA the same way.
        Dim strAnnual As String = ", SalaryAndAllow As SalaryA, Perquisites As SalaryB, ProfitInLieu As SalaryC, CurrEmplrTaxableAmt As CurrEmplrTaxableIncome, PrevEmplrTaxableAmt As PrevEmplrTaxableIncome, " &
            "TotalSalaryIncome As TotalSalary, EntertainmentTax As Ded16ii, ProfTax As Ded16iii, StandDeduction16ia As Ded16ia, COALESCE(EntertainmentTax,0)+COALESCE(ProfTax,0)+COALESCE(StandDeduction16ia,0) As TotalDed16, " &
            "COALESCE(TotalSalaryIncome,0)-(COALESCE(EntertainmentTax,0)+COALESCE(ProfTax,0)+COALESCE(StandDeduction16ia,0)) As IncomeChargeableSalary, GrossTotalIncome As GrossIncome, DedChapVIA As DedOtherVIA, " &
            "COALESCE(Ded80CCE,0)+COALESCE(Ded80CCG,0)+COALESCE(DedChapVIA,0) As TotalDedVIA, TaxAfterRebate As IncomeTaxAfterRebate, TaxAfterRelief As NetTaxPayable, TDSPrevEmployer As PrevEmplrTDS, ID As SrNo"

        ' Stops before anything is deleted when the year's annual salary table has not been
        ' created.
        If CheckTableExist(strFn24Q4) = False Then
            MsgBox("No data found for Form 24Q - Quarter-4 for AY present in Form 16")
            Exit Sub
        End If


        ' With no option checked the form type stays empty, and the deletes and all saved rows
        ' then use that empty value as part of their key.
        Dim strFormType As String = ""
        If radManual.Checked = True Then
            strFormType = "16-Manual"
        ElseIf rad24Q.Checked = True Then
            strFormType = "16-24Q"
        ElseIf radComputation.Checked = True Then
            strFormType = "16-Corporate"
        End If

        ' The escaped copies feed only the SQL text; the raw argument values are what get stored
        ' in the new rows.
        Dim strPANSql As String = EscapeSqlText(strPAN)
        Dim strEmployeeNameSql As String = EscapeSqlText(strEmployeeName)
        Dim strCertNoSql As String = EscapeSqlText(strCertNo)
        Dim strAYSql As String = EscapeSqlText(Strings.Left(txtAY.Text, 4))
        ' CLng makes the assessee number numeric in every WHERE clause; label text that cannot
        ' convert raises an error that is handled at L1.
        Dim strAssesseeNoSql As String = CStr(CLng(lblAssesseeNo.Text))

        ' The existing header for this certificate is removed before any source data is looked up,
        ' so if no annual row matches, the certificate is left with no Part B header.
        strSQL = "Delete From TDS_TRACES_Form_16_PartB Where AssesseeNo =" & strAssesseeNoSql & " And AY ='" &
            strAYSql & "' And CertificateNo='" & strCertNoSql & "' And FormType = '" & strFormType & "' "
        RunSql(strSQL)

        ' Runs right after the delete, so dt1 is an empty table that carries the header's schema.
        ' The same query text is later handed to UpdateDataSet to save dt1.
        strdeductee = "Select * From TDS_TRACES_Form_16_PartB Where AssesseeNo =" & strAssesseeNoSql & " And AY ='" &
            strAYSql & "' And CertificateNo='" & strCertNoSql & "' And FormType = '" & strFormType & "'"
        Dim dt1 As DataTable = GetTable(strdeductee)

        ' These placeholder PAN values cannot identify an employee, so the annual rows are matched
        ' on the trimmed employee name instead of the trimmed PAN.
        If strPAN = "PANAPPLIED" Or strPAN = "PANNOTAVBL" Or strPAN = "PANINVALID" Or strPAN = "" Then
            If blnIsMySql = False Then
                ' This probe only asks whether any Revised row exists. It excludes rows whose
                ' UpdationMode is Delete, empty or null, so a Revised row with no updation mode
                ' does not by itself switch the import to Revised.
                strSQL = "Select *" & strAnnual & " From [" & strFn24Q4 & "]  where AssesseeNo = " & strAssesseeNoSql & " And Isnull(UpdationMode,'') Not IN" &
                    " ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(EmployeeName)) ='" & strEmployeeNameSql & "'"
            Else
                strSQL = "Select *" & strAnnual & " From " & strFn24Q4 & "  where AssesseeNo = " & strAssesseeNoSql & " And Ifnull(UpdationMode,'') Not IN" &
                    " ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(EmployeeName)) ='" & strEmployeeNameSql & "'"
            End If


        Else
            If blnIsMySql = False Then
                strSQL = "Select *" & strAnnual & " From [" & strFn24Q4 & "]  where AssesseeNo = " & strAssesseeNoSql & " And Isnull(UpdationMode,'') Not IN" &
                     " ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(PAN ))='" & strPANSql & "'"
            Else
                strSQL = "Select *" & strAnnual & " From " & strFn24Q4 & "  where AssesseeNo = " & strAssesseeNoSql & " And Ifnull(UpdationMode,'') Not IN" &
                     " ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(PAN ))='" & strPANSql & "'"
            End If

        End If

        ' Only HasRows is checked, and the reader is closed at once so the connection is free for
        ' the queries below.
        If blnIsMySql = False Then
            cmndReader = GetReader(strSQL)
            If cmndReader.HasRows = True Then
                blnRevised = True
            Else
                blnRevised = False
            End If
            cmndReader.Close()
        Else
            cmndReaderMysql = GetReaderMysql(strSQL)
            If cmndReaderMysql.HasRows = True Then
                blnRevised = True
            Else
                blnRevised = False
            End If
            cmndReaderMysql.Close()

        End If
        intRecNo = 0
        ' Same match as the probe, but now only Delete rows are excluded, and ReturnType is
        ' Revised or Original according to the probe's result.
        If strPAN = "PANAPPLIED" Or strPAN = "PANNOTAVBL" Or strPAN = "PANINVALID" Or strPAN = "" Then
            If blnIsMySql = False Then
                strSQL = "Select *" & strAnnual & " From [" & strFn24Q4 & "]  where AssesseeNo = " & strAssesseeNoSql & " And Isnull(UpdationMode,'') Not IN" &
                    " ('Delete')   And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Ltrim(Rtrim(EmployeeName)) ='" & strEmployeeNameSql & "'"
            Else
                strSQL = "Select *" & strAnnual & " From " & strFn24Q4 & "  where AssesseeNo = " & strAssesseeNoSql & " And Ifnull(UpdationMode,'') Not IN" &
                    " ('Delete')   And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Ltrim(Rtrim(EmployeeName)) ='" & strEmployeeNameSql & "'"

            End If
        Else
            If blnIsMySql = False Then
                strSQL = "Select *" & strAnnual & " From [" & strFn24Q4 & "]  where AssesseeNo = " & strAssesseeNoSql & " And Isnull(UpdationMode,'') Not IN " &
                "('Delete')   And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And LTrim(RTrim(PAN)) ='" & strPANSql & "'"
            Else
                strSQL = "Select *" & strAnnual & " From " & strFn24Q4 & "  where AssesseeNo = " & strAssesseeNoSql & " And Ifnull(UpdationMode,'') Not IN " &
                "('Delete')   And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And LTrim(RTrim(PAN)) ='" & strPANSql & "'"

            End If
        End If
        ' dtTable holds every matching annual row in the order the database returns them, and that
        ' order decides which row's values end up saved.
        dtTable = GetTable(strSQL)
        ' Each matching annual row is processed in turn. With no rows the loop is skipped, and
        ' only the header save after it runs, on an empty table.
        Do While (intRecNo < dtTable.Rows.Count)
            rdrRecord = dtTable.Rows(CInt(intRecNo))
            dblNet80CCDTotal10 = 0
            dblGross80CCDTotal10 = 0
            dblGross80DTotal10 = 0
            dblNet80DTotal10 = 0
            ' The first pass creates a new header row. Later passes reuse the row already added to
            ' dt1, so each pass overwrites the same header instead of adding another.
            If dt1.Rows.Count = 0 Then
                dr1 = dt1.NewRow()
            Else
                dr1 = dt1.Rows(0)
            End If


            ' SrNo is the annual row's ID alias, and the detail tables store it one lower: ID 15
            ' is looked up as SalRecNo and SalDetailSrNo 14. A null ID becomes -1, which matches
            ' no detail rows and so leads to the fallback rows below.
            intSrNo = Val(IIf(IsDBNull(rdrRecord("SrNo")), 0, rdrRecord("SrNo"))) - 1
            dr1("AY") = Strings.Left(txtAY.Text, 4)
            dr1("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr1("FormType") = strFormType
            dr1("CertificateNo") = strCertNo
            ' The header takes the PAN from the annual row, cut to ten characters, while the
            ' detail rows below store the strPAN argument.
            dr1("EmployeePAN") = Strings.Left(IIf(IsDBNull(rdrRecord("PAN")), "", rdrRecord("PAN")), 10)
            strDeducteeTable = Trim(Strings.Left(IIf(IsDBNull(rdrRecord("PAN")), "", rdrRecord("PAN")), 10))

            dr1("SalaryA") = Val(IIf(IsDBNull(rdrRecord("SalaryA")), 0, rdrRecord("SalaryA")))
            dr1("SalaryB") = Val(IIf(IsDBNull(rdrRecord("SalaryB")), 0, rdrRecord("SalaryB")))
            dr1("SalaryC") = Val(IIf(IsDBNull(rdrRecord("SalaryC")), 0, rdrRecord("SalaryC")))
            ' Recomputed here as SalaryA + SalaryB + SalaryC rather than read from the row: 400000
            ' + 20000 + 0 gives 420000.
            dr1("TotalGrossSalary") = Val(IIf(IsDBNull(rdrRecord("SalaryA")), 0, rdrRecord("SalaryA"))) + Val(IIf(IsDBNull(rdrRecord("SalaryB")), 0, rdrRecord("SalaryB"))) + Val(IIf(IsDBNull(rdrRecord("SalaryC")), 0, rdrRecord("SalaryC")))

            dr1("Deduction10") = Val(IIf(IsDBNull(rdrRecord("Allow10")), 0, rdrRecord("Allow10")))
            dr1("SalaryAfterDeduction10") = Val(IIf(IsDBNull(rdrRecord("CurrEmplrTaxableIncome")), 0, rdrRecord("CurrEmplrTaxableIncome")))
            dr1("PreviousEmployerTaxableSal") = Val(IIf(IsDBNull(rdrRecord("PrevEmplrTaxableIncome")), 0, rdrRecord("PrevEmplrTaxableIncome")))
            dr1("TotalSal") = Val(IIf(IsDBNull(rdrRecord("TotalSalary")), 0, rdrRecord("TotalSalary")))
            dr1("EntertainmentAllowance") = Val(IIf(IsDBNull(rdrRecord("Ded16ii")), 0, rdrRecord("Ded16ii")))
            dr1("ProfTax") = Val(IIf(IsDBNull(rdrRecord("Ded16iii")), 0, rdrRecord("Ded16iii")))
            ' Stores zero when the result set has no Ded16ia column.
            If dtTable.Columns.Contains("Ded16ia") Then
                dr1("Ded16ia") = Val(IIf(IsDBNull(rdrRecord("Ded16ia")), 0, rdrRecord("Ded16ia")))
            Else
                dr1("Ded16ia") = 0
            End If
            dr1("Total16Deduction") = Val(IIf(IsDBNull(rdrRecord("TotalDed16")), 0, rdrRecord("TotalDed16")))
            dr1("IncomeChargeableToSalary") = Val(IIf(IsDBNull(rdrRecord("IncomeChargeableSalary")), 0, rdrRecord("IncomeChargeableSalary")))
            ' OtherIncome is a raw column that comes through Select *, not one of the aliases in
            ' strAnnual.
            dr1("TotalOtherIncome") = Val(IIf(IsDBNull(rdrRecord("OtherIncome")), 0, rdrRecord("OtherIncome")))
            dr1("GrossTotalIncome") = Val(IIf(IsDBNull(rdrRecord("GrossIncome")), 0, rdrRecord("GrossIncome")))

            dr1("Deductible80CCE") = Val(IIf(IsDBNull(rdrRecord("Ded80CCE")), 0, rdrRecord("Ded80CCE")))
            dr1("OtherChapVIA") = Val(IIf(IsDBNull(rdrRecord("DedOtherVIA")), 0, rdrRecord("DedOtherVIA")))
            dr1("AggregateChapVIADeduction") = Val(IIf(IsDBNull(rdrRecord("TotalDedVIA")), 0, rdrRecord("TotalDedVIA")))
            ' TotalIncome is read straight from TotalTaxableIncome; it is not recomputed from
            ' gross income and deductions.
            dr1("TotalIncome") = Val(IIf(IsDBNull(rdrRecord("TotalTaxableIncome")), 0, rdrRecord("TotalTaxableIncome")))

            ' Adds the rebate back to the post-rebate tax to give the tax before rebate: a tax of
            ' 0 after a 12500 rebate gives 12500.
            dr1("TaxOnTotalIncome") = Val(IIf(IsDBNull(rdrRecord("IncomeTaxAfterRebate")), 0, rdrRecord("IncomeTaxAfterRebate"))) + Val(IIf(IsDBNull(rdrRecord("Rebate87A")), 0, rdrRecord("Rebate87A")))
            dr1("Rebate87A") = Val(IIf(IsDBNull(rdrRecord("Rebate87A")), 0, rdrRecord("Rebate87A")))
            dr1("TaxAfterRebate") = Val(IIf(IsDBNull(rdrRecord("IncomeTaxAfterRebate")), 0, rdrRecord("IncomeTaxAfterRebate")))
            dr1("Surcharge") = Val(IIf(IsDBNull(rdrRecord("Surcharge")), 0, rdrRecord("Surcharge")))
            dr1("EduCess") = Val(IIf(IsDBNull(rdrRecord("EduCess")), 0, rdrRecord("EduCess")))
            ' Tax payable is the post-rebate tax plus Surcharge and EduCess: 40000 + 0 + 1600
            ' gives 41600.
            dr1("TaxPayable") = Val(IIf(IsDBNull(rdrRecord("IncomeTaxAfterRebate")), 0, rdrRecord("IncomeTaxAfterRebate"))) +
            Val(IIf(IsDBNull(rdrRecord("Surcharge")), 0, rdrRecord("Surcharge"))) + Val(IIf(IsDBNull(rdrRecord("EduCess")), 0, rdrRecord("EduCess")))
            dr1("Relief89") = Val(IIf(IsDBNull(rdrRecord("Relief89")), 0, rdrRecord("Relief89")))

            ' Taken from TaxAfterRelief through its NetTaxPayable alias, not computed from the
            ' fields above.
            dr1("BalanceTaxPayable") = Val(IIf(IsDBNull(rdrRecord("NetTaxPayable")), 0, rdrRecord("NetTaxPayable")))

            ' Current-employer TDS comes from the caller, not from the annual row. It is added to
            ' the annual row's previous-employer TDS to give TotalTDS.
            dr1("TDSCurrEmployer") = dblTDSDeducted
            dr1("TDSPrevEmployer") = Val(IIf(IsDBNull(rdrRecord("PrevEmplrTDS")), 0, rdrRecord("PrevEmplrTDS")))
            dr1("TotalTDS") = dblTDSDeducted + Val(IIf(IsDBNull(rdrRecord("PrevEmplrTDS")), 0, rdrRecord("PrevEmplrTDS")))
            ' Net tax payable minus all TDS, so a negative value means more was deducted than is
            ' due. For example, 60000 - (45000 + 10000) leaves 5000 payable, while 50000 - 55000
            ' gives -5000.
            dr1("BalanceRefund") = Val(IIf(IsDBNull(rdrRecord("NetTaxPayable")), 0, rdrRecord("NetTaxPayable"))) - (dblTDSDeducted + Val(IIf(IsDBNull(rdrRecord("PrevEmplrTDS")), 0, rdrRecord("PrevEmplrTDS"))))


            ' Place and date are copied as typed in the form, without checks.
            dr1("FormPlace") = txtPlace.Text
            dr1("FormDate") = mskDate.Text

            ' Kept aside so that an 80CCG line can be added to the Chapter VI-A details after the
            ' Others lines.
            dbl80CCGIncome = Val(IIf(IsDBNull(rdrRecord("Ded80CCG")), 0, rdrRecord("Ded80CCG")))

            ' Each detail set is deleted and rebuilt on every pass, so only the last annual row's
            ' details remain. The Select that follows then returns an empty table, used as the
            ' schema for the new rows.
            strSQL = "Delete From TDS_TRACES_Form16_Deduction10_Details Where AssesseeNo =" & strAssesseeNoSql & " And AY ='" &
                strAYSql & "'  And FormType ='" & strFormType & "' And CertificateNo='" & strCertNoSql & "'"
            RunSql(strSQL)

            strQuery = "Select * From TDS_TRACES_Form16_Deduction10_Details Where AssesseeNo =" & strAssesseeNoSql & " And AY ='" &
                strAYSql & "'  And FormType ='" & strFormType & "' And CertificateNo='" & strCertNoSql & "'"
            Dim dtTbl7 As DataTable = GetTable(strQuery)

            ' Section 10 lines come from TDS_TDSOtherSalDetails for this salary record, financial
            ' year and return type when that table exists. When the table is missing, or has no
            ' such lines, a single line carries the annual row's Allow10 total.
            If CheckTableExist("TDS_TDSOtherSalDetails") Then
                ' SalRecNo ties each line to this annual row, and FY uses the hyphenated year
                ' (2023-2024) on both databases.
                strSQL = "SELECT * FROM TDS_TDSOtherSalDetails WHERE  AssesseeNo=" & strAssesseeNoSql &
                      " AND SalRecNo=" & intSrNo & " AND Section='Under Section 10' AND FY='" & strAY24Q4 & "' And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'"
                If blnIsMySql = False Then
                    cmndReader = GetReader(strSQL)
                    If cmndReader.HasRows = True Then
                        Do While cmndReader.Read = True
                            dr7 = dtTbl7.NewRow
                            dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr7("AY") = Strings.Left(txtAY.Text, 4)
                            dr7("FormType") = strFormType
                            dr7("CertificateNo") = strCertNo
                            dr7("DeducteePAN") = strPAN
                            dr7("Description") = IIf(IsDBNull(cmndReader("DeductionFor")), "", cmndReader("DeductionFor"))
                            dr7("Amount") = Val(IIf(IsDBNull(cmndReader("Amount")), 0, cmndReader("Amount")))
                            dtTbl7.Rows.Add(dr7)
                        Loop
                    Else
                        ' The fallback is one row described as Allowance Exempt u/s 10 with the
                        ' Allow10 total, so every pass writes at least one section 10 line, even
                        ' when its amount is zero.
                        dr7 = dtTbl7.NewRow
                        dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr7("AY") = Strings.Left(txtAY.Text, 4)
                        dr7("FormType") = strFormType
                        dr7("CertificateNo") = strCertNo
                        dr7("DeducteePAN") = strPAN
                        dr7("Description") = "Allowance Exempt u/s 10"
                        dr7("Amount") = Val(IIf(IsDBNull(rdrRecord("Allow10")), 0, rdrRecord("Allow10")))
                        dtTbl7.Rows.Add(dr7)
                    End If
                    cmndReader.Close()
                Else
                    ' The MySQL branch repeats the SQL Server logic using a MySQL reader.
                    cmndReaderMysql = GetReaderMysql(strSQL)
                    If cmndReaderMysql.HasRows = True Then
                        Do While cmndReaderMysql.Read = True
                            dr7 = dtTbl7.NewRow
                            dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr7("AY") = Strings.Left(txtAY.Text, 4)
                            dr7("FormType") = strFormType
                            dr7("CertificateNo") = strCertNo
                            dr7("DeducteePAN") = strPAN
                            dr7("Description") = IIf(IsDBNull(cmndReaderMysql("DeductionFor")), "", cmndReaderMysql("DeductionFor"))
                            dr7("Amount") = Val(IIf(IsDBNull(cmndReaderMysql("Amount")), 0, cmndReaderMysql("Amount")))
                            dtTbl7.Rows.Add(dr7)
                        Loop
                    Else
                        dr7 = dtTbl7.NewRow
                        dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr7("AY") = Strings.Left(txtAY.Text, 4)
                        dr7("FormType") = strFormType
                        dr7("CertificateNo") = strCertNo
                        dr7("DeducteePAN") = strPAN
                        dr7("Description") = "Allowance Exempt u/s 10"
                        dr7("Amount") = Val(IIf(IsDBNull(rdrRecord("Allow10")), 0, rdrRecord("Allow10")))
                        dtTbl7.Rows.Add(dr7)
                    End If
                    cmndReaderMysql.Close()
                End If

            Else
                ' Without TDS_TDSOtherSalDetails, the Allow10 total is the only section 10 line.
                dr7 = dtTbl7.NewRow
                dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr7("AY") = Strings.Left(txtAY.Text, 4)
                dr7("FormType") = strFormType
                dr7("CertificateNo") = strCertNo
                dr7("DeducteePAN") = strPAN
                dr7("Description") = "Allowance Exempt u/s 10"
                dr7("Amount") = Val(IIf(IsDBNull(rdrRecord("Allow10")), 0, rdrRecord("Allow10")))
                dtTbl7.Rows.Add(dr7)
            End If


            ' strQuery still holds the section 10 select here. It is reassigned for other tables
            ' below, so this save must come before that.
            UpdateDataSet(strQuery, dtTbl7)

            strSQL = "Delete From TDS_TRACES_Form16_Other_Income_Details Where AssesseeNo =" & strAssesseeNoSql & " And AY ='" &
                strAYSql & "' And CertificateNo= '" & strCertNoSql & "' And FormType ='" + strFormType + "'"
            RunSql(strSQL)

            strQuery7 = "Select * From TDS_TRACES_Form16_Other_Income_Details Where AssesseeNo =" & strAssesseeNoSql & " And AY ='" &
                strAYSql & "' And CertificateNo= '" & strCertNoSql & "' And FormType ='" + strFormType + "'"
            dtTable7 = GetTable(strQuery7)

            ' Other income follows the same pattern as section 10, using Section 'Others' and the
            ' OtherIncome total.
            If CheckTableExist("TDS_TDSOtherSalDetails") Then

                strSQL = "SELECT * FROM TDS_TDSOtherSalDetails WHERE  AssesseeNo=" & strAssesseeNoSql &
                      " AND SalRecNo=" & intSrNo & " AND Section='Others' AND FY='" & strAY24Q4 & "' And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'"
                If blnIsMySql = False Then
                    cmndReader = GetReader(strSQL)
                    If cmndReader.HasRows = True Then
                        Do While cmndReader.Read = True
                            dr7 = dtTable7.NewRow
                            dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr7("AY") = Strings.Left(txtAY.Text, 4)
                            dr7("FormType") = strFormType
                            dr7("CertificateNo") = strCertNo
                            dr7("DeducteePAN") = strPAN
                            dr7("Description") = IIf(IsDBNull(cmndReader("DeductionFor")), "", cmndReader("DeductionFor"))
                            dr7("Amount") = Val(IIf(IsDBNull(cmndReader("Amount")), 0, cmndReader("Amount")))
                            dtTable7.Rows.Add(dr7)
                        Loop
                    Else
                        ' With the source table present but no matching lines, the single fallback
                        ' line is described as Any Other Income.
                        dr7 = dtTable7.NewRow
                        dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr7("AY") = Strings.Left(txtAY.Text, 4)
                        dr7("FormType") = strFormType
                        dr7("CertificateNo") = strCertNo
                        dr7("DeducteePAN") = strPAN
                        dr7("Description") = "Any Other Income"
                        dr7("Amount") = Val(IIf(IsDBNull(rdrRecord("OtherIncome")), 0, rdrRecord("OtherIncome")))
                        dtTable7.Rows.Add(dr7)
                    End If

                    cmndReader.Close()
                Else
                    cmndReaderMysql = GetReaderMysql(strSQL)
                    If cmndReaderMysql.HasRows = True Then
                        Do While cmndReaderMysql.Read = True
                            dr7 = dtTable7.NewRow
                            dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr7("AY") = Strings.Left(txtAY.Text, 4)
                            dr7("FormType") = strFormType
                            dr7("CertificateNo") = strCertNo
                            dr7("DeducteePAN") = strPAN
                            dr7("Description") = IIf(IsDBNull(cmndReaderMysql("DeductionFor")), "", cmndReaderMysql("DeductionFor"))
                            dr7("Amount") = Val(IIf(IsDBNull(cmndReaderMysql("Amount")), 0, cmndReaderMysql("Amount")))
                            dtTable7.Rows.Add(dr7)
                        Loop
                    Else
                        dr7 = dtTable7.NewRow
                        dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr7("AY") = Strings.Left(txtAY.Text, 4)
                        dr7("FormType") = strFormType
                        dr7("CertificateNo") = strCertNo
                        dr7("DeducteePAN") = strPAN
                        dr7("Description") = "Any Other Income"
                        dr7("Amount") = Val(IIf(IsDBNull(rdrRecord("OtherIncome")), 0, rdrRecord("OtherIncome")))
                        dtTable7.Rows.Add(dr7)
                    End If

                    cmndReaderMysql.Close()
                End If
            Else
                ' When the source table is missing, the fallback line is described as Other Income
                ' instead.
                dr7 = dtTable7.NewRow
                dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr7("AY") = Strings.Left(txtAY.Text, 4)
                dr7("FormType") = strFormType
                dr7("DeducteePAN") = strPAN
                dr7("CertificateNo") = strCertNo
                dr7("Description") = "Other Income"
                dr7("Amount") = Val(IIf(IsDBNull(rdrRecord("OtherIncome")), 0, rdrRecord("OtherIncome")))
                dtTable7.Rows.Add(dr7)
            End If

            ' Saved through strQuery7, which is kept separate from the reused strQuery.
            UpdateDataSet(strQuery7, dtTable7)

            ' Builds the deduction table name from the financial year: 2023-2024 gives
            ' TDS_DeductionDetails_2023_2024 on both databases.
            Dim strDeductionTable As String = "TDS_DeductionDetails_" & strAY24Q4.Substring(0, 4) & "_" & Microsoft.VisualBasic.Right(strAY24Q4, 4)
            Dim dbl80CCEIncome As Double = 0

            ' Investment details are the 80CCE lines. Their amounts are also summed into
            ' dbl80CCEIncome for the header's Gross80CCE.
            strSQL = "Delete From TDS_TRACES_Form16_Investment_Details Where AssesseeNo =" & strAssesseeNoSql & " And AY ='" &
                strAYSql & "'  And FormType ='" + strFormType + "' And CertificateNo='" & strCertNoSql & "'"
            RunSql(strSQL)

            strQuery = "Select * From TDS_TRACES_Form16_Investment_Details Where AssesseeNo =" & strAssesseeNoSql & " And AY ='" &
                strAYSql & "'  And FormType ='" + strFormType + "' And CertificateNo='" & strCertNoSql & "'"
            Dim dtTbl1 As New DataTable
            dtTbl1 = GetTable(strQuery)

            ' Without the deduction table, a single 80CCE line is written from the annual row's
            ' Ded80CCE, and that same amount becomes the total.
            If CheckTableExist(strDeductionTable) = False Then
                dr7 = dtTbl1.NewRow()
                dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr7("AY") = Strings.Left(txtAY.Text, 4)
                dr7("FormType") = strFormType
                dr7("DeducteePAN") = strPAN
                dr7("CertificateNo") = strCertNo

                dr7("Description") = "80CCE"
                dr7("SectionID") = "80C"

                dr7("GrossAmount") = Val(IIf(IsDBNull(rdrRecord("Ded80CCE")), 0, rdrRecord("Ded80CCE")))
                dbl80CCEIncome = dbl80CCEIncome + Val(IIf(IsDBNull(rdrRecord("Ded80CCE")), 0, rdrRecord("Ded80CCE")))

                dtTbl1.Rows.Add(dr7)
            Else
                ' Selects this salary record's 80CCE lines for the chosen return type, matched
                ' through SalDetailSrNo.
                strSQL = "select * from " & strDeductionTable & "  where AssesseeNo = " & strAssesseeNoSql & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" &
                    " And  SalDetailSrNo = " & CStr(intSrNo) & "" & " And UnderSection = '80CCE'"


                If blnIsMySql = False Then
                    cmndReader = GetReader(strSQL)
                    ' When this record has no 80CCE lines, the code falls back to one line from
                    ' the annual row's Ded80CCE, as when the table is missing.
                    If cmndReader.HasRows = False Then
                        dr7 = dtTbl1.NewRow()
                        dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr7("AY") = Strings.Left(txtAY.Text, 4)
                        dr7("FormType") = strFormType
                        dr7("DeducteePAN") = strPAN
                        dr7("CertificateNo") = strCertNo
                        dr7("Description") = "80CCE"
                        dr7("SectionID") = "80C"
                        dr7("GrossAmount") = Val(IIf(IsDBNull(rdrRecord("Ded80CCE")), 0, rdrRecord("Ded80CCE")))
                        dbl80CCEIncome = dbl80CCEIncome + Val(IIf(IsDBNull(rdrRecord("Ded80CCE")), 0, rdrRecord("Ded80CCE")))

                        dtTbl1.Rows.Add(dr7)

                    Else
                        ' Every 80CCE line found becomes one investment row, with its own
                        ' description and section ID.
                        Do While cmndReader.Read = True
                            dr7 = dtTbl1.NewRow()

                            dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr7("AY") = Strings.Left(txtAY.Text, 4)
                            dr7("FormType") = strFormType
                            dr7("DeducteePAN") = strPAN
                            dr7("CertificateNo") = strCertNo

                            dr7("Description") = IIf(IsDBNull(cmndReader("DeductionFor")), "", cmndReader("DeductionFor"))
                            dr7("SectionID") = IIf(IsDBNull(cmndReader("SectionID")), "", cmndReader("SectionID"))
                            ' Each line's DeductibleAmount is stored as GrossAmount and added to
                            ' the running total: lines of 100000 and 50000 give 150000.
                            dr7("GrossAmount") = Val(IIf(IsDBNull(cmndReader("DeductibleAmount")), 0, cmndReader("DeductibleAmount")))
                            dbl80CCEIncome = dbl80CCEIncome + Val(IIf(IsDBNull(cmndReader("DeductibleAmount")), 0, cmndReader("DeductibleAmount")))

                            dtTbl1.Rows.Add(dr7)

                        Loop
                    End If

                    cmndReader.Close()

                Else
                    cmndReaderMysql = GetReaderMysql(strSQL)
                    If cmndReaderMysql.HasRows = False Then
                        dr7 = dtTbl1.NewRow()
                        dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr7("AY") = Strings.Left(txtAY.Text, 4)
                        dr7("FormType") = strFormType
                        dr7("DeducteePAN") = strPAN
                        dr7("CertificateNo") = strCertNo
                        dr7("Description") = "80CCE"
                        dr7("SectionID") = "80C"
                        dr7("GrossAmount") = Val(IIf(IsDBNull(rdrRecord("Ded80CCE")), 0, rdrRecord("Ded80CCE")))
                        dbl80CCEIncome = dbl80CCEIncome + Val(IIf(IsDBNull(rdrRecord("Ded80CCE")), 0, rdrRecord("Ded80CCE")))

                        dtTbl1.Rows.Add(dr7)

                    Else
                        Do While cmndReaderMysql.Read = True
                            dr7 = dtTbl1.NewRow()

                            dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr7("AY") = Strings.Left(txtAY.Text, 4)
                            dr7("FormType") = strFormType
                            dr7("DeducteePAN") = strPAN
                            dr7("CertificateNo") = strCertNo

                            dr7("Description") = IIf(IsDBNull(cmndReaderMysql("DeductionFor")), "", cmndReaderMysql("DeductionFor"))
                            dr7("SectionID") = IIf(IsDBNull(cmndReaderMysql("SectionID")), "", cmndReaderMysql("SectionID"))
                            dr7("GrossAmount") = Val(IIf(IsDBNull(cmndReaderMysql("DeductibleAmount")), 0, cmndReaderMysql("DeductibleAmount")))
                            dbl80CCEIncome = dbl80CCEIncome + Val(IIf(IsDBNull(cmndReaderMysql("DeductibleAmount")), 0, cmndReaderMysql("DeductibleAmount")))

                            dtTbl1.Rows.Add(dr7)

                        Loop
                    End If

                    cmndReaderMysql.Close()
                End If
            End If

            UpdateDataSet(strQuery, dtTbl1)

            ' Rounded to two decimals. dbl80CCEIncome is declared inside the loop, so it starts at
            ' zero on each pass.
            dr1("Gross80CCE") = Math.Round(dbl80CCEIncome, 2)
            ' The header is added only after its investment total is known, and saved after the
            ' last pass. The Chapter VI-A details that follow do not feed back into it.
            If dr1.RowState = DataRowState.Detached Then
                dt1.Rows.Add(dr1)
            End If

            ' Chapter VI-A details are the deductions other than 80CCE, taken from the same
            ' deduction table under the OTHERS section.
            strSQL = "Delete From TDS_TRACES_Form16_ChapVIA_Details Where AssesseeNo =" & strAssesseeNoSql & " And AY ='" &
                strAYSql & "'  And FormType ='" + strFormType + "' And CertificateNo='" & strCertNoSql & "'"
            RunSql(strSQL)

            strQuery = "Select * From TDS_TRACES_Form16_ChapVIA_Details Where AssesseeNo =" & strAssesseeNoSql & " And AY ='" &
                strAYSql & "'  And FormType ='" + strFormType + "' And CertificateNo='" & strCertNoSql & "'"
            Dim dt2 As DataTable = GetTable(strQuery)

            ' Without the deduction table, one Others line is written with DedOtherVIA as its
            ' gross, qualifying and deductible amount.
            If CheckTableExist(strDeductionTable) = False Then
                dr7 = dt2.NewRow()
                dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr7("AY") = Strings.Left(txtAY.Text, 4)
                dr7("FormType") = strFormType
                dr7("DeducteePAN") = strPAN
                dr7("CertificateNo") = strCertNo

                dr7("Description") = "Others"
                dr7("SectionID") = "Others"

                dr7("GrossAmount") = Val(IIf(IsDBNull(rdrRecord("DedOtherVIA")), 0, rdrRecord("DedOtherVIA")))
                dr7("QualifyingAmt") = Val(IIf(IsDBNull(rdrRecord("DedOtherVIA")), 0, rdrRecord("DedOtherVIA")))
                dr7("DeductibleAmt") = Val(IIf(IsDBNull(rdrRecord("DedOtherVIA")), 0, rdrRecord("DedOtherVIA")))


                dt2.Rows.Add(dr7)
            Else
                ' Upper makes the section match ignore case, so Others and OTHERS both match.
                strSQL = "select * from " & strDeductionTable & "  where AssesseeNo = " & strAssesseeNoSql & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" &
                    " And  SalDetailSrNo = " & CStr(intSrNo) & "" & " And Upper(UnderSection) = 'OTHERS'"


                If blnIsMySql = False Then
                    cmndReader = GetReader(strSQL)
                    ' When this record has no OTHERS lines, the code falls back to the single
                    ' Others line built from DedOtherVIA.
                    If cmndReader.HasRows = False Then
                        dr7 = dt2.NewRow()
                        dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr7("AY") = Strings.Left(txtAY.Text, 4)
                        dr7("FormType") = strFormType
                        dr7("DeducteePAN") = strPAN
                        dr7("CertificateNo") = strCertNo

                        dr7("Description") = "Others"
                        dr7("SectionID") = "Others"

                        dr7("GrossAmount") = Val(IIf(IsDBNull(rdrRecord("DedOtherVIA")), 0, rdrRecord("DedOtherVIA")))
                        dr7("QualifyingAmt") = Val(IIf(IsDBNull(rdrRecord("DedOtherVIA")), 0, rdrRecord("DedOtherVIA")))
                        dr7("DeductibleAmt") = Val(IIf(IsDBNull(rdrRecord("DedOtherVIA")), 0, rdrRecord("DedOtherVIA")))

                        dt2.Rows.Add(dr7)
                    Else
                        Do While cmndReader.Read = True
                            dr7 = dt2.NewRow()

                            dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr7("AY") = Strings.Left(txtAY.Text, 4)
                            dr7("FormType") = strFormType
                            dr7("DeducteePAN") = strPAN
                            dr7("CertificateNo") = strCertNo

                            dr7("Description") = IIf(IsDBNull(cmndReader("DeductionFor")), "", cmndReader("DeductionFor"))
                            dr7("SectionID") = IIf(IsDBNull(cmndReader("SectionID")), "", cmndReader("SectionID"))

                            ' Each source line keeps its own gross, qualifying and deductible
                            ' amounts, unlike the fallback line, which repeats one figure.
                            dr7("GrossAmount") = Val(IIf(IsDBNull(cmndReader("GrossAmount")), 0, cmndReader("GrossAmount")))
                            dr7("QualifyingAmt") = Val(IIf(IsDBNull(cmndReader("QualifyingAmount")), 0, cmndReader("QualifyingAmount")))
                            dr7("DeductibleAmt") = Val(IIf(IsDBNull(cmndReader("DeductibleAmount")), 0, cmndReader("DeductibleAmount")))

                            dt2.Rows.Add(dr7)

                        Loop
                    End If

                    cmndReader.Close()

                Else
                    cmndReaderMysql = GetReaderMysql(strSQL)
                    If cmndReaderMysql.HasRows = False Then
                        dr7 = dt2.NewRow()
                        dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr7("AY") = Strings.Left(txtAY.Text, 4)
                        dr7("FormType") = strFormType
                        dr7("DeducteePAN") = strPAN
                        dr7("CertificateNo") = strCertNo

                        dr7("Description") = "Others"
                        dr7("SectionID") = "Others"

                        dr7("GrossAmount") = Val(IIf(IsDBNull(rdrRecord("DedOtherVIA")), 0, rdrRecord("DedOtherVIA")))
                        dr7("QualifyingAmt") = Val(IIf(IsDBNull(rdrRecord("DedOtherVIA")), 0, rdrRecord("DedOtherVIA")))
                        dr7("DeductibleAmt") = Val(IIf(IsDBNull(rdrRecord("DedOtherVIA")), 0, rdrRecord("DedOtherVIA")))

                        dt2.Rows.Add(dr7)
                    Else
                        Do While cmndReaderMysql.Read = True
                            dr7 = dt2.NewRow()

                            dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr7("AY") = Strings.Left(txtAY.Text, 4)
                            dr7("FormType") = strFormType
                            dr7("DeducteePAN") = strPAN
                            dr7("CertificateNo") = strCertNo

                            dr7("Description") = IIf(IsDBNull(cmndReaderMysql("DeductionFor")), "", cmndReaderMysql("DeductionFor"))
                            dr7("SectionID") = IIf(IsDBNull(cmndReaderMysql("SectionID")), "", cmndReaderMysql("SectionID"))

                            dr7("GrossAmount") = Val(IIf(IsDBNull(cmndReaderMysql("GrossAmount")), 0, cmndReaderMysql("GrossAmount")))
                            dr7("QualifyingAmt") = Val(IIf(IsDBNull(cmndReaderMysql("QualifyingAmount")), 0, cmndReaderMysql("QualifyingAmount")))
                            dr7("DeductibleAmt") = Val(IIf(IsDBNull(cmndReaderMysql("DeductibleAmount")), 0, cmndReaderMysql("DeductibleAmount")))

                            dt2.Rows.Add(dr7)

                        Loop
                    End If

                    cmndReaderMysql.Close()
                End If
            End If
            ' An 80CCG line is added only for a positive amount, after the Others lines, whichever
            ' branch ran above.
            If dbl80CCGIncome > 0 Then
                dr7 = dt2.NewRow()
                dr7("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr7("AY") = Strings.Left(txtAY.Text, 4)
                dr7("FormType") = strFormType
                dr7("DeducteePAN") = strPAN
                dr7("CertificateNo") = strCertNo

                dr7("Description") = "Deduction in respect of investment made under any equity saving scheme"
                dr7("SectionID") = "80CCG"

                ' Math.Round with no digits argument rounds to a whole number using
                ' round-half-to-even: 2500.5 gives 2500 and 2501.5 gives 2502.
                dr7("GrossAmount") = Math.Round(dbl80CCGIncome, 0)
                dr7("QualifyingAmt") = Math.Round(dbl80CCGIncome, 0)
                dr7("DeductibleAmt") = Math.Round(dbl80CCGIncome, 0)

                dt2.Rows.Add(dr7)

            End If

            ' strQuery now holds the Chapter VI-A select, so this saves dt2 to that table.
            UpdateDataSet(strQuery, dt2)
            ' Moves to the next annual row; the header row stays in dt1 for the next pass to
            ' overwrite.
            intRecNo = intRecNo + 1
        Loop
        ' The header is saved once, after all passes, through the select built next to the header
        ' delete.
        UpdateDataSet(strdeductee, dt1)
L0:
        Exit Sub
' Shows the error text, then Resume L0 clears the error and exits the method.
L1:
        MsgBox("Error at frmForm16 : Import16PARTBNew " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
