' Rebuilds the TRACES Form 16 Part B rows of one employee PAN and certificate number from the
' annual salary computation saved for the year before the AY box. Import16PARTBNew finds that
' year's salary table and picks its Revised or Original rows. It clears this PAN's earlier rows,
' then for each salary row fills a Part B row and adds section 10, other income, 80C investment
' and Chapter VI-A detail rows. Each detail table comes from a breakdown table when one exists and
' from the salary row's totals otherwise. Form controls supply assessee, year, place, date and
' current employer TDS; blnIsMySql picks the reader path, and EscapeSqlText quotes text values.
Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the employee PAN used to filter every table read or cleared here, and the certificate
    ''' number stamped on each row written. Nothing is returned; problems are reported by message
    ''' box only.
    ''' </summary>
    Private Sub Import16PARTBNew(strPAN As String, strCertNo As String)
        ' Any runtime error below jumps to L1, so deletes and saves that already ran are not
        ' rolled back when a later step fails.
        On Error GoTo L1

        Dim DeducteePAN As String

        ' The empty Then branch lets only a real PAN through; the three placeholder markers and an
        ' empty string leave before anything is read or deleted.
        If strPAN <> "PANAPPLIED" And strPAN <> "PANINVALID" And strPAN <> "PANNOTAVBL" And strPAN <> "" Then
        Else
            Exit Sub
        End If

        Dim strAdd As String
        Dim dtCntr As DataTable
        Dim rwCntr As DataRow
        Dim lngCntr As Long
        Dim dblTotRent As Double
        Dim dblEmpCT As Double
        Dim dblOtherCT As Double
        Dim dblBalanceCT As Double
        Dim dblIntHP As Double

        Dim strSelect As String
        Dim strSelectPartB As String
        Dim dtTDSReceipt As DataTable
        Dim rwTDSReceipt As DataRow
        Dim lngTDSSalRecNo As Long
        Dim strRcptTable As String

        Dim blnRev As Boolean
        Dim rs As SqlClient.SqlDataReader
        Dim rsMySQL As MySql.Data.MySqlClient.MySqlDataReader

        Dim strTDSRcptTable As String
        Dim fy As String

        dblTotRent = 0
        strRcptTable = ""
        ' The financial year is the year before the first four characters of the AY box. With an
        ' AY box starting "2025", fy is "2024-2025" and the table is the one the 24Q Q4 annual salary
        ' computation (F12) saves, TDS_AnnualSalaryTDSTransaction_2024-2025 (on MySQL with "_" for "-").
        fy = Val(txtAY.Text.Substring(0, 4)) - 1 & "-" & txtAY.Text.Substring(0, 4)
        ' The name is switched to underscores for MySQL, but fy itself keeps its dash and is used
        ' that way in the FY filters further down. An AY box shorter than four characters makes
        ' the Substring calls above throw, which ends in the L1 handler.
        strTDSRcptTable = "TDS_AnnualSalaryTDSTransaction_" & IIf(blnIsMySql, fy.Replace("-", "_"), fy)

        ' Without the year's salary table there is nothing to copy, so the method stops before any
        ' delete and the PAN's existing Part B rows stay as they were.
        If Not CheckTableExist(strTDSRcptTable) Then
            MsgBox("No data found for Form 24Q - Quarter-4 for AY present in Form 16")
            Exit Sub
        End If
        ' Its columns are read below under the salary return's names (totals as the computation adds them).
        strTDSRcptTable = "(Select *, ID As SrNo, SalaryAndAllow As SalaryA, Perquisites As SalaryB, ProfitInLieu As SalaryC, CurrEmplrTaxableAmt As CurrEmplrTaxableIncome, " &
            "PrevEmplrTaxableAmt As PrevEmplrTaxableIncome, TotalSalaryIncome As TotalSalary, StandDeduction16ia As Ded16ia, EntertainmentTax As Ded16ii, ProfTax As Ded16iii, " &
            "COALESCE(EntertainmentTax,0)+COALESCE(ProfTax,0)+COALESCE(StandDeduction16ia,0) As TotalDed16, " &
            "COALESCE(TotalSalaryIncome,0)-(COALESCE(EntertainmentTax,0)+COALESCE(ProfTax,0)+COALESCE(StandDeduction16ia,0)) As IncomeChargeableSalary, GrossTotalIncome As GrossIncome, " &
            "DedChapVIA As DedOtherVIA, COALESCE(Ded80CCE,0)+COALESCE(Ded80CCG,0)+COALESCE(DedChapVIA,0) As TotalDedVIA, TaxAfterRebate As IncomeTaxAfterRebate, " &
            "TaxAfterRelief As NetTaxPayable, TDSPrevEmployer As PrevEmplrTDS From " & IIf(blnIsMySql, strTDSRcptTable, "[" & strTDSRcptTable & "]") & ") T"

        ' Clearing by assessee, year, form type and PAN, not by certificate number, means a
        ' re-import replaces any Part B row this PAN already had for the year.
        strAdd = "Delete From TDS_TRACES_Form_16_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & EscapeSqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='16'  And EmployeePAN = '" & EscapeSqlText(strPAN) & "'"
        RunSql(strAdd)

        strSelectPartB = "Select * From TDS_TRACES_Form_16_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & EscapeSqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='16'  And EmployeePAN = '" & EscapeSqlText(strPAN) & "'"
        ' Because it is read right after the delete, this table is normally empty; it still gives
        ' the column layout for NewRow and the select string UpdateDataSet later needs to save the
        ' new row.
        dtCntr = GetTable(strSelectPartB)

        ''FOR CHECKING REVISED RETURN IS EXECUTED OR NOT
        strAdd = "Select * From " & strTDSRcptTable & "  where AssesseeNo = " & lblAssesseeNo.Text & " And " & IIf(blnIsMySql, "Ifnull", "Isnull") & "(UpdationMode,'') Not IN ('Delete','')   And ReturnType = 'Revised' And PAN ='" & EscapeSqlText(strPAN) & "'"

        ' A Revised return counts only when a row for this PAN has an UpdationMode set to
        ' something other than Delete. A null or empty mode does not count here, although the
        ' final select below accepts it.
        If Not blnIsMySql Then
            rs = GetReader(strAdd)
            If rs.HasRows Then
                blnRev = True
            Else
                blnRev = False
            End If
            rs.Close()
        Else
            rsMySQL = GetReaderMysql(strAdd)
            If rsMySQL.HasRows Then
                blnRev = True
            Else
                blnRev = False
            End If
            rsMySQL.Close()
        End If

        ' Falls back to Original only when Original rows exist. Example: a PAN with only Revised
        ' rows whose mode is empty fails the first probe and finds no Original rows, so blnRev
        ' becomes True and the select below reads those Revised rows.
        If Not blnRev Then
            strAdd = "Select * From " & strTDSRcptTable & " where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = 'Original' And PAN ='" & EscapeSqlText(strPAN) & "'"
            If Not blnIsMySql Then
                rs = GetReader(strAdd)
                If rs.HasRows Then
                Else
                    blnRev = True
                End If
                rs.Close()
            Else
                rsMySQL = GetReaderMysql(strAdd)
                If rsMySQL.HasRows Then
                Else
                    blnRev = True
                End If
                rsMySQL.Close()
            End If
        End If

        dtTDSReceipt = New DataTable

        lngTDSSalRecNo = 0
        ' Rows marked Delete are skipped, while null or empty modes are kept. Every row of the
        ' chosen return type for this PAN becomes one pass of the loop.
        strSelect = "Select * From " & strTDSRcptTable & "  where AssesseeNo = " & lblAssesseeNo.Text & " And " & IIf(blnIsMySql, "Ifnull", "isnull") & "(UpdationMode,'') Not IN ('Delete')   And ReturnType = '" & IIf(blnRev, "Revised", "Original") & "' And PAN ='" & EscapeSqlText(strPAN) & "'"
        dtTDSReceipt = GetTable(strSelect)
        ' lngTDSSalRecNo is the row index and doubles as a first-pass flag: only at index 0 are
        ' the detail tables cleared, so later passes append to what the first pass saved.
        While lngTDSSalRecNo < dtTDSReceipt.Rows.Count
            rwTDSReceipt = dtTDSReceipt.Rows(lngTDSSalRecNo)
            dblOtherCT = 0
            dblEmpCT = 0
            dblBalanceCT = 0
            dblIntHP = 0
            ' Only the first pass creates a new row; later passes take the same row back from
            ' dtCntr and overwrite its fields in memory.
            If dtCntr.Rows.Count = 0 Then
                rwCntr = dtCntr.NewRow
            Else
                rwCntr = dtCntr.Rows(0)
            End If

            ' SrNo is the salary row's ID, so lngCntr is ID minus one and is the record key for
            ' the breakdown tables. Example: ID 5 gives 4, and a null ID gives -1, which matches
            ' no breakdown row.
            lngCntr = Val(IIf(IsDBNull(rwTDSReceipt("SrNo")) = True, 0, rwTDSReceipt("SrNo"))) - 1
            rwCntr("AY") = Strings.Left(txtAY.Text, 4)
            rwCntr("AssesseeNo") = Val(lblAssesseeNo.Text)
            rwCntr("FormType") = "16"
            rwCntr("CertificateNo") = strCertNo
            ' The PAN is cut to its first ten characters to fit the Part B column.
            rwCntr("EmployeePAN") = Strings.Left(IIf(IsDBNull(rwTDSReceipt("PAN")) = True, "", rwTDSReceipt("PAN")), 10)
            DeducteePAN = Trim(Strings.Left(IIf(IsDBNull(rwTDSReceipt("PAN")) = True, "", rwTDSReceipt("PAN")), 10))
            ' Math.Round with no mode rounds halves to the even number, so 100.5 gives 100 and
            ' 101.5 gives 102.
            rwCntr("SalaryA") = Math.Round(Val(IIf(IsDBNull(rwTDSReceipt("SalaryA")) = True, 0, rwTDSReceipt("SalaryA"))))
            rwCntr("SalaryB") = Math.Round(Val(IIf(IsDBNull(rwTDSReceipt("SalaryB")) = True, 0, rwTDSReceipt("SalaryB"))))
            rwCntr("SalaryC") = Math.Round(Val(IIf(IsDBNull(rwTDSReceipt("SalaryC")) = True, 0, rwTDSReceipt("SalaryC"))))
            ' The total adds the unrounded amounts, so it can differ from the sum of the three
            ' rounded fields. Example: 100.4, 0.4 and 0 are stored as 100, 0 and 0, but the total
            ' is 100.8.
            rwCntr("TotalGrossSalary") = Val(IIf(IsDBNull(rwTDSReceipt("SalaryA")) = True, 0, rwTDSReceipt("SalaryA"))) + Val(IIf(IsDBNull(rwTDSReceipt("SalaryB")) = True, 0, rwTDSReceipt("SalaryB"))) + Val(IIf(IsDBNull(rwTDSReceipt("SalaryC")) = True, 0, rwTDSReceipt("SalaryC")))
            ' Val on a null-replaced value turns a missing amount into 0, so every numeric field
            ' below is zero rather than empty when the salary row leaves it null.
            rwCntr("Deduction10") = Val(IIf(IsDBNull(rwTDSReceipt("Allow10")) = True, 0, rwTDSReceipt("Allow10")))
            rwCntr("SalaryAfterDeduction10") = Val(IIf(IsDBNull(rwTDSReceipt("CurrEmplrTaxableIncome")) = True, 0, rwTDSReceipt("CurrEmplrTaxableIncome")))
            rwCntr("PreviousEmployerTaxableSal") = Val(IIf(IsDBNull(rwTDSReceipt("PrevEmplrTaxableIncome")) = True, 0, rwTDSReceipt("PrevEmplrTaxableIncome")))
            rwCntr("TotalSal") = Val(IIf(IsDBNull(rwTDSReceipt("TotalSalary")) = True, 0, rwTDSReceipt("TotalSalary")))
            rwCntr("EntertainmentAllowance") = Val(IIf(IsDBNull(rwTDSReceipt("Ded16ii")) = True, 0, rwTDSReceipt("Ded16ii")))
            rwCntr("ProfTax") = Val(IIf(IsDBNull(rwTDSReceipt("Ded16iii")) = True, 0, rwTDSReceipt("Ded16iii")))
            ' Ded16ia is copied only when the result set carries that column; otherwise the Part B
            ' field is left as the row already had it.
            If dtTDSReceipt.Columns.Contains("Ded16ia") Then
                rwCntr("Ded16ia") = Val(IIf(IsDBNull(rwTDSReceipt("Ded16ia")) = True, 0, rwTDSReceipt("Ded16ia")))
            End If
            ' This total and the chargeable income come from the derived table. Example: total
            ' salary 600000, standard deduction 50000, professional tax 2500 and no entertainment
            ' allowance give 52500 and 547500.
            rwCntr("Total16Deduction") = Val(IIf(IsDBNull(rwTDSReceipt("TotalDed16")) = True, 0, rwTDSReceipt("TotalDed16")))
            rwCntr("IncomeChargeableToSalary") = Val(IIf(IsDBNull(rwTDSReceipt("IncomeChargeableSalary")) = True, 0, rwTDSReceipt("IncomeChargeableSalary")))
            rwCntr("TotalOtherIncome") = Val(IIf(IsDBNull(rwTDSReceipt("OtherIncome")) = True, 0, rwTDSReceipt("OtherIncome")))
            rwCntr("GrossTotalIncome") = Val(IIf(IsDBNull(rwTDSReceipt("GrossIncome")) = True, 0, rwTDSReceipt("GrossIncome")))
            rwCntr("Deductible80CCE") = Val(IIf(IsDBNull(rwTDSReceipt("Ded80CCE")) = True, 0, rwTDSReceipt("Ded80CCE")))
            rwCntr("OtherChapVIA") = Val(IIf(IsDBNull(rwTDSReceipt("DedOtherVIA")) = True, 0, rwTDSReceipt("DedOtherVIA")))
            ' The aggregate is 80CCE plus 80CCG plus the other Chapter VI-A amount as summed in
            ' the derived table, each null counted as 0.
            rwCntr("AggregateChapVIADeduction") = Val(IIf(IsDBNull(rwTDSReceipt("TotalDedVIA")) = True, 0, rwTDSReceipt("TotalDedVIA")))
            rwCntr("TotalIncome") = Val(IIf(IsDBNull(rwTDSReceipt("TotalTaxableIncome")) = True, 0, rwTDSReceipt("TotalTaxableIncome")))
            ' Tax on total income is rebuilt by adding the rebate back to the tax after rebate.
            ' Example: 3000 after rebate and a 2000 rebate give 5000.
            rwCntr("TaxOnTotalIncome") = Val(IIf(IsDBNull(rwTDSReceipt("IncomeTaxAfterRebate")) = True, 0, rwTDSReceipt("IncomeTaxAfterRebate"))) + Val(IIf(IsDBNull(rwTDSReceipt("Rebate87A")) = True, 0, rwTDSReceipt("Rebate87A")))
            rwCntr("Rebate87A") = Val(IIf(IsDBNull(rwTDSReceipt("Rebate87A")) = True, 0, rwTDSReceipt("Rebate87A")))
            rwCntr("TaxAfterRebate") = Val(IIf(IsDBNull(rwTDSReceipt("IncomeTaxAfterRebate")) = True, 0, rwTDSReceipt("IncomeTaxAfterRebate")))
            rwCntr("Surcharge") = Val(IIf(IsDBNull(rwTDSReceipt("Surcharge")) = True, 0, rwTDSReceipt("Surcharge")))
            rwCntr("EduCess") = Val(IIf(IsDBNull(rwTDSReceipt("EduCess")) = True, 0, rwTDSReceipt("EduCess")))
            ' Tax payable is tax after rebate plus surcharge plus cess. Relief under section 89 is
            ' not taken off here; the balance below uses the stored tax after relief instead.
            rwCntr("TaxPayable") = Val(IIf(IsDBNull(rwTDSReceipt("IncomeTaxAfterRebate")) = True, 0, rwTDSReceipt("IncomeTaxAfterRebate"))) + Val(IIf(IsDBNull(rwTDSReceipt("Surcharge")) = True, 0, rwTDSReceipt("Surcharge"))) + Val(IIf(IsDBNull(rwTDSReceipt("EduCess")) = True, 0, rwTDSReceipt("EduCess")))
            rwCntr("Relief89") = Val(IIf(IsDBNull(rwTDSReceipt("Relief89")) = True, 0, rwTDSReceipt("Relief89")))
            rwCntr("BalanceTaxPayable") = Val(IIf(IsDBNull(rwTDSReceipt("NetTaxPayable")) = True, 0, rwTDSReceipt("NetTaxPayable")))
            ' Current employer TDS comes from the form's total box, not from the salary row, so
            ' every pass writes the same figure. Val reads only the leading number, so text such
            ' as 12,500 yields 12.
            rwCntr("TDSCurrEmployer") = Val(txtTotalOfTotalTaxDeducted.Text)
            rwCntr("TDSPrevEmployer") = Val(IIf(IsDBNull(rwTDSReceipt("PrevEmplrTDS")) = True, 0, rwTDSReceipt("PrevEmplrTDS")))
            rwCntr("TotalTDS") = Val(txtTotalOfTotalTaxDeducted.Text) + Val(IIf(IsDBNull(rwTDSReceipt("PrevEmplrTDS")) = True, 0, rwTDSReceipt("PrevEmplrTDS")))
            ' Balance is net tax payable minus all TDS. Example: 50000 payable, 45000 from the box
            ' and 3000 from the previous employer give 2000; a negative result means more was
            ' deducted than owed.
            rwCntr("BalanceRefund") = Val(IIf(IsDBNull(rwTDSReceipt("NetTaxPayable")) = True, 0, rwTDSReceipt("NetTaxPayable"))) - (Val(txtTotalOfTotalTaxDeducted.Text) + Val(IIf(IsDBNull(rwTDSReceipt("PrevEmplrTDS")) = True, 0, rwTDSReceipt("PrevEmplrTDS"))))
            rwCntr("FormPlace") = txtPlace.Text
            rwCntr("FormDate") = mskDate.Text
            ' The 80CCG amount is held here and added to the Chapter VI-A details at the end of
            ' the pass when it is above zero.
            dblIntHP = Val(IIf(IsDBNull(rwTDSReceipt("Ded80CCG")) = True, 0, rwTDSReceipt("Ded80CCG")))


            Dim DtAllow As New DataTable

            ' The delete runs on the first salary row only, so the rows added for later rows stay.
            strAdd = "Delete From TDS_TRACES_Form16_Deduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & EscapeSqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='16'  And DeducteePAN ='" & EscapeSqlText(strPAN) & "' And CertificateNo='" & EscapeSqlText(strCertNo) & "'"
            If lngTDSSalRecNo = 0 Then RunSql(strAdd)

            ' Read after the first-pass delete, this table holds only rows saved by earlier
            ' passes, and its select string is reused when saving.
            strSelect = "Select * From TDS_TRACES_Form16_Deduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & EscapeSqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='16'  And DeducteePAN ='" & EscapeSqlText(strPAN) & "' And CertificateNo='" & EscapeSqlText(strCertNo) & "'"
            DtAllow = GetTable(strSelect)

            Dim rwAllow As DataRow


            ' With no breakdown table, a single row carrying the salary row's section 10 total
            ' stands in for the itemised allowances.
            If CheckTableExist("TDS_TDSOtherSalDetails") Then

                ' SalRecNo ties the breakdown rows to this salary record. The FY filter uses the
                ' dashed year, as in 2024-2025, on both databases.
                strAdd = "SELECT * FROM TDS_TDSOtherSalDetails WHERE  AssesseeNo=" & lblAssesseeNo.Text & " AND SalRecNo=" & lngCntr & " AND [Section]='Under Section 10' AND FY='" & fy & "' And ReturnType = '" & IIf(blnRev, "Revised", "Original") & "'"

                If Not blnIsMySql Then
                    rs = GetReader(strAdd)

                    ' When the breakdown has no section 10 rows for this record, the fallback
                    ' below writes one row from the Allow10 total instead.
                    If rs.HasRows Then

                        Do While rs.Read

                            ' Each breakdown row becomes one allowance row; a null description
                            ' becomes an empty string and a null amount becomes 0.
                            rwAllow = DtAllow.NewRow()

                            rwAllow("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rwAllow("AY") = Strings.Left(txtAY.Text, 4)
                            rwAllow("FormType") = "16"
                            rwAllow("CertificateNo") = strCertNo
                            rwAllow("DeducteePAN") = strPAN
                            rwAllow("Description") = IIf(IsDBNull(rs("DeductionFor")) = True, "", rs("DeductionFor"))
                            rwAllow("Amount") = Val(IIf(IsDBNull(rs("Amount")) = True, 0, rs("Amount")))
                            DtAllow.Rows.Add(rwAllow)

                        Loop

                    Else

                        ' This fallback row carries the same Allow10 amount as the Part B
                        ' Deduction10 field, so the two agree.
                        rwAllow = DtAllow.NewRow()

                        rwAllow("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rwAllow("AY") = Strings.Left(txtAY.Text, 4)
                        rwAllow("FormType") = "16"
                        rwAllow("CertificateNo") = strCertNo
                        rwAllow("DeducteePAN") = strPAN
                        rwAllow("Description") = "Allowance Exempt u/s 10"
                        rwAllow("Amount") = Val(IIf(IsDBNull(rwTDSReceipt("Allow10")) = True, 0, rwTDSReceipt("Allow10")))
                        DtAllow.Rows.Add(rwAllow)
                    End If
                    ' The reader is closed on both branches before the next query opens a new one.
                    rs.Close()

                Else
                    ' Mirrors the SQL Server branch through the MySQL reader, with the same
                    ' fallback row when nothing is found.
                    rsMySQL = GetReaderMysql(strAdd)

                    If rsMySQL.HasRows Then

                        Do While rsMySQL.Read

                            rwAllow = DtAllow.NewRow()

                            rwAllow("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rwAllow("AY") = Strings.Left(txtAY.Text, 4)
                            rwAllow("FormType") = "16"
                            rwAllow("CertificateNo") = strCertNo
                            rwAllow("DeducteePAN") = strPAN
                            rwAllow("Description") = IIf(IsDBNull(rsMySQL("DeductionFor")) = True, "", rsMySQL("DeductionFor"))
                            rwAllow("Amount") = Val(IIf(IsDBNull(rsMySQL("Amount")) = True, 0, rsMySQL("Amount")))
                            DtAllow.Rows.Add(rwAllow)

                        Loop

                    Else

                        rwAllow = DtAllow.NewRow()

                        rwAllow("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rwAllow("AY") = Strings.Left(txtAY.Text, 4)
                        rwAllow("FormType") = "16"
                        rwAllow("CertificateNo") = strCertNo
                        rwAllow("DeducteePAN") = strPAN
                        rwAllow("Description") = "Allowance Exempt u/s 10"
                        rwAllow("Amount") = Val(IIf(IsDBNull(rwTDSReceipt("Allow10")) = True, 0, rwTDSReceipt("Allow10")))
                        DtAllow.Rows.Add(rwAllow)
                    End If
                    rsMySQL.Close()
                End If
            Else
                ' The no-table case writes the same single fallback row as the empty-breakdown
                ' case.
                rwAllow = DtAllow.NewRow()

                rwAllow("AssesseeNo") = Val(lblAssesseeNo.Text)
                rwAllow("AY") = Strings.Left(txtAY.Text, 4)
                rwAllow("FormType") = "16"
                rwAllow("CertificateNo") = strCertNo
                rwAllow("DeducteePAN") = strPAN
                rwAllow("Description") = "Allowance Exempt u/s 10"
                rwAllow("Amount") = Val(IIf(IsDBNull(rwTDSReceipt("Allow10")) = True, 0, rwTDSReceipt("Allow10")))
                DtAllow.Rows.Add(rwAllow)
            End If

            ' Only the rows added in this pass are new; rows read back from earlier passes are
            ' already saved.
            UpdateDataSet(strSelect, DtAllow)


            '' *******************************For Other Income Details****************

            Dim dtVIADed As DataTable
            strAdd = "Delete From TDS_TRACES_Form16_Other_Income_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & EscapeSqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='16'  And DeducteePAN ='" & EscapeSqlText(strPAN) & "'"
            ' As with the allowances, a second salary row for the same PAN appends its other
            ' income rows to those the first pass saved, instead of replacing them.
            If lngTDSSalRecNo = 0 Then RunSql(strAdd)

            ' This select has no certificate number filter, so rows saved under another
            ' certificate for the same PAN and year are read back with these.
            strSelect = "Select * From TDS_TRACES_Form16_Other_Income_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & EscapeSqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='16'  And DeducteePAN ='" & EscapeSqlText(strPAN) & "'"
            dtVIADed = GetTable(strSelect)

            Dim rwVIADed As DataRow


            If CheckTableExist("TDS_TDSOtherSalDetails") Then

                ' Other income uses the Section value Others from the same breakdown table and the
                ' same record, year and return type keys as the section 10 lookup.
                strAdd = "SELECT * FROM TDS_TDSOtherSalDetails WHERE  AssesseeNo=" & lblAssesseeNo.Text & " AND SalRecNo=" & lngCntr & " AND [Section]='Others' AND FY='" & fy & "' And ReturnType = '" & IIf(blnRev, "Revised", "Original") & "'"

                If Not blnIsMySql Then
                    rs = GetReader(strAdd)

                    If rs.HasRows Then

                        Do While rs.Read

                            rwVIADed = dtVIADed.NewRow()
                            rwVIADed("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rwVIADed("AY") = Strings.Left(txtAY.Text, 4)
                            rwVIADed("FormType") = "16"
                            rwVIADed("CertificateNo") = strCertNo
                            rwVIADed("DeducteePAN") = strPAN
                            rwVIADed("Description") = IIf(IsDBNull(rs("DeductionFor")) = True, "", rs("DeductionFor"))

                            rwVIADed("Amount") = Val(IIf(IsDBNull(rs("Amount")) = True, 0, rs("Amount")))
                            dtVIADed.Rows.Add(rwVIADed)

                        Loop

                    Else

                        ' With the breakdown table present but empty for this record, the single
                        ' row is labelled Any Other Income and carries the OtherIncome total.
                        rwVIADed = dtVIADed.NewRow()

                        rwVIADed("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rwVIADed("AY") = Strings.Left(txtAY.Text, 4)
                        rwVIADed("FormType") = "16"
                        rwVIADed("CertificateNo") = strCertNo
                        rwVIADed("DeducteePAN") = strPAN
                        rwVIADed("Description") = "Any Other Income"
                        rwVIADed("Amount") = Val(IIf(IsDBNull(rwTDSReceipt("OtherIncome")) = True, 0, rwTDSReceipt("OtherIncome")))
                        dtVIADed.Rows.Add(rwVIADed)

                    End If
                    ' Closing here frees the reader before the MySQL-free path moves on to the
                    ' next table.
                    rs.Close()

                Else
                    ' Same lookup and fallback through the MySQL reader.
                    rsMySQL = GetReaderMysql(strAdd)

                    If rsMySQL.HasRows Then

                        Do While rsMySQL.Read

                            rwVIADed = dtVIADed.NewRow()

                            rwVIADed("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rwVIADed("AY") = Strings.Left(txtAY.Text, 4)
                            rwVIADed("FormType") = "16"
                            rwVIADed("CertificateNo") = strCertNo
                            rwVIADed("DeducteePAN") = strPAN
                            rwVIADed("Description") = IIf(IsDBNull(rsMySQL("DeductionFor")) = True, "", rsMySQL("DeductionFor"))

                            rwVIADed("Amount") = Val(IIf(IsDBNull(rsMySQL("Amount")) = True, 0, rsMySQL("Amount")))
                            dtVIADed.Rows.Add(rwVIADed)

                        Loop

                    Else

                        rwVIADed = dtVIADed.NewRow()

                        rwVIADed("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rwVIADed("AY") = Strings.Left(txtAY.Text, 4)
                        rwVIADed("FormType") = "16"
                        rwVIADed("CertificateNo") = strCertNo
                        rwVIADed("DeducteePAN") = strPAN
                        rwVIADed("Description") = "Any Other Income"
                        rwVIADed("Amount") = Val(IIf(IsDBNull(rwTDSReceipt("OtherIncome")) = True, 0, rwTDSReceipt("OtherIncome")))
                        dtVIADed.Rows.Add(rwVIADed)

                    End If
                    rsMySQL.Close()
                End If
            Else
                ' When the breakdown table does not exist at all, the fallback row is labelled
                ' Other Income rather than Any Other Income.
                rwVIADed = dtVIADed.NewRow()
                rwVIADed("AssesseeNo") = Val(lblAssesseeNo.Text)
                rwVIADed("AY") = Strings.Left(txtAY.Text, 4)
                rwVIADed("FormType") = "16"
                rwVIADed("DeducteePAN") = strPAN
                rwVIADed("CertificateNo") = strCertNo
                rwVIADed("Description") = "Other Income"
                rwVIADed("Amount") = Val(IIf(IsDBNull(rwTDSReceipt("OtherIncome")) = True, 0, rwTDSReceipt("OtherIncome")))
                dtVIADed.Rows.Add(rwVIADed)
            End If

            ' Saves the other income rows added in this pass through the select string read above.
            UpdateDataSet(strSelect, dtVIADed)

            ''&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&& Deduction Under Chapter VI-A Details &&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&

            Dim dtVIA As DataTable
            Dim rowVIA As DataRow
            Dim dblTotIncom80C As Double
            Dim strDeductionDetailsTable As String

            ' The deduction table name is built from both halves of fy. Example: fy 2024-2025
            ' gives TDS_DeductionDetails_2024_2025.
            strDeductionDetailsTable = "TDS_DeductionDetails_" & fy.Substring(0, 4) & "_" & Strings.Right(fy, 4)

            ' Reset on every pass, so Gross80CCE reflects only the investment rows added for the
            ' current salary row.
            dblTotIncom80C = 0

            strAdd = "Delete From TDS_TRACES_Form16_Investment_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & EscapeSqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='16'  And DeducteePAN ='" & EscapeSqlText(strPAN) & "' And CertificateNo='" & EscapeSqlText(strCertNo) & "'"
            ' Cleared with the certificate number in the filter, and only on the first pass.
            If lngTDSSalRecNo = 0 Then RunSql(strAdd)

            strSelect = "Select * From TDS_TRACES_Form16_Investment_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & EscapeSqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='16'  And DeducteePAN ='" & EscapeSqlText(strPAN) & "' And CertificateNo='" & EscapeSqlText(strCertNo) & "'"
            dtVIA = GetTable(strSelect)


            ' With no deduction table, one row under section 80C carries the Ded80CCE total, and
            ' that total alone becomes Gross80CCE.
            If Not CheckTableExist(strDeductionDetailsTable) Then

                rowVIA = dtVIA.NewRow()

                rowVIA("AssesseeNo") = Val(lblAssesseeNo.Text)
                rowVIA("AY") = Strings.Left(txtAY.Text, 4)
                rowVIA("FormType") = "16"
                rowVIA("DeducteePAN") = strPAN
                rowVIA("CertificateNo") = strCertNo
                rowVIA("Description") = "80CCE"
                rowVIA("SectionID") = "80C"
                rowVIA("GrossAmount") = Val(IIf(IsDBNull(rwTDSReceipt("Ded80CCE")) = True, 0, rwTDSReceipt("Ded80CCE")))
                dblTotIncom80C = dblTotIncom80C + Val(IIf(IsDBNull(rwTDSReceipt("Ded80CCE")) = True, 0, rwTDSReceipt("Ded80CCE")))
                dtVIA.Rows.Add(rowVIA)

            Else

                ' Only rows filed under 80CCE for this salary record and return type are itemised;
                ' SalDetailSrNo matches the same ID minus one used above.
                strAdd = "select * from " & strDeductionDetailsTable & "  where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRev, "Revised", "Original") & "'" & " And  SalDetailSrNo = " & lngCntr & "" & " And UnderSection = '80CCE'"


                If Not blnIsMySql Then

                    rs = GetReader(strAdd)

                    ' No 80CCE rows for this record means one fallback row from the salary row's
                    ' Ded80CCE total.
                    If Not rs.HasRows Then

                        rowVIA = dtVIA.NewRow()

                        rowVIA("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowVIA("AY") = Strings.Left(txtAY.Text, 4)
                        rowVIA("FormType") = "16"
                        rowVIA("DeducteePAN") = strPAN
                        rowVIA("CertificateNo") = strCertNo
                        rowVIA("Description") = "80CCE"
                        rowVIA("SectionID") = "80C"
                        rowVIA("GrossAmount") = Val(IIf(IsDBNull(rwTDSReceipt("Ded80CCE")) = True, 0, rwTDSReceipt("Ded80CCE")))
                        dblTotIncom80C = dblTotIncom80C + Val(IIf(IsDBNull(rwTDSReceipt("Ded80CCE")) = True, 0, rwTDSReceipt("Ded80CCE")))

                        dtVIA.Rows.Add(rowVIA)

                    Else

                        ' Each itemised row stores its deductible amount in GrossAmount, and the
                        ' running sum becomes Gross80CCE.
                        Do While rs.Read
                            rowVIA = dtVIA.NewRow()

                            rowVIA("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowVIA("AY") = Strings.Left(txtAY.Text, 4)
                            rowVIA("FormType") = "16"
                            rowVIA("DeducteePAN") = strPAN
                            rowVIA("CertificateNo") = strCertNo
                            rowVIA("Description") = IIf(IsDBNull(rs("DeductionFor")) = True, "", rs("DeductionFor"))
                            rowVIA("SectionID") = IIf(IsDBNull(rs("SectionID")) = True, "", rs("SectionID"))
                            rowVIA("GrossAmount") = Val(IIf(IsDBNull(rs("DeductibleAmount")) = True, 0, rs("DeductibleAmount")))
                            dblTotIncom80C = dblTotIncom80C + Val(IIf(IsDBNull(rs("DeductibleAmount")) = True, 0, rs("DeductibleAmount")))

                            dtVIA.Rows.Add(rowVIA)

                        Loop
                    End If
                    rs.Close()

                Else
                    ' Same 80CCE lookup and fallback through the MySQL reader.
                    rsMySQL = GetReaderMysql(strAdd)

                    If Not rsMySQL.HasRows Then

                        rowVIA = dtVIA.NewRow()

                        rowVIA("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowVIA("AY") = Strings.Left(txtAY.Text, 4)
                        rowVIA("FormType") = "16"
                        rowVIA("DeducteePAN") = strPAN
                        rowVIA("CertificateNo") = strCertNo
                        rowVIA("Description") = "80CCE"
                        rowVIA("SectionID") = "80C"
                        rowVIA("GrossAmount") = Val(IIf(IsDBNull(rwTDSReceipt("Ded80CCE")) = True, 0, rwTDSReceipt("Ded80CCE")))
                        dblTotIncom80C = dblTotIncom80C + Val(IIf(IsDBNull(rwTDSReceipt("Ded80CCE")) = True, 0, rwTDSReceipt("Ded80CCE")))

                        dtVIA.Rows.Add(rowVIA)

                    Else

                        Do While rsMySQL.Read
                            rowVIA = dtVIA.NewRow()

                            rowVIA("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowVIA("AY") = Strings.Left(txtAY.Text, 4)
                            rowVIA("FormType") = "16"
                            rowVIA("DeducteePAN") = strPAN
                            rowVIA("CertificateNo") = strCertNo
                            rowVIA("Description") = IIf(IsDBNull(rsMySQL("DeductionFor")) = True, "", rsMySQL("DeductionFor"))
                            rowVIA("SectionID") = IIf(IsDBNull(rsMySQL("SectionID")) = True, "", rsMySQL("SectionID"))
                            rowVIA("GrossAmount") = Val(IIf(IsDBNull(rsMySQL("DeductibleAmount")) = True, 0, rsMySQL("DeductibleAmount")))
                            dblTotIncom80C = dblTotIncom80C + Val(IIf(IsDBNull(rsMySQL("DeductibleAmount")) = True, 0, rsMySQL("DeductibleAmount")))

                            dtVIA.Rows.Add(rowVIA)

                        Loop
                    End If
                    rsMySQL.Close()

                End If

            End If

            ' Saves the investment rows first, because the Part B row below needs their sum.
            UpdateDataSet(strSelect, dtVIA)
            ' Example: itemised deductible amounts 100000.456 and 50000 give 150000.46.
            rwCntr("Gross80CCE") = Math.Round(dblTotIncom80C, 2)
            ' The Part B row is added and saved by the first receipt row, after its investment
            ' details are known; a later receipt row finds it already in the table.
            If rwCntr.RowState = DataRowState.Detached Then
                dtCntr.Rows.Add(rwCntr)
                UpdateDataSet(strSelectPartB, dtCntr)
            End If

            '' *******************************For Aggregate VI-A Details****************

            Dim dtAggVIADed As DataTable

            strAdd = "Delete From TDS_TRACES_Form16_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & EscapeSqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='16'  And DeducteePAN ='" & EscapeSqlText(strPAN) & "' And CertificateNo='" & EscapeSqlText(strCertNo) & "'"
            ' Chapter VI-A details are cleared only on the first pass, like the other detail
            ' tables.
            If lngTDSSalRecNo = 0 Then RunSql(strAdd)

            strSelect = "Select * From TDS_TRACES_Form16_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & EscapeSqlText(Strings.Left(txtAY.Text, 4)) & "' And  FormType='16'  And DeducteePAN ='" & EscapeSqlText(strPAN) & "' And CertificateNo='" & EscapeSqlText(strCertNo) & "'"
            dtAggVIADed = GetTable(strSelect)

            Dim rwAggVIADed As DataRow

            ' Without the deduction table, one Others row uses DedOtherVIA for all three amounts,
            ' and only this branch rounds the gross amount to whole units.
            If Not CheckTableExist(strDeductionDetailsTable) Then

                rwAggVIADed = dtAggVIADed.NewRow()

                rwAggVIADed("AssesseeNo") = Val(lblAssesseeNo.Text)
                rwAggVIADed("AY") = Strings.Left(txtAY.Text, 4)
                rwAggVIADed("FormType") = "16"
                rwAggVIADed("DeducteePAN") = strPAN
                rwAggVIADed("CertificateNo") = strCertNo
                rwAggVIADed("Description") = "Others"
                rwAggVIADed("SectionID") = "Others"

                rwAggVIADed("GrossAmount") = Math.Round(Val(IIf(IsDBNull(rwTDSReceipt("DedOtherVIA")) = True, 0, rwTDSReceipt("DedOtherVIA"))), 0)
                rwAggVIADed("QualifyingAmt") = Val(IIf(IsDBNull(rwTDSReceipt("DedOtherVIA")) = True, 0, rwTDSReceipt("DedOtherVIA")))
                rwAggVIADed("DeductibleAmt") = Val(IIf(IsDBNull(rwTDSReceipt("DedOtherVIA")) = True, 0, rwTDSReceipt("DedOtherVIA")))

                dtAggVIADed.Rows.Add(rwAggVIADed)

            Else

                ' Upper makes the Others match case-insensitive, unlike the exact 80CCE match used
                ' for investments.
                strAdd = "select * from " & strDeductionDetailsTable & "  where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRev, "Revised", "Original") & "'" & " And  SalDetailSrNo = " & lngCntr & "" & " And Upper(UnderSection) = 'OTHERS'"

                If Not blnIsMySql Then

                    rs = GetReader(strAdd)

                    ' No Others rows for this record gives one fallback row from DedOtherVIA, here
                    ' with the gross amount left unrounded.
                    If Not rs.HasRows Then

                        rwAggVIADed = dtAggVIADed.NewRow()

                        rwAggVIADed("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rwAggVIADed("AY") = Strings.Left(txtAY.Text, 4)
                        rwAggVIADed("FormType") = "16"
                        rwAggVIADed("DeducteePAN") = strPAN
                        rwAggVIADed("CertificateNo") = strCertNo
                        rwAggVIADed("Description") = "Others"
                        rwAggVIADed("SectionID") = "Others"

                        rwAggVIADed("GrossAmount") = Val(IIf(IsDBNull(rwTDSReceipt("DedOtherVIA")) = True, 0, rwTDSReceipt("DedOtherVIA")))
                        rwAggVIADed("QualifyingAmt") = Val(IIf(IsDBNull(rwTDSReceipt("DedOtherVIA")) = True, 0, rwTDSReceipt("DedOtherVIA")))
                        rwAggVIADed("DeductibleAmt") = Val(IIf(IsDBNull(rwTDSReceipt("DedOtherVIA")) = True, 0, rwTDSReceipt("DedOtherVIA")))

                        dtAggVIADed.Rows.Add(rwAggVIADed)

                    Else

                        ' Itemised rows copy gross, qualifying and deductible amounts separately,
                        ' each null read as 0.
                        Do While rs.Read

                            rwAggVIADed = dtAggVIADed.NewRow()

                            rwAggVIADed("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rwAggVIADed("AY") = Strings.Left(txtAY.Text, 4)
                            rwAggVIADed("FormType") = "16"
                            rwAggVIADed("DeducteePAN") = strPAN
                            rwAggVIADed("CertificateNo") = strCertNo
                            rwAggVIADed("Description") = IIf(IsDBNull(rs("DeductionFor")) = True, "", rs("DeductionFor"))
                            rwAggVIADed("SectionID") = IIf(IsDBNull(rs("SectionID")) = True, "", rs("SectionID"))

                            rwAggVIADed("GrossAmount") = Val(IIf(IsDBNull(rs("GrossAmount")) = True, 0, rs("GrossAmount")))
                            rwAggVIADed("QualifyingAmt") = Val(IIf(IsDBNull(rs("QualifyingAmount")) = True, 0, rs("QualifyingAmount")))
                            rwAggVIADed("DeductibleAmt") = Val(IIf(IsDBNull(rs("DeductibleAmount")) = True, 0, rs("DeductibleAmount")))

                            dtAggVIADed.Rows.Add(rwAggVIADed)

                        Loop
                    End If
                    rs.Close()
                Else
                    ' Same Others lookup and fallback through the MySQL reader.
                    rsMySQL = GetReaderMysql(strAdd)

                    If Not rsMySQL.HasRows Then

                        rwAggVIADed = dtAggVIADed.NewRow()

                        rwAggVIADed("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rwAggVIADed("AY") = Strings.Left(txtAY.Text, 4)
                        rwAggVIADed("FormType") = "16"
                        rwAggVIADed("DeducteePAN") = strPAN
                        rwAggVIADed("CertificateNo") = strCertNo
                        rwAggVIADed("Description") = "Others"
                        rwAggVIADed("SectionID") = "Others"

                        rwAggVIADed("GrossAmount") = Val(IIf(IsDBNull(rwTDSReceipt("DedOtherVIA")) = True, 0, rwTDSReceipt("DedOtherVIA")))
                        rwAggVIADed("QualifyingAmt") = Val(IIf(IsDBNull(rwTDSReceipt("DedOtherVIA")) = True, 0, rwTDSReceipt("DedOtherVIA")))
                        rwAggVIADed("DeductibleAmt") = Val(IIf(IsDBNull(rwTDSReceipt("DedOtherVIA")) = True, 0, rwTDSReceipt("DedOtherVIA")))

                        dtAggVIADed.Rows.Add(rwAggVIADed)

                    Else

                        Do While rsMySQL.Read

                            rwAggVIADed = dtAggVIADed.NewRow()

                            rwAggVIADed("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rwAggVIADed("AY") = Strings.Left(txtAY.Text, 4)
                            rwAggVIADed("FormType") = "16"
                            rwAggVIADed("DeducteePAN") = strPAN
                            rwAggVIADed("CertificateNo") = strCertNo
                            rwAggVIADed("Description") = IIf(IsDBNull(rsMySQL("DeductionFor")) = True, "", rsMySQL("DeductionFor"))
                            rwAggVIADed("SectionID") = IIf(IsDBNull(rsMySQL("SectionID")) = True, "", rsMySQL("SectionID"))

                            rwAggVIADed("GrossAmount") = Val(IIf(IsDBNull(rsMySQL("GrossAmount")) = True, 0, rsMySQL("GrossAmount")))
                            rwAggVIADed("QualifyingAmt") = Val(IIf(IsDBNull(rsMySQL("QualifyingAmount")) = True, 0, rsMySQL("QualifyingAmount")))
                            rwAggVIADed("DeductibleAmt") = Val(IIf(IsDBNull(rsMySQL("DeductibleAmount")) = True, 0, rsMySQL("DeductibleAmount")))

                            dtAggVIADed.Rows.Add(rwAggVIADed)

                        Loop
                    End If
                    rsMySQL.Close()
                End If

            End If

            ' The 80CCG row is added whichever source supplied the Others rows, and only when the
            ' amount is positive; zero or a negative figure adds nothing.
            If dblIntHP > 0 Then

                rwAggVIADed = dtAggVIADed.NewRow()

                rwAggVIADed("AssesseeNo") = Val(lblAssesseeNo.Text)
                rwAggVIADed("AY") = Strings.Left(txtAY.Text, 4)
                rwAggVIADed("FormType") = "16"
                rwAggVIADed("DeducteePAN") = strPAN
                rwAggVIADed("CertificateNo") = strCertNo
                rwAggVIADed("Description") = "Deduction in respect of investment made under any equity saving scheme"
                rwAggVIADed("SectionID") = "80CCG"
                ' All three amounts are the 80CCG figure rounded to whole units. Example: 2500.5
                ' rounds to 2500 by the half-to-even rule.
                rwAggVIADed("GrossAmount") = Math.Round(dblIntHP, 0)
                rwAggVIADed("QualifyingAmt") = Math.Round(dblIntHP, 0)
                rwAggVIADed("DeductibleAmt") = Math.Round(dblIntHP, 0)

                dtAggVIADed.Rows.Add(rwAggVIADed)

            End If
            ' Saves this pass's Chapter VI-A rows, including any 80CCG row.
            UpdateDataSet(strSelect, dtAggVIADed)

            ' Advancing the index ends the loop after the last salary row and makes every later
            ' pass append rather than clear.
            lngTDSSalRecNo = lngTDSSalRecNo + 1

        End While

' Normal exit, also reached from the error handler, so a failure ends the method instead of
' continuing.
L0:
        Exit Sub
L1:
        ' Err.Description carries the runtime message; the user sees it, and nothing is rethrown
        ' to the caller.
        MsgBox("Error at frmForm16Traces : Import16PARTBNew " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume L0 clears the error state and leaves through the normal exit.
        Resume L0
    End Sub

    ''' <summary>
    ''' Prepares a text value for a single-quoted SQL literal on the database in use.
    ''' </summary>
    Private Function EscapeSqlText(value As String) As String
        ' A Nothing value becomes an empty string, so the caller's filter compares against ''.
        If value Is Nothing Then Return ""
        If blnIsMySql Then
            ' On MySQL the connector's helper escapes quotes and other special characters.
            Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
        End If
        ' On SQL Server each single quote is doubled. Example: a'b becomes a''b.
        Return value.Replace("'", "''")
    End Function

End Class
