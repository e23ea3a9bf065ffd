' Builds the Form 16 Part B records for one employee certificate from the annual salary TDS
' computation of the financial year before the assessment year entered on the form. It first
' clears the existing Part B row for the assessee, AY, certificate and '16-Corporate' form type.
' It then reads the computation rows, using revised rows if any exist and original rows otherwise,
' matched by PAN or, for placeholder PANs, by employee name. For each computation row it fills the
' Part B summary row and rebuilds four detail tables (section 10 allowances, other income, 80C
' investments, Chapter VI-A deductions), handing each to UpdateDataSet with the select text it was
' loaded from. The Part B table is handed over once, after the loop, and QuoteSqlValue escapes
' every string spliced into the SQL text for whichever database blnIsMySql selects.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Web
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports Microsoft.Win32

Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called with the employee's PAN, name, certificate number and the TDS deducted by the current
    ''' employer. That TDS amount is used as given, not read from the computation. All other figures
    ''' come from the computation table for the financial year derived from txtAY, keyed on the
    ''' assessee number shown in lblAssesseeNo.
    ''' </summary>
    Private Sub Import16PARTBNewComputation(strPAN As String, strEmployeeName As String, strCertNo As String, dblTDSDeducted As Double)

        ' Any runtime error jumps to L1, shows the error text and leaves through L0. Deletes and
        ' UpdateDataSet calls that ran before the error are not undone here.
        On Error GoTo L1

        ' Each read is done with either a SqlDataReader or a MySqlDataReader of the same role,
        ' chosen at run time by blnIsMySql, so these declarations come in SQL Server and MySQL
        ' pairs.
        Dim rsTemp As SqlDataReader
        Dim rs16Temp As SqlDataReader
        Dim rsMysql As MySqlDataReader
        Dim rs16Mysql As MySqlDataReader

        Dim strFY As String
        Dim strTableName As String = ""
        Dim strQuery As String
        Dim rs16SQL As String
        Dim strQuery_Investment As String
        Dim dtTemp As DataTable
        Dim datRow As DataRow
        Dim blnRevised As Boolean

        Dim i As Int64
        Dim dblCurrEmplrTaxableAmt, dblPrevEmplrTaxableAmt As Double
        Dim dblDed10 As Double
        Dim dblIncome As Double

        Dim tblTDS16 As DataTable
        Dim newRow16 As DataRow

        Dim tblOtherSourceIncome_16 As DataTable
        Dim newRowOtherSources_16 As DataRow
        Dim tblOtherSourceIncome_16B As DataTable

        Dim tbl16B_Investments As DataTable
        Dim row16B_Investments As DataRow
        Dim strTableName_InvestmentF16 As String
        Dim dbl80ccg As Double
        Dim dbl80ccg_BSaver As Double

        Dim rs_ChapVIA, rs_OtherChapVIA1 As SqlDataReader
        Dim rs1_ChapVIA, rs1_OtherChapVIA1 As MySqlDataReader
        Dim tbl16B_ChapVIA_Deduc As DataTable
        Dim row16B_other_Deduc As DataRow

        ' The escaped copies are used only inside SQL text. Row columns below get the raw strPAN,
        ' strEmployeeName and strCertNo, because DataRow values are not parsed as SQL.
        Dim strPANSql As String = QuoteSqlValue(strPAN)
        Dim strEmployeeNameSql As String = QuoteSqlValue(strEmployeeName)
        Dim strCertNoSql As String = QuoteSqlValue(strCertNo)

        ' The financial year is built from the first four characters of the AY text. If they read
        ' as N, strFY becomes "(N-1)-N". Val yields 0 for non-numeric text, giving "-1-0" and a
        ' table name that CheckTableExist is unlikely to find.
        strFY = CStr(Val(txtAY.Text.Substring(0, 4)) - 1) & "-" & CStr(Val(txtAY.Text.Substring(0, 4)))
        ' The AY key used in every filter and stored in every AY column is just these four
        ' characters, so the delete filters and the stored rows match.
        Dim strAYSql As String = QuoteSqlValue(Strings.Left(txtAY.Text, 4))

        ' There is one annual salary computation table per financial year, and its name embeds
        ' strFY.
        strTableName = "TDS_AnnualSalaryTDSTransaction_" & strFY

        ' Without the year's computation table nothing can be imported, so the method stops before
        ' deleting anything.
        If CheckTableExist(strTableName) = False Then
            MsgBox("No data found for Annual Salary Transaction - Quarter-4 in Computation Module for AY present in Form 16")
            Exit Sub
        End If

        ' The existing Part B row is removed first, so the select that follows returns an empty
        ' table carrying the Part B schema. The row for this certificate is then always created
        ' fresh on the first pass of the loop.
        strQuery = "Delete From TDS_TRACES_Form_16_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "' And CertificateNo='" & strCertNoSql & "'  And  FormType='16-Corporate' "
        CheckDatabaseConnection()
        RunSql(strQuery)

        rs16SQL = "Select * From TDS_TRACES_Form_16_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "' And CertificateNo='" & strCertNoSql & "'  And  FormType='16-Corporate' "
        tblTDS16 = New DataTable
        tblTDS16 = GetTable(rs16SQL)

        ' These placeholder PAN values, or a blank PAN, cannot identify the employee, so the
        ' computation rows are matched on the trimmed employee name instead.
        If Trim(strPAN) = "PANAPPLIED" Or Trim(strPAN) = "PANINVALID" Or Trim(strPAN) = "PANNOTAVBL" Or Trim(strPAN) = "" Then
            If blnIsMySql = False Then
                ' This query only tests whether any Revised row exists. Unlike the later fetch,
                ' rows whose UpdationMode is null or empty are excluded here as well as 'Delete'
                ' rows. Isnull is the SQL Server form and Ifnull the MySQL form of the same test.
                strQuery = "Select * From " & strTableName & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Isnull(UpdationMode,'') Not IN ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(EmployeeName))='" & strEmployeeNameSql & "'"
            Else
                strQuery = "Select * From " & strTableName & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Ifnull(UpdationMode,'') Not IN ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(EmployeeName))='" & strEmployeeNameSql & "'"
            End If
        Else
            If blnIsMySql = False Then
                strQuery = "Select * From " & strTableName & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Isnull(UpdationMode,'') Not IN ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(PAN))='" & strPANSql & "'"
            Else
                strQuery = "Select * From " & strTableName & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Ifnull(UpdationMode,'') Not IN ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(PAN))='" & strPANSql & "'"
            End If


        End If


        ' blnRevised picks the return type for every later query. If at least one Revised row
        ' qualifies, Revised rows are used throughout; otherwise Original rows are used.
        If blnIsMySql = False Then
            rsTemp = GetReader(strQuery)
            If (rsTemp.HasRows) Then
                blnRevised = True
            Else
                blnRevised = False
            End If
            rsTemp.Close()
        Else
            rsMysql = GetReaderMysql(strQuery)
            If (rsMysql.HasRows) Then
                blnRevised = True
            Else
                blnRevised = False
            End If
            rsMysql.Close()
        End If


        ' i indexes dtTemp rows and is advanced only at the bottom of the loop.
        dtTemp = New DataTable
        i = 0
        ' Reads the computation rows of the chosen return type. This time only rows marked
        ' 'Delete' are excluded, so rows with null or empty UpdationMode are included.
        If Trim(strPAN) = "PANAPPLIED" Or Trim(strPAN) = "PANINVALID" Or Trim(strPAN) = "PANNOTAVBL" Or Trim(strPAN) = "" Then
            If blnIsMySql = False Then
                strQuery = "Select * From " & strTableName & " where AssesseeNo = " & lblAssesseeNo.Text & " And isnull(UpdationMode,'') Not IN ('Delete')   And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And LTRIM(RTRIM(EmployeeName)) ='" & strEmployeeNameSql & "'"
            Else
                strQuery = "Select * From " & strTableName & " where AssesseeNo = " & lblAssesseeNo.Text & " And Ifnull(UpdationMode,'') Not IN ('Delete')   And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And LTRIM(RTRIM(EmployeeName)) ='" & strEmployeeNameSql & "'"
            End If
        Else
            If blnIsMySql = False Then
                strQuery = "Select * From " & strTableName & " where AssesseeNo = " & lblAssesseeNo.Text & " And Isnull(UpdationMode,'') Not IN ('Delete')   And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And LTRIM(RTRIM(PAN)) ='" & strPANSql & "'"
            Else
                strQuery = "Select * From " & strTableName & " where AssesseeNo = " & lblAssesseeNo.Text & " And Ifnull(UpdationMode,'') Not IN ('Delete')   And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And LTRIM(RTRIM(PAN)) ='" & strPANSql & "'"

            End If

        End If

        dtTemp = GetTable(strQuery)
        ' Each matching computation row rewrites the Part B row and every detail table. With
        ' several matches, the values saved are those of the last row processed.
        Do While i < dtTemp.Rows.Count
            datRow = dtTemp.Rows(i)

            dblIncome = 0
            dblCurrEmplrTaxableAmt = 0
            dblPrevEmplrTaxableAmt = 0
            dblDed10 = 0

            ' On the first pass the Part B table is empty after the delete, so a detached new row
            ' is made. On later passes row 0 is the row added earlier and is overwritten in place.
            If tblTDS16.Rows.Count = 0 Then
                newRow16 = tblTDS16.NewRow
            Else
                newRow16 = tblTDS16.Rows(0)
            End If

            newRow16("AY") = Strings.Left(txtAY.Text, 4)
            ' AssesseeNo is stored as a number via Val of the label text, while the SQL filters
            ' splice the label text in directly.
            newRow16("AssesseeNo") = Val(lblAssesseeNo.Text)
            newRow16("FormType") = "16-Corporate"
            newRow16("CertificateNo") = strCertNo
            ' Only the first ten characters of the computation PAN are stored; a null PAN becomes
            ' an empty string.
            newRow16("EmployeePAN") = Strings.Left(IIf(IsDBNull(datRow("PAN")), "", datRow("PAN")), 10)
            newRow16("SalaryA") = Val(IIf(IsDBNull(datRow("SalaryAndAllow")), 0, datRow("SalaryAndAllow")))
            newRow16("SalaryB") = Val(IIf(IsDBNull(datRow("Perquisites")), 0, datRow("Perquisites")))
            newRow16("SalaryC") = Val(IIf(IsDBNull(datRow("ProfitInLieu")), 0, datRow("ProfitInLieu")))
            ' Gross salary is the sum of the three salary parts, recomputed from the row and not
            ' read from a total column. For example, 500000 salary, 20000 perquisites and 0 profit
            ' in lieu give 520000.
            newRow16("TotalGrossSalary") = Val(IIf(IsDBNull(datRow("SalaryAndAllow")), 0, datRow("SalaryAndAllow"))) + Val(IIf(IsDBNull(datRow("Perquisites")), 0, datRow("Perquisites"))) + Val(IIf(IsDBNull(datRow("ProfitInLieu")), 0, datRow("ProfitInLieu")))
            newRow16("Deduction10") = Val(IIf(IsDBNull(datRow("Allow10")), 0, datRow("Allow10")))
            ' The salary after section 10 exemptions is taken directly from CurrEmplrTaxableAmt
            ' rather than computed as gross minus Allow10.
            newRow16("SalaryAfterDeduction10") = Val(IIf(IsDBNull(datRow("CurrEmplrTaxableAmt")), 0, datRow("CurrEmplrTaxableAmt")))
            newRow16("PreviousEmployerTaxableSal") = Val(IIf(IsDBNull(datRow("PrevEmplrTaxableAmt")), 0, datRow("PrevEmplrTaxableAmt")))
            newRow16("TotalSal") = Val(IIf(IsDBNull(datRow("TotalSalaryIncome")), 0, datRow("TotalSalaryIncome")))
            newRow16("EntertainmentAllowance") = Val(IIf(IsDBNull(datRow("EntertainmentTax")), 0, datRow("EntertainmentTax")))


            newRow16("ProfTax") = Val(IIf(IsDBNull(datRow("ProfTax")), 0, datRow("ProfTax")))

            ' The standard deduction column exists only in some years' computation tables, so its
            ' presence in the fetched schema decides whether it enters the deductions.
            If dtTemp.Columns.Contains("StandDeduction16ia") Then
                newRow16("Ded16ia") = Val(IIf(IsDBNull(datRow("StandDeduction16ia")), 0, datRow("StandDeduction16ia")))
                newRow16("Total16Deduction") = Val(IIf(IsDBNull(datRow("EntertainmentTax")), 0, datRow("EntertainmentTax"))) + Val(IIf(IsDBNull(datRow("ProfTax")), 0, datRow("ProfTax"))) + Val(IIf(IsDBNull(datRow("StandDeduction16ia")), 0, datRow("StandDeduction16ia")))
                ' Chargeable salary is total salary income minus the three deductions. For
                ' example, 600000 minus (0 entertainment + 2500 professional tax + 50000 standard
                ' deduction) gives 547500.
                newRow16("IncomeChargeableToSalary") = (Val(IIf(IsDBNull(datRow("TotalSalaryIncome")), 0, datRow("TotalSalaryIncome"))) - (Val(IIf(IsDBNull(datRow("EntertainmentTax")), 0, datRow("EntertainmentTax"))) + Val(IIf(IsDBNull(datRow("ProfTax")), 0, datRow("ProfTax"))) + Val(IIf(IsDBNull(datRow("StandDeduction16ia")), 0, datRow("StandDeduction16ia")))))

            Else
                ' When the column is absent, Ded16ia is written as 0, and the totals below use
                ' only entertainment and professional tax.
                newRow16("Ded16ia") = 0
                newRow16("Total16Deduction") = Val(IIf(IsDBNull(datRow("EntertainmentTax")), 0, datRow("EntertainmentTax"))) + Val(IIf(IsDBNull(datRow("ProfTax")), 0, datRow("ProfTax")))
                newRow16("IncomeChargeableToSalary") = (Val(IIf(IsDBNull(datRow("TotalSalaryIncome")), 0, datRow("TotalSalaryIncome"))) - (Val(IIf(IsDBNull(datRow("EntertainmentTax")), 0, datRow("EntertainmentTax"))) + Val(IIf(IsDBNull(datRow("ProfTax")), 0, datRow("ProfTax")))))

            End If


            newRow16("TotalOtherIncome") = Val(IIf(IsDBNull(datRow("OtherIncome")), 0, datRow("OtherIncome")))
            newRow16("GrossTotalIncome") = Val(IIf(IsDBNull(datRow("GrossTotalIncome")), 0, datRow("GrossTotalIncome")))
            newRow16("Deductible80CCE") = Val(IIf(IsDBNull(datRow("Ded80CCE")), 0, datRow("Ded80CCE")))
            newRow16("OtherChapVIA") = Val(IIf(IsDBNull(datRow("DedChapVIA")), 0, datRow("DedChapVIA")))
            ' The aggregate adds 80CCE, 80CCG and other Chapter VI-A amounts, while OtherChapVIA
            ' holds only DedChapVIA. So the aggregate can exceed the two columns stored beside it.
            newRow16("AggregateChapVIADeduction") = Val(IIf(IsDBNull(datRow("Ded80CCE")), 0, datRow("Ded80CCE"))) + Val(IIf(IsDBNull(datRow("Ded80CCG")), 0, datRow("Ded80CCG"))) + Val(IIf(IsDBNull(datRow("DedChapVIA")), 0, datRow("DedChapVIA")))
            newRow16("TotalIncome") = Val(IIf(IsDBNull(datRow("TotalTaxableIncome")), 0, datRow("TotalTaxableIncome")))

            newRow16("TaxOnTotalIncome") = Val(IIf(IsDBNull(datRow("TaxOnIncome")), 0, datRow("TaxOnIncome")))
            newRow16("Rebate87A") = Val(IIf(IsDBNull(datRow("Rebate87A")), 0, datRow("Rebate87A")))
            newRow16("TaxAfterRebate") = Val(IIf(IsDBNull(datRow("TaxAfterRebate")), 0, datRow("TaxAfterRebate")))
            newRow16("Surcharge") = Val(IIf(IsDBNull(datRow("Surcharge")), 0, datRow("Surcharge")))
            newRow16("EduCess") = Val(IIf(IsDBNull(datRow("EduCess")), 0, datRow("EduCess")))
            newRow16("TaxPayable") = Val(IIf(IsDBNull(datRow("TotalTaxPayable")), 0, datRow("TotalTaxPayable")))

            newRow16("Relief89") = Val(IIf(IsDBNull(datRow("Relief89")), 0, datRow("Relief89")))

            newRow16("BalanceTaxPayable") = Val(IIf(IsDBNull(datRow("TaxAfterRelief")), 0, datRow("TaxAfterRelief")))

            ' TDS of the current employer comes from the caller's dblTDSDeducted argument, not
            ' from the computation row.
            newRow16("TDSCurrEmployer") = dblTDSDeducted

            newRow16("TDSPrevEmployer") = Val(IIf(IsDBNull(datRow("TDSPrevEmployer")), 0, datRow("TDSPrevEmployer")))

            ' Total TDS is the parameter plus the previous employer's TDS from the row.
            newRow16("TotalTDS") = dblTDSDeducted + Val(IIf(IsDBNull(datRow("TDSPrevEmployer")), 0, datRow("TDSPrevEmployer")))

            ' The balance is tax after relief minus total TDS, so it goes negative when TDS
            ' exceeds the tax. For example, 50000 - (45000 + 10000) gives -5000.
            newRow16("BalanceRefund") = Val(IIf(IsDBNull(datRow("TaxAfterRelief")), 0, datRow("TaxAfterRelief"))) - (dblTDSDeducted + Val(IIf(IsDBNull(datRow("TDSPrevEmployer")), 0, datRow("TDSPrevEmployer"))))

            newRow16("FormPlace") = txtPlace.Text
            ' The masked date text is stored as typed, without conversion.
            newRow16("FormDate") = mskDate.Text

            ' The 80CCG amount is held here so that a separate 80CCG line can be appended to the
            ' Chapter VI-A details further down.
            dbl80ccg_BSaver = Val(IIf(IsDBNull(datRow("Ded80CCG")), 0, datRow("Ded80CCG")))

            tblOtherSourceIncome_16 = New DataTable
            ' Section 10 details for this certificate are deleted and reloaded on every pass, so
            ' the empty table returned gives the schema for the new rows.
            strQuery = "Delete From TDS_TRACES_Form16_Deduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "'  And FormType ='16-Corporate' And CertificateNo='" & strCertNoSql & "'"
            RunSql(strQuery)
            strQuery = "Select * From TDS_TRACES_Form16_Deduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "'  And FormType ='16-Corporate' And CertificateNo='" & strCertNoSql & "'"
            ' The select text is kept because strQuery is reused for the detail query before the
            ' table is handed to UpdateDataSet.
            Dim strDeduction10SQL As String = strQuery
            tblOtherSourceIncome_16 = GetTable(strQuery)

            ' With a placeholder PAN there is no per-allowance detail lookup. A single row carries
            ' the whole Allow10 amount under a fixed description.
            If Trim(strPAN) = "PANAPPLIED" Or Trim(strPAN) = "PANINVALID" Or Trim(strPAN) = "PANNOTAVBL" Or Trim(strPAN) = "" Then
                newRowOtherSources_16 = tblOtherSourceIncome_16.NewRow
                newRowOtherSources_16("AssesseeNo") = Val(lblAssesseeNo.Text)
                newRowOtherSources_16("AY") = Strings.Left(txtAY.Text, 4)
                newRowOtherSources_16("FormType") = "16-Corporate"
                newRowOtherSources_16("CertificateNo") = strCertNo
                newRowOtherSources_16("DeducteePAN") = strPAN
                newRowOtherSources_16("Description") = "Allowance Exempt u/s 10"

                newRowOtherSources_16("Amount") = Val(IIf(IsDBNull(datRow("Allow10")), 0, datRow("Allow10")))

                tblOtherSourceIncome_16.Rows.Add(newRowOtherSources_16)
            Else
                ' Allowance details are looked up by PAN, section '10', the financial year string
                ' and the chosen return type. They are not looked up by AY.
                strQuery = "SELECT * FROM TDS_TDSOtherSalDetailsComputation WHERE  AssesseeNo=" & lblAssesseeNo.Text & " And PAN ='" & strPANSql & "' AND Section='10' AND FY='" & strFY & "' And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'"
                If blnIsMySql = False Then
                    rs16Temp = GetReader(strQuery)
                    ' Each detail row becomes one section 10 line. When none exist, the single
                    ' Allow10 fallback row is written instead, so the table always gets at least
                    ' one row.
                    If (rs16Temp.HasRows) Then
                        Do While rs16Temp.Read
                            newRowOtherSources_16 = tblOtherSourceIncome_16.NewRow
                            newRowOtherSources_16("AssesseeNo") = Val(lblAssesseeNo.Text)
                            newRowOtherSources_16("AY") = Strings.Left(txtAY.Text, 4)
                            newRowOtherSources_16("FormType") = "16-Corporate"
                            newRowOtherSources_16("CertificateNo") = strCertNo
                            newRowOtherSources_16("DeducteePAN") = strPAN
                            newRowOtherSources_16("Description") = IIf(IsDBNull(rs16Temp("Description")), "", rs16Temp("Description"))
                            newRowOtherSources_16("Amount") = Val(IIf(IsDBNull(rs16Temp("Amount")), 0, rs16Temp("Amount")))
                            tblOtherSourceIncome_16.Rows.Add(newRowOtherSources_16)
                        Loop
                    Else
                        newRowOtherSources_16 = tblOtherSourceIncome_16.NewRow
                        newRowOtherSources_16("AssesseeNo") = Val(lblAssesseeNo.Text)
                        newRowOtherSources_16("AY") = Strings.Left(txtAY.Text, 4)
                        newRowOtherSources_16("FormType") = "16-Corporate"
                        newRowOtherSources_16("CertificateNo") = strCertNo
                        newRowOtherSources_16("DeducteePAN") = strPAN
                        newRowOtherSources_16("Description") = "Allowance Exempt u/s 10"
                        newRowOtherSources_16("Amount") = Val(IIf(IsDBNull(datRow("Allow10")), 0, datRow("Allow10")))

                        tblOtherSourceIncome_16.Rows.Add(newRowOtherSources_16)
                    End If
                    ' The reader is closed before the next query on this path is issued.
                    rs16Temp.Close()
                Else
                    ' The MySQL branch mirrors the SQL Server branch above, row for row.
                    rs16Mysql = GetReaderMysql(strQuery)
                    If (rs16Mysql.HasRows) Then
                        Do While rs16Mysql.Read
                            newRowOtherSources_16 = tblOtherSourceIncome_16.NewRow
                            newRowOtherSources_16("AssesseeNo") = Val(lblAssesseeNo.Text)
                            newRowOtherSources_16("AY") = Strings.Left(txtAY.Text, 4)
                            newRowOtherSources_16("FormType") = "16-Corporate"
                            newRowOtherSources_16("CertificateNo") = strCertNo
                            newRowOtherSources_16("DeducteePAN") = strPAN
                            newRowOtherSources_16("Description") = IIf(IsDBNull(rs16Mysql("Description")), "", rs16Mysql("Description"))
                            newRowOtherSources_16("Amount") = Val(IIf(IsDBNull(rs16Mysql("Amount")), 0, rs16Mysql("Amount")))
                            tblOtherSourceIncome_16.Rows.Add(newRowOtherSources_16)
                        Loop
                    Else
                        newRowOtherSources_16 = tblOtherSourceIncome_16.NewRow
                        newRowOtherSources_16("AssesseeNo") = Val(lblAssesseeNo.Text)
                        newRowOtherSources_16("AY") = Strings.Left(txtAY.Text, 4)
                        newRowOtherSources_16("FormType") = "16-Corporate"
                        newRowOtherSources_16("CertificateNo") = strCertNo
                        newRowOtherSources_16("DeducteePAN") = strPAN
                        newRowOtherSources_16("Description") = "Allowance Exempt u/s 10"
                        newRowOtherSources_16("Amount") = Val(IIf(IsDBNull(datRow("Allow10")), 0, datRow("Allow10")))

                        tblOtherSourceIncome_16.Rows.Add(newRowOtherSources_16)
                    End If
                    rs16Mysql.Close()
                End If
            End If
            ' The detail rows are passed with the select text that defined the table, because
            ' strQuery now holds the detail query.
            UpdateDataSet(strDeduction10SQL, tblOtherSourceIncome_16)


            'END Of Deduction as per 10

            strQuery = "Delete From TDS_TRACES_Form16_Other_Income_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "'  And FormType ='16-Corporate' And CertificateNo='" & strCertNoSql & "'"
            RunSql(strQuery)
            ' Same delete-then-reload pattern as the section 10 details, this time for other
            ' income lines.
            strQuery = "Select * From TDS_TRACES_Form16_Other_Income_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "'  And FormType ='16-Corporate' And CertificateNo='" & strCertNoSql & "'"
            Dim strOtherIncomeSQL As String = strQuery
            tblOtherSourceIncome_16B = New DataTable
            tblOtherSourceIncome_16B = GetTable(strQuery)

            Dim rs16B As DataRow

            ' If the detail computation table is missing altogether, the whole OtherIncome amount
            ' becomes a single "Other Income" line.
            If CheckTableExist("TDS_TDSOtherSalDetailsComputation") = False Then
                rs16B = tblOtherSourceIncome_16B.NewRow
                rs16B("AssesseeNo") = Val(lblAssesseeNo.Text)
                rs16B("AY") = Strings.Left(txtAY.Text, 4)
                rs16B("FormType") = "16-Corporate"
                rs16B("DeducteePAN") = strPAN
                rs16B("CertificateNo") = strCertNo
                rs16B("Description") = "Other Income"
                rs16B("Amount") = Val(IIf(IsDBNull(datRow("OtherIncome")), 0, datRow("OtherIncome")))
                tblOtherSourceIncome_16B.Rows.Add(rs16B)
            Else
                If Trim(strPAN) = "PANAPPLIED" Or Trim(strPAN) = "PANINVALID" Or Trim(strPAN) = "PANNOTAVBL" Or Trim(strPAN) = "" Then
                    rs16B = tblOtherSourceIncome_16B.NewRow
                    rs16B("AssesseeNo") = Val(lblAssesseeNo.Text)
                    rs16B("AY") = Strings.Left(txtAY.Text, 4)
                    rs16B("FormType") = "16-Corporate"
                    rs16B("DeducteePAN") = strPAN
                    rs16B("CertificateNo") = strCertNo
                    rs16B("Description") = "Other Income"
                    rs16B("Amount") = Val(IIf(IsDBNull(datRow("OtherIncome")), 0, datRow("OtherIncome")))
                    tblOtherSourceIncome_16B.Rows.Add(rs16B)
                Else

                    ' Other income lines use the same detail table as section 10, filtered by
                    ' Section='Other'.
                    strQuery = "SELECT * FROM TDS_TDSOtherSalDetailsComputation WHERE  AssesseeNo=" & lblAssesseeNo.Text & " And PAN ='" & strPANSql & "' AND Section='Other' AND FY='" & strFY & "' And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'"
                    If blnIsMySql = False Then
                        rs16Temp = GetReader(strQuery)
                        ' When no 'Other' detail rows exist, the single "Other Income" fallback
                        ' row is written, so the table is never left empty.
                        If (rs16Temp.HasRows) Then
                            Do While rs16Temp.Read
                                rs16B = tblOtherSourceIncome_16B.NewRow
                                rs16B("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rs16B("AY") = Strings.Left(txtAY.Text, 4)
                                rs16B("FormType") = "16-Corporate"
                                rs16B("DeducteePAN") = strPAN
                                rs16B("CertificateNo") = strCertNo
                                rs16B("Description") = IIf(IsDBNull(rs16Temp("Description")), "", rs16Temp("Description"))
                                rs16B("Amount") = Val(IIf(IsDBNull(rs16Temp("Amount")), 0, rs16Temp("Amount")))
                                tblOtherSourceIncome_16B.Rows.Add(rs16B)
                            Loop
                        Else
                            rs16B = tblOtherSourceIncome_16B.NewRow
                            rs16B("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rs16B("AY") = Strings.Left(txtAY.Text, 4)
                            rs16B("FormType") = "16-Corporate"
                            rs16B("DeducteePAN") = strPAN
                            rs16B("CertificateNo") = strCertNo
                            rs16B("Description") = "Other Income"
                            rs16B("Amount") = Val(IIf(IsDBNull(datRow("OtherIncome")), 0, datRow("OtherIncome")))
                            tblOtherSourceIncome_16B.Rows.Add(rs16B)
                        End If

                        rs16Temp.Close()
                    Else
                        rs16Mysql = GetReaderMysql(strQuery)
                        If (rs16Mysql.HasRows) Then
                            Do While rs16Mysql.Read
                                rs16B = tblOtherSourceIncome_16B.NewRow
                                rs16B("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rs16B("AY") = Strings.Left(txtAY.Text, 4)
                                rs16B("FormType") = "16-Corporate"
                                rs16B("DeducteePAN") = strPAN
                                rs16B("CertificateNo") = strCertNo
                                rs16B("Description") = IIf(IsDBNull(rs16Mysql("Description")), "", rs16Mysql("Description"))
                                rs16B("Amount") = Val(IIf(IsDBNull(rs16Mysql("Amount")), 0, rs16Mysql("Amount")))
                                tblOtherSourceIncome_16B.Rows.Add(rs16B)
                            Loop
                        Else
                            rs16B = tblOtherSourceIncome_16B.NewRow
                            rs16B("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rs16B("AY") = Strings.Left(txtAY.Text, 4)
                            rs16B("FormType") = "16-Corporate"
                            rs16B("DeducteePAN") = strPAN
                            rs16B("CertificateNo") = strCertNo
                            rs16B("Description") = "Other Income"
                            rs16B("Amount") = Val(IIf(IsDBNull(datRow("OtherIncome")), 0, datRow("OtherIncome")))
                            tblOtherSourceIncome_16B.Rows.Add(rs16B)
                        End If
                        rs16Mysql.Close()
                    End If
                End If
            End If

            ' Other income rows are handed over with their own saved select text.
            UpdateDataSet(strOtherIncomeSQL, tblOtherSourceIncome_16B)

            strTableName_InvestmentF16 = "TDS_AnnualInvestment80CCE"

            ' dbl80ccg restarts at zero for each computation row. It sums the GrossAmount of every
            ' investment line written below, whichever branch writes them, and feeds Gross80CCE on
            ' the Part B row.
            dbl80ccg = 0
            strQuery = "Delete From TDS_TRACES_Form16_Investment_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "'  And FormType ='16-Corporate' And CertificateNo='" & strCertNoSql & "'"
            RunSql(strQuery)
            strQuery_Investment = "Select * From TDS_TRACES_Form16_Investment_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "'  And FormType ='16-Corporate' And CertificateNo='" & strCertNoSql & "'"
            tbl16B_Investments = New DataTable
            tbl16B_Investments = GetTable(strQuery_Investment)

            ' Without the annual investment table, one "80CCE" line under section 80C carries the
            ' whole Ded80CCE amount from the computation row.
            If CheckTableExist(strTableName_InvestmentF16) = False Then
                row16B_Investments = tbl16B_Investments.NewRow
                row16B_Investments("AssesseeNo") = Val(lblAssesseeNo.Text)
                row16B_Investments("AY") = Strings.Left(txtAY.Text, 4)
                row16B_Investments("FormType") = "16-Corporate"
                row16B_Investments("DeducteePAN") = strPAN
                row16B_Investments("CertificateNo") = strCertNo
                row16B_Investments("Description") = "80CCE"
                row16B_Investments("SectionID") = "80C"
                row16B_Investments("GrossAmount") = Val(IIf(IsDBNull(datRow("Ded80CCE")), 0, datRow("Ded80CCE")))
                dbl80ccg += Val(IIf(IsDBNull(datRow("Ded80CCE")), 0, datRow("Ded80CCE")))
                tbl16B_Investments.Rows.Add(row16B_Investments)
            Else
                If Trim(strPAN) = "PANAPPLIED" Or Trim(strPAN) = "PANINVALID" Or Trim(strPAN) = "PANNOTAVBL" Or Trim(strPAN) = "" Then
                    row16B_Investments = tbl16B_Investments.NewRow
                    row16B_Investments("AssesseeNo") = Val(lblAssesseeNo.Text)
                    row16B_Investments("AY") = Strings.Left(txtAY.Text, 4)
                    row16B_Investments("FormType") = "16-Corporate"
                    row16B_Investments("DeducteePAN") = strPAN
                    row16B_Investments("CertificateNo") = strCertNo
                    row16B_Investments("Description") = "80CCE"
                    row16B_Investments("SectionID") = "80C"
                    row16B_Investments("GrossAmount") = Val(IIf(IsDBNull(datRow("Ded80CCE")), 0, datRow("Ded80CCE")))
                    dbl80ccg += Val(IIf(IsDBNull(datRow("Ded80CCE")), 0, datRow("Ded80CCE")))
                    tbl16B_Investments.Rows.Add(row16B_Investments)

                Else
                    ' Investment lines are read by assessee, return type, PAN and financial year.
                    ' The DeductibleAmount column supplies GrossAmount.
                    strQuery = "select * from " & strTableName_InvestmentF16 & "  where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & " And  PAN = '" & strPANSql & "' And FY='" & strFY & "'"
                    If blnIsMySql = False Then
                        rs_ChapVIA = GetReader(strQuery)
                        ' When no investment lines exist for this PAN, the same single 80CCE
                        ' fallback line is used, so dbl80ccg then equals Ded80CCE.
                        If Not rs_ChapVIA.HasRows Then
                            row16B_Investments = tbl16B_Investments.NewRow
                            row16B_Investments("AssesseeNo") = Val(lblAssesseeNo.Text)
                            row16B_Investments("AY") = Strings.Left(txtAY.Text, 4)
                            row16B_Investments("FormType") = "16-Corporate"
                            row16B_Investments("DeducteePAN") = strPAN
                            row16B_Investments("CertificateNo") = strCertNo
                            row16B_Investments("Description") = "80CCE"
                            row16B_Investments("SectionID") = "80C"
                            row16B_Investments("GrossAmount") = Val(IIf(IsDBNull(datRow("Ded80CCE")), 0, datRow("Ded80CCE")))
                            dbl80ccg += Val(IIf(IsDBNull(datRow("Ded80CCE")), 0, datRow("Ded80CCE")))
                            tbl16B_Investments.Rows.Add(row16B_Investments)
                        Else
                            ' For each investment row, its DeductibleAmount is both stored and
                            ' added to dbl80ccg. Three rows of 50000, 30000 and 20000 give
                            ' dbl80ccg = 100000.
                            Do While rs_ChapVIA.Read
                                row16B_Investments = tbl16B_Investments.NewRow
                                row16B_Investments("AssesseeNo") = Val(lblAssesseeNo.Text)
                                row16B_Investments("AY") = Strings.Left(txtAY.Text, 4)
                                row16B_Investments("FormType") = "16-Corporate"
                                row16B_Investments("DeducteePAN") = strPAN
                                row16B_Investments("CertificateNo") = strCertNo
                                row16B_Investments("Description") = IIf(IsDBNull(rs_ChapVIA("DeductionFor")), "", rs_ChapVIA("DeductionFor"))
                                row16B_Investments("SectionID") = IIf(IsDBNull(rs_ChapVIA("SectionID")), "", rs_ChapVIA("SectionID"))
                                row16B_Investments("GrossAmount") = Val(IIf(IsDBNull(rs_ChapVIA("DeductibleAmount")), 0, rs_ChapVIA("DeductibleAmount")))
                                dbl80ccg += Val(IIf(IsDBNull(rs_ChapVIA("DeductibleAmount")), 0, rs_ChapVIA("DeductibleAmount")))

                                tbl16B_Investments.Rows.Add(row16B_Investments)

                            Loop
                        End If
                        rs_ChapVIA.Close()
                    Else
                        rs1_ChapVIA = GetReaderMysql(strQuery)
                        If Not rs1_ChapVIA.HasRows Then
                            row16B_Investments = tbl16B_Investments.NewRow
                            row16B_Investments("AssesseeNo") = Val(lblAssesseeNo.Text)
                            row16B_Investments("AY") = Strings.Left(txtAY.Text, 4)
                            row16B_Investments("FormType") = "16-Corporate"
                            row16B_Investments("DeducteePAN") = strPAN
                            row16B_Investments("CertificateNo") = strCertNo
                            row16B_Investments("Description") = "80CCE"
                            row16B_Investments("SectionID") = "80C"
                            row16B_Investments("GrossAmount") = Val(IIf(IsDBNull(datRow("Ded80CCE")), 0, datRow("Ded80CCE")))
                            dbl80ccg += Val(IIf(IsDBNull(datRow("Ded80CCE")), 0, datRow("Ded80CCE")))
                            tbl16B_Investments.Rows.Add(row16B_Investments)
                        Else
                            Do While rs1_ChapVIA.Read
                                row16B_Investments = tbl16B_Investments.NewRow
                                row16B_Investments("AssesseeNo") = Val(lblAssesseeNo.Text)
                                row16B_Investments("AY") = Strings.Left(txtAY.Text, 4)
                                row16B_Investments("FormType") = "16-Corporate"
                                row16B_Investments("DeducteePAN") = strPAN
                                row16B_Investments("CertificateNo") = strCertNo
                                row16B_Investments("Description") = IIf(IsDBNull(rs1_ChapVIA("DeductionFor")), "", rs1_ChapVIA("DeductionFor"))
                                row16B_Investments("SectionID") = IIf(IsDBNull(rs1_ChapVIA("SectionID")), "", rs1_ChapVIA("SectionID"))
                                row16B_Investments("GrossAmount") = Val(IIf(IsDBNull(rs1_ChapVIA("DeductibleAmount")), 0, rs1_ChapVIA("DeductibleAmount")))
                                dbl80ccg += Val(IIf(IsDBNull(rs1_ChapVIA("DeductibleAmount")), 0, rs1_ChapVIA("DeductibleAmount")))
                                tbl16B_Investments.Rows.Add(row16B_Investments)
                            Loop
                        End If
                        rs1_ChapVIA.Close()
                    End If
                End If
            End If


            ' Investment lines are saved with the investment select text, held in its own
            ' variable.
            UpdateDataSet(strQuery_Investment, tbl16B_Investments)

            ' Gross80CCE is the investment total rounded to two decimals; for example, 150000.456
            ' becomes 150000.46. It is set on the Part B row before that row is attached to its
            ' table.
            newRow16("Gross80CCE") = Math.Round(dbl80ccg, 2)


            ' The Part B row is added only after Gross80CCE is set, and saved after the last
            ' computation row.
            If newRow16.RowState = DataRowState.Detached Then
                tblTDS16.Rows.Add(newRow16)
            End If

            'Chapter VI-A

            strQuery = "Delete From TDS_TRACES_Form16_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "'  And FormType ='16-Corporate' And CertificateNo='" & strCertNoSql & "'"
            ' Chapter VI-A detail rows for this certificate are cleared, then the empty table is
            ' reloaded to gain its schema.
            RunSql(strQuery)

            strQuery = "Select * From TDS_TRACES_Form16_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "'  And FormType ='16-Corporate' And CertificateNo='" & strCertNoSql & "'"
            Dim strChapVIASQL As String = strQuery
            tbl16B_ChapVIA_Deduc = New DataTable
            tbl16B_ChapVIA_Deduc = GetTable(strQuery)

            ' If the other Chapter VI-A table does not exist, a single "Others" line puts
            ' DedChapVIA into the gross, qualifying and deductible columns alike.
            If CheckTableExist("TDS_AnnualDedOtherChapVIA") = False Then
                row16B_other_Deduc = tbl16B_ChapVIA_Deduc.NewRow
                row16B_other_Deduc("AssesseeNo") = Val(lblAssesseeNo.Text)
                row16B_other_Deduc("AY") = Strings.Left(txtAY.Text, 4)
                row16B_other_Deduc("FormType") = "16-Corporate"
                row16B_other_Deduc("DeducteePAN") = strPAN
                row16B_other_Deduc("CertificateNo") = strCertNo
                row16B_other_Deduc("Description") = "Others"
                row16B_other_Deduc("SectionID") = "Others"
                row16B_other_Deduc("GrossAmount") = Val(IIf(IsDBNull(datRow("DedChapVIA")), 0, datRow("DedChapVIA")))
                row16B_other_Deduc("QualifyingAmt") = Val(IIf(IsDBNull(datRow("DedChapVIA")), 0, datRow("DedChapVIA")))
                row16B_other_Deduc("DeductibleAmt") = Val(IIf(IsDBNull(datRow("DedChapVIA")), 0, datRow("DedChapVIA")))
                tbl16B_ChapVIA_Deduc.Rows.Add(row16B_other_Deduc)
            Else
                If Trim(strPAN) = "PANAPPLIED" Or Trim(strPAN) = "PANINVALID" Or Trim(strPAN) = "PANNOTAVBL" Or Trim(strPAN) = "" Then
                    row16B_other_Deduc = tbl16B_ChapVIA_Deduc.NewRow
                    row16B_other_Deduc("AssesseeNo") = Val(lblAssesseeNo.Text)
                    row16B_other_Deduc("AY") = Strings.Left(txtAY.Text, 4)
                    row16B_other_Deduc("FormType") = "16-Corporate"
                    row16B_other_Deduc("DeducteePAN") = strPAN
                    row16B_other_Deduc("CertificateNo") = strCertNo
                    row16B_other_Deduc("Description") = "Others"
                    row16B_other_Deduc("SectionID") = "Others"
                    row16B_other_Deduc("GrossAmount") = Val(IIf(IsDBNull(datRow("DedChapVIA")), 0, datRow("DedChapVIA")))
                    row16B_other_Deduc("QualifyingAmt") = Val(IIf(IsDBNull(datRow("DedChapVIA")), 0, datRow("DedChapVIA")))
                    row16B_other_Deduc("DeductibleAmt") = Val(IIf(IsDBNull(datRow("DedChapVIA")), 0, datRow("DedChapVIA")))
                    tbl16B_ChapVIA_Deduc.Rows.Add(row16B_other_Deduc)
                Else
                    ' Other Chapter VI-A lines are read by assessee, return type, PAN and
                    ' financial year.
                    strQuery = "select * from TDS_AnnualDedOtherChapVIA  where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'" & " And  PAN = '" & strPANSql & "' And FY='" & strFY & "'"
                    If blnIsMySql = False Then
                        rs_OtherChapVIA1 = GetReader(strQuery)
                        ' When no lines exist for this PAN, the single "Others" fallback line is
                        ' written, as in the placeholder PAN branch.
                        If Not rs_OtherChapVIA1.HasRows Then
                            row16B_other_Deduc = tbl16B_ChapVIA_Deduc.NewRow
                            row16B_other_Deduc("AssesseeNo") = Val(lblAssesseeNo.Text)
                            row16B_other_Deduc("AY") = Strings.Left(txtAY.Text, 4)
                            row16B_other_Deduc("FormType") = "16-Corporate"
                            row16B_other_Deduc("DeducteePAN") = strPAN
                            row16B_other_Deduc("CertificateNo") = strCertNo
                            row16B_other_Deduc("Description") = "Others"
                            row16B_other_Deduc("SectionID") = "Others"
                            row16B_other_Deduc("GrossAmount") = Val(IIf(IsDBNull(datRow("DedChapVIA")), 0, datRow("DedChapVIA")))
                            row16B_other_Deduc("QualifyingAmt") = Val(IIf(IsDBNull(datRow("DedChapVIA")), 0, datRow("DedChapVIA")))
                            row16B_other_Deduc("DeductibleAmt") = Val(IIf(IsDBNull(datRow("DedChapVIA")), 0, datRow("DedChapVIA")))
                            tbl16B_ChapVIA_Deduc.Rows.Add(row16B_other_Deduc)
                        Else
                            Do While rs_OtherChapVIA1.Read
                                row16B_other_Deduc = tbl16B_ChapVIA_Deduc.NewRow
                                row16B_other_Deduc("AssesseeNo") = Val(lblAssesseeNo.Text)
                                row16B_other_Deduc("AY") = Strings.Left(txtAY.Text, 4)
                                row16B_other_Deduc("FormType") = "16-Corporate"
                                row16B_other_Deduc("DeducteePAN") = strPAN
                                row16B_other_Deduc("CertificateNo") = strCertNo
                                row16B_other_Deduc("Description") = IIf(IsDBNull(rs_OtherChapVIA1("DeductionFor")), "", rs_OtherChapVIA1("DeductionFor"))
                                row16B_other_Deduc("SectionID") = IIf(IsDBNull(rs_OtherChapVIA1("SectionID")), "", rs_OtherChapVIA1("SectionID"))
                                ' Gross, qualifying and deductible amounts come from three
                                ' separate columns here, unlike the fallback rows, which repeat
                                ' DedChapVIA in all three.
                                row16B_other_Deduc("GrossAmount") = Val(IIf(IsDBNull(rs_OtherChapVIA1("GrossAmount")), 0, rs_OtherChapVIA1("GrossAmount")))
                                row16B_other_Deduc("QualifyingAmt") = Val(IIf(IsDBNull(rs_OtherChapVIA1("QualifyingAmount")), 0, rs_OtherChapVIA1("QualifyingAmount")))
                                row16B_other_Deduc("DeductibleAmt") = Val(IIf(IsDBNull(rs_OtherChapVIA1("DeductibleAmount")), 0, rs_OtherChapVIA1("DeductibleAmount")))
                                tbl16B_ChapVIA_Deduc.Rows.Add(row16B_other_Deduc)
                            Loop

                        End If
                        rs_OtherChapVIA1.Close()
                    Else
                        rs1_OtherChapVIA1 = GetReaderMysql(strQuery)
                        If Not rs1_OtherChapVIA1.HasRows Then
                            row16B_other_Deduc = tbl16B_ChapVIA_Deduc.NewRow
                            row16B_other_Deduc("AssesseeNo") = Val(lblAssesseeNo.Text)
                            row16B_other_Deduc("AY") = Strings.Left(txtAY.Text, 4)
                            row16B_other_Deduc("FormType") = "16-Corporate"
                            row16B_other_Deduc("DeducteePAN") = strPAN
                            row16B_other_Deduc("CertificateNo") = strCertNo
                            row16B_other_Deduc("Description") = "Others"
                            row16B_other_Deduc("SectionID") = "Others"
                            row16B_other_Deduc("GrossAmount") = Val(IIf(IsDBNull(datRow("DedChapVIA")), 0, datRow("DedChapVIA")))
                            row16B_other_Deduc("QualifyingAmt") = Val(IIf(IsDBNull(datRow("DedChapVIA")), 0, datRow("DedChapVIA")))
                            row16B_other_Deduc("DeductibleAmt") = Val(IIf(IsDBNull(datRow("DedChapVIA")), 0, datRow("DedChapVIA")))
                            tbl16B_ChapVIA_Deduc.Rows.Add(row16B_other_Deduc)
                        Else
                            Do While rs1_OtherChapVIA1.Read
                                row16B_other_Deduc = tbl16B_ChapVIA_Deduc.NewRow
                                row16B_other_Deduc("AssesseeNo") = Val(lblAssesseeNo.Text)
                                row16B_other_Deduc("AY") = Strings.Left(txtAY.Text, 4)
                                row16B_other_Deduc("FormType") = "16-Corporate"
                                row16B_other_Deduc("DeducteePAN") = strPAN
                                row16B_other_Deduc("CertificateNo") = strCertNo
                                row16B_other_Deduc("Description") = IIf(IsDBNull(rs1_OtherChapVIA1("DeductionFor")), "", rs1_OtherChapVIA1("DeductionFor"))
                                row16B_other_Deduc("SectionID") = IIf(IsDBNull(rs1_OtherChapVIA1("SectionID")), "", rs1_OtherChapVIA1("SectionID"))
                                row16B_other_Deduc("GrossAmount") = Val(IIf(IsDBNull(rs1_OtherChapVIA1("GrossAmount")), 0, rs1_OtherChapVIA1("GrossAmount")))
                                row16B_other_Deduc("QualifyingAmt") = Val(IIf(IsDBNull(rs1_OtherChapVIA1("QualifyingAmount")), 0, rs1_OtherChapVIA1("QualifyingAmount")))
                                row16B_other_Deduc("DeductibleAmt") = Val(IIf(IsDBNull(rs1_OtherChapVIA1("DeductibleAmount")), 0, rs1_OtherChapVIA1("DeductibleAmount")))
                                tbl16B_ChapVIA_Deduc.Rows.Add(row16B_other_Deduc)
                            Loop

                        End If
                        rs1_OtherChapVIA1.Close()
                    End If
                End If
            End If

            ' The 80CCG line is appended after the other Chapter VI-A lines in every branch, but
            ' only when the amount captured earlier is positive. A zero or negative amount adds no
            ' line.
            If dbl80ccg_BSaver > 0 Then
                row16B_other_Deduc = tbl16B_ChapVIA_Deduc.NewRow
                row16B_other_Deduc("AssesseeNo") = Val(lblAssesseeNo.Text)
                row16B_other_Deduc("AY") = Strings.Left(txtAY.Text, 4)
                row16B_other_Deduc("FormType") = "16-Corporate"
                row16B_other_Deduc("DeducteePAN") = strPAN
                row16B_other_Deduc("CertificateNo") = strCertNo
                row16B_other_Deduc("Description") = "Deduction in respect of investment made under any equity saving scheme"
                row16B_other_Deduc("SectionID") = "80CCG"
                ' Rounded to whole units with Math.Round's default midpoint rule, which rounds to
                ' the even neighbour. So 25000.5 gives 25000 and 25001.5 gives 25002.
                row16B_other_Deduc("GrossAmount") = Math.Round(dbl80ccg_BSaver, 0)
                row16B_other_Deduc("QualifyingAmt") = Math.Round(dbl80ccg_BSaver, 0)
                row16B_other_Deduc("DeductibleAmt") = Math.Round(dbl80ccg_BSaver, 0)
                tbl16B_ChapVIA_Deduc.Rows.Add(row16B_other_Deduc)


            End If

            ' Chapter VI-A lines are handed over at the end of each pass, before i advances to the
            ' next computation row.
            UpdateDataSet(strChapVIASQL, tbl16B_ChapVIA_Deduc)
            i = i + 1
        Loop
        ' The Part B table is handed over once, after all computation rows. If no computation row
        ' matched, the table stays empty, so the Part B row deleted at the start is not replaced.
        ' The detail tables are not touched in that case, since their deletes happen only inside
        ' the loop.
        UpdateDataSet(rs16SQL, tblTDS16)

' Normal exit; the error handler also resumes here after showing its message.
L0:
        Exit Sub
L1:
        ' The message shows the method name and the error description, then control resumes at L0
        ' so the sub exits.
        MsgBox("Error at frmForm16 : Import16PARTBNewComputation " & vbCrLf & Err.Description, vbInformation)
        Resume L0

    End Sub

    ''' <summary>
    ''' Escapes a value for use inside the single quotes that the caller writes around it in SQL
    ''' text; the quotes themselves are not added. A Nothing value gives an empty string rather than
    ''' an error.
    ''' </summary>
    Private Function QuoteSqlValue(strValue As String) As String
        If strValue Is Nothing Then
            Return ""
        End If
        ' MySQL escaping goes through MySqlHelper.EscapeString, chosen by the shared blnIsMySql
        ' flag that also picks the reader type elsewhere.
        If blnIsMySql Then
            Return MySqlHelper.EscapeString(strValue)
        End If
        ' For SQL Server each single quote is doubled, so it's becomes it''s and stays inside the
        ' quoted literal.
        Return Replace(strValue, "'", "''")
    End Function

End Class
