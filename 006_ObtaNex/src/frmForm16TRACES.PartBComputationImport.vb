Imports System.Math
Imports System.Data.SqlClient
Imports System.IO.StringWriter
Imports System.Environment
Imports System.IO.TextWriter
Imports System.IO.File
Imports System.IO.FileStream
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.CalcEngine
Imports HtmlAgilityPack
Imports MySql.Data.MySqlClient
Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

#Region "Form 16 Part B Details Input"
    ''' <summary>
    ''' Imports the computation results for one employee PAN under one certificate number.
    ''' Placeholder PANs are rejected before any database work. Any runtime error jumps to the
    ''' handler at the end, which reports it and exits; deletes and saves completed before the
    ''' failure are not undone by this method.
    ''' </summary>
    Private Sub Import16PARTBNewComputation(ByVal strPAN As String, ByVal strCertNo As String)
        On Error GoTo L1
        ' The three placeholder values and an empty string mark employees with no usable PAN.
        ' Returning here leaves their existing Part B and detail rows untouched, because every
        ' delete below comes after this check.
        Select Case strPAN
            Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL", ""
                Exit Sub
        End Select

        Dim rowFDR As DataRow
        Dim dtPartB As DataTable, rsPartB As DataRow
        Dim intI As Long
        Dim dblTotalDeductible As Double
        Dim dblDeductible80CCG As Double = 0
        Dim strSQLQueryPartB As String

        Dim bln16IsRevised As Boolean
        Dim strEmpPan As String
        Dim lngDID As Long
        Dim strFY As String
        Dim strTempTable As String = ""
        Dim lngMaxRecNo As Long

        ' Derives the financial year from the first four characters of the assessment year box.
        ' For example, "2024-25" gives Val("2024") - 1 = 2023, so strFY = "2023-2024".
        ' Substring(0, 4) raises an error, which the handler catches, if the box holds fewer than
        ' four characters.
        strFY = CStr(Val(txtAY.Text.Substring(0, 4)) - 1) & "-" & txtAY.Text.Substring(0, 4)
        ' The per-year transaction table name keeps the hyphen on SQL Server and uses underscores
        ' on MySQL. For example, the same year gives TDS_AnnualSalaryTDSTransaction_2023-2024 on
        ' SQL Server and TDS_AnnualSalaryTDSTransaction_2023_2024 on MySQL.
        strTempTable = "TDS_AnnualSalaryTDSTransaction_" & IIf(blnIsMySql, strFY.Replace("-", "_"), strFY)

        ' Without the year table there is no computation to import. The user is told, and the
        ' method exits before any existing Part B rows are deleted.
        If CheckTableExist(strTempTable) = False Then
            MsgBox("No data found for Annual Salary Transaction - Quarter-4 in Computation Module for AY present in Form 16", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' Clears every Part B row for this assessee, AY, form type and PAN, whatever its
        ' certificate number, before the row is rebuilt from the computation.
        strSQLQueryPartB = "Delete From TDS_TRACES_Form_16_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Strings.Left(txtAY.Text, 4) & "' And  FormType='16'  And EmployeePAN = '" & strPAN & "'"
        Call CheckDatabaseConnection()
        Connect.RunSql(strSQLQueryPartB)
        ' Re-reading after the delete normally returns an empty table that still carries the Part
        ' B columns. That gives NewRow below the right schema.
        strSQLQueryPartB = "Select * From TDS_TRACES_Form_16_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Strings.Left(txtAY.Text, 4) & "' And  FormType='16'  And EmployeePAN = '" & strPAN & "'"
        dtPartB = New DataTable
        dtPartB = Connect.GetTable(strSQLQueryPartB)

        ' Checks whether a live revised return exists. IsNull/IfNull turns a NULL UpdationMode
        ' into '', so rows whose mode is NULL, empty or 'Delete' are all excluded. Only whether
        ' any row exists matters, and the reader is closed without reading a value.
        strSQLQueryPartB = "Select * From " & strTempTable & "  where AssesseeNo = " & lblAssesseeNo.Text & " And " & IIf(blnIsMySql, "Ifnull", "Isnull") & "(UpdationMode,'') Not IN ('Delete','')   And ReturnType = 'Revised' And PAN ='" & strPAN & "'"
        ' The SQL Server and MySQL branches throughout this method differ only in the reader type
        ' they use. A change to one branch has to be repeated in the other.
        If blnIsMySql = False Then
            Dim rs As SqlDataReader = Connect.GetReader(strSQLQueryPartB)
            If rs.HasRows Then
                bln16IsRevised = True
            Else
                bln16IsRevised = False
            End If
            rs.Close()
        Else
            Dim rs As MySqlDataReader = Connect.GetReaderMysql(strSQLQueryPartB)
            If rs.HasRows Then
                bln16IsRevised = True
            Else
                bln16IsRevised = False
            End If
            rs.Close()
        End If

        Dim dtTempTran As DataTable = New DataTable
        lngMaxRecNo = 0
        ' Loads the rows to import from whichever return type the check found, so a revised return
        ' takes precedence over the original. Unlike the check above, this filter excludes only
        ' 'Delete', so rows with a NULL or empty UpdationMode are included here.
        strSQLQueryPartB = "Select * From " & strTempTable & " where AssesseeNo = " & lblAssesseeNo.Text & " And " & IIf(blnIsMySql, "Ifnull", "Isnull") & "(UpdationMode,'') Not IN ('Delete')   And ReturnType = '" & IIf(bln16IsRevised = True, "Revised", "Original") & "' And PAN ='" & strPAN & "'"
        dtTempTran = Connect.GetTable(strSQLQueryPartB)
        ' lngMaxRecNo serves as the row index and also gates the child-table deletes, which run
        ' only while it is 0. With zero transaction rows the body never runs, and only the Part B
        ' delete has taken effect.
        Do Until lngMaxRecNo >= dtTempTran.Rows.Count
            rsPartB = dtTempTran.Rows(lngMaxRecNo)

            dblTotalDeductible = 0
            Dim dblDeduction80CCE As Double = 0

            '** Major Head
            If dtPartB.Rows.Count = 0 Then
                ' After the delete, dtPartB starts empty, so the first pass creates a new detached
                ' row. From the second pass on, Rows(0) is the row added in the first pass, and
                ' its fields are overwritten in memory.
                rowFDR = dtPartB.NewRow()
            Else
                rowFDR = dtPartB.Rows(0)
            End If
            lngDID = Val(IIf(IsDBNull(rsPartB.Item("ID")) = True, 0, rsPartB.Item("ID")))
            ' Each field below follows the same pattern: DBNull becomes 0 or "", and Val converts
            ' the value to a Double, giving 0 for text without a leading number. IIf evaluates
            ' both branches, which does no harm here because reading a DBNull item does not throw.
            rowFDR.Item("AY") = Strings.Left(txtAY.Text, 4)
            rowFDR.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowFDR.Item("FormType") = "16"
            rowFDR.Item("CertificateNo") = strCertNo
            ' Only the first 10 characters of the PAN are stored; a NULL PAN becomes an empty
            ' string.
            rowFDR.Item("EmployeePAN") = Strings.Left(IIf(IsDBNull(rsPartB.Item("PAN")) = True, "", rsPartB.Item("PAN")), 10)
            strEmpPan = Trim$(Strings.Left(IIf(IsDBNull(rsPartB.Item("PAN")) = True, "", rsPartB.Item("PAN")), 10))
            rowFDR.Item("SalaryA") = Val(IIf(IsDBNull(rsPartB.Item("SalaryAndAllow")) = True, 0, rsPartB.Item("SalaryAndAllow")))
            rowFDR.Item("SalaryB") = Val(IIf(IsDBNull(rsPartB.Item("Perquisites")) = True, 0, rsPartB.Item("Perquisites")))
            rowFDR.Item("SalaryC") = Val(IIf(IsDBNull(rsPartB.Item("ProfitInLieu")) = True, 0, rsPartB.Item("ProfitInLieu")))
            ' Gross salary is the sum of the three salary components, each defaulting to 0. For
            ' example, 500000 + 20000 + 0 = 520000.
            rowFDR.Item("TotalGrossSalary") = (Val(IIf(IsDBNull(rsPartB.Item("SalaryAndAllow")) = True, 0, rsPartB.Item("SalaryAndAllow"))) + Val(IIf(IsDBNull(rsPartB.Item("Perquisites")) = True, 0, rsPartB.Item("Perquisites"))) + Val(IIf(IsDBNull(rsPartB.Item("ProfitInLieu")) = True, 0, rsPartB.Item("ProfitInLieu"))))
            rowFDR.Item("Deduction10") = Val(IIf(IsDBNull(rsPartB.Item("Allow10")) = True, 0, rsPartB.Item("Allow10")))
            ' The salary after section 10 and the total salary, including the previous employer's
            ' share, are copied from the computation. They are not recalculated here from the
            ' fields above.
            rowFDR.Item("SalaryAfterDeduction10") = Val(IIf(IsDBNull(rsPartB.Item("CurrEmplrTaxableAmt")) = True, 0, rsPartB.Item("CurrEmplrTaxableAmt")))
            rowFDR.Item("PreviousEmployerTaxableSal") = Val(IIf(IsDBNull(rsPartB.Item("PrevEmplrTaxableAmt")) = True, 0, rsPartB.Item("PrevEmplrTaxableAmt")))
            rowFDR.Item("TotalSal") = Val(IIf(IsDBNull(rsPartB.Item("TotalSalaryIncome")) = True, 0, rsPartB.Item("TotalSalaryIncome")))
            rowFDR.Item("EntertainmentAllowance") = Val(IIf(IsDBNull(rsPartB.Item("EntertainmentTax")) = True, 0, rsPartB.Item("EntertainmentTax")))
            rowFDR.Item("ProfTax") = Val(IIf(IsDBNull(rsPartB.Item("ProfTax")) = True, 0, rsPartB.Item("ProfTax")))
            ' Only year tables that have the standard deduction column supply it. When the column
            ' is absent, Ded16ia is left unset on a new row, which avoids a missing-column error.
            If dtTempTran.Columns.Contains("StandDeduction16ia") = True Then
                rowFDR.Item("Ded16ia") = Val(IIf(IsDBNull(rsPartB.Item("StandDeduction16ia")) = True, 0, rsPartB.Item("StandDeduction16ia")))
            End If
            ' The section 16 total here is entertainment tax plus professional tax only. Ded16ia
            ' is stored separately and does not enter this total or the chargeable income on the
            ' next line.
            rowFDR.Item("Total16Deduction") = Val(IIf(IsDBNull(rsPartB.Item("EntertainmentTax")) = True, 0, rsPartB.Item("EntertainmentTax"))) + Val(IIf(IsDBNull(rsPartB.Item("ProfTax")) = True, 0, rsPartB.Item("ProfTax")))
            ' Chargeable salary is TotalSalaryIncome minus those two deductions. For example,
            ' 480000 - (0 + 2500) = 477500.
            rowFDR.Item("IncomeChargeableToSalary") = Val(IIf(IsDBNull(rsPartB.Item("TotalSalaryIncome")) = True, 0, rsPartB.Item("TotalSalaryIncome"))) - (Val(IIf(IsDBNull(rsPartB.Item("EntertainmentTax")) = True, 0, rsPartB.Item("EntertainmentTax"))) + Val(IIf(IsDBNull(rsPartB.Item("ProfTax")) = True, 0, rsPartB.Item("ProfTax"))))

            rowFDR.Item("TotalOtherIncome") = Val(IIf(IsDBNull(rsPartB.Item("OtherIncome")) = True, 0, rsPartB.Item("OtherIncome")))
            rowFDR.Item("GrossTotalIncome") = Val(IIf(IsDBNull(rsPartB.Item("GrossTotalIncome")) = True, 0, rsPartB.Item("GrossTotalIncome")))
            rowFDR.Item("Deductible80CCE") = Val(IIf(IsDBNull(rsPartB.Item("Ded80CCE")) = True, 0, rsPartB.Item("Ded80CCE")))
            rowFDR.Item("OtherChapVIA") = Val(IIf(IsDBNull(rsPartB.Item("DedChapVIA")) = True, 0, rsPartB.Item("DedChapVIA")))
            ' The aggregate adds the 80CCE, 80CCG and other Chapter VI-A amounts. For example,
            ' 150000 + 0 + 25000 = 175000. Gross80CCE, by contrast, is filled later from the
            ' investment detail rows.
            rowFDR.Item("AggregateChapVIADeduction") = Val(IIf(IsDBNull(rsPartB.Item("Ded80CCE")) = True, 0, rsPartB.Item("Ded80CCE"))) + Val(IIf(IsDBNull(rsPartB.Item("Ded80CCG")) = True, 0, rsPartB.Item("Ded80CCG"))) + Val(IIf(IsDBNull(rsPartB.Item("DedChapVIA")) = True, 0, rsPartB.Item("DedChapVIA")))
            ' Total income, tax, rebate, surcharge, cess, relief and balance are all taken as
            ' already computed in the transaction row. None of them is derived here from the
            ' salary fields above.
            rowFDR.Item("TotalIncome") = Val(IIf(IsDBNull(rsPartB.Item("TotalTaxableIncome")) = True, 0, rsPartB.Item("TotalTaxableIncome")))
            rowFDR.Item("TaxOnTotalIncome") = Val(IIf(IsDBNull(rsPartB.Item("TaxOnIncome")) = True, 0, rsPartB.Item("TaxOnIncome")))
            rowFDR.Item("Rebate87A") = Val(IIf(IsDBNull(rsPartB.Item("Rebate87A")) = True, 0, rsPartB.Item("Rebate87A")))
            rowFDR.Item("TaxAfterRebate") = Val(IIf(IsDBNull(rsPartB.Item("TaxAfterRebate")) = True, 0, rsPartB.Item("TaxAfterRebate")))
            rowFDR.Item("Surcharge") = Val(IIf(IsDBNull(rsPartB.Item("Surcharge")) = True, 0, rsPartB.Item("Surcharge")))
            rowFDR.Item("EduCess") = Val(IIf(IsDBNull(rsPartB.Item("EduCess")) = True, 0, rsPartB.Item("EduCess")))
            rowFDR.Item("TaxPayable") = Val(IIf(IsDBNull(rsPartB.Item("TotalTaxPayable")) = True, 0, rsPartB.Item("TotalTaxPayable")))
            rowFDR.Item("Relief89") = Val(IIf(IsDBNull(rsPartB.Item("Relief89")) = True, 0, rsPartB.Item("Relief89")))
            rowFDR.Item("BalanceTaxPayable") = Val(IIf(IsDBNull(rsPartB.Item("TaxAfterRelief")) = True, 0, rsPartB.Item("TaxAfterRelief")))
            ' TDS by the current employer comes from the form's total box rather than from the
            ' transaction row. The box therefore has to hold the right total before this import
            ' runs.
            rowFDR.Item("TDSCurrEmployer") = Val(txtTotalOfTotalTaxDeducted.Text)
            rowFDR.Item("TDSPrevEmployer") = Val(IIf(IsDBNull(rsPartB.Item("TDSPrevEmployer")) = True, 0, rsPartB.Item("TDSPrevEmployer")))
            rowFDR.Item("TotalTDS") = Val(txtTotalOfTotalTaxDeducted.Text) + Val(IIf(IsDBNull(rsPartB.Item("TDSPrevEmployer")) = True, 0, rsPartB.Item("TDSPrevEmployer")))
            ' The balance is tax after relief minus all TDS. For example, 60000 after relief with
            ' 50000 current and 5000 previous TDS gives 60000 - 55000 = 5000. The value is
            ' negative when more tax was deducted than was due.
            rowFDR.Item("BalanceRefund") = Val(IIf(IsDBNull(rsPartB.Item("TaxAfterRelief")) = True, 0, rsPartB.Item("TaxAfterRelief"))) - (CDbl(Val(txtTotalOfTotalTaxDeducted.Text)) + Val(IIf(IsDBNull(rsPartB.Item("TDSPrevEmployer")) = True, 0, rsPartB.Item("TDSPrevEmployer"))))
            ' Place and date are taken as the raw text of the form controls, so the date is stored
            ' exactly as the mask shows it.
            rowFDR.Item("FormPlace") = txtPlace.Text
            rowFDR.Item("FormDate") = mskDate.Text


            ' Kept for the Chapter VI-A section at the end of this pass, where a positive amount
            ' adds a separate 80CCG row.
            dblDeductible80CCG = Val(IIf(IsDBNull(rsPartB.Item("Ded80CCG")) = True, 0, rsPartB.Item("Ded80CCG")))

            '** Form 16 Deduction 10 Details
            Dim dtPartDeduction10 As DataTable = New DataTable
            ' This delete, keyed by PAN and certificate, runs only on the first pass (lngMaxRecNo
            ' = 0). Rows built on later passes are therefore appended rather than wiping rows from
            ' earlier passes.
            strSQLQueryPartB = "Delete From TDS_TRACES_Form16_Deduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Strings.Left(txtAY.Text, 4) & "' And  FormType='16'  And DeducteePAN ='" & strPAN & "' And CertificateNo='" & strCertNo & "'"
            If lngMaxRecNo = 0 Then Connect.RunSql(strSQLQueryPartB)
            strSQLQueryPartB = "Select * From TDS_TRACES_Form16_Deduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Strings.Left(txtAY.Text, 4) & "' And  FormType='16'  And DeducteePAN ='" & strPAN & "' And CertificateNo='" & strCertNo & "'"
            ' On the first pass this returns an empty table with the detail columns. On later
            ' passes it returns rows saved earlier, and only rows added below are new.
            dtPartDeduction10 = Connect.GetTable(strSQLQueryPartB)

            ' Section 10 breakdown lines for this PAN, financial year and return type come from
            ' the computation detail table. Each line becomes one Deduction10 row with its own
            ' description and amount.
            strSQLQueryPartB = "SELECT * FROM TDS_TDSOtherSalDetailsComputation WHERE  AssesseeNo=" & lblAssesseeNo.Text & " And PAN ='" & strPAN & "' AND Section='10' AND FY='" & strFY & "' And ReturnType = '" & IIf(bln16IsRevised = True, "Revised", "Original") & "'"
            Dim rowDeduction10 As DataRow
            If blnIsMySql = False Then
                Dim rs As SqlDataReader = Connect.GetReader(strSQLQueryPartB)
                If rs.HasRows = True Then
                    Do While rs.Read
                        rowDeduction10 = dtPartDeduction10.NewRow()
                        rowDeduction10.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowDeduction10.Item("AY") = Strings.Left(txtAY.Text, 4)
                        rowDeduction10.Item("FormType") = "16"
                        rowDeduction10.Item("CertificateNo") = strCertNo
                        rowDeduction10.Item("DeducteePAN") = strPAN
                        rowDeduction10.Item("Description") = IIf(IsDBNull(rs.Item("Description")) = True, "", rs.Item("Description"))
                        rowDeduction10.Item("Amount") = Val(IIf(IsDBNull(rs.Item("Amount")) = True, 0, rs.Item("Amount")))
                        dtPartDeduction10.Rows.Add(rowDeduction10)
                    Loop
                Else
                    ' When there are no breakdown lines, one summary row labelled "Allowance
                    ' Exempt u/s 10" carries the transaction's total Allow10 amount. The detail
                    ' table therefore gets at least one row per pass.
                    rowDeduction10 = dtPartDeduction10.NewRow()
                    rowDeduction10.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    rowDeduction10.Item("AY") = Strings.Left(txtAY.Text, 4)
                    rowDeduction10.Item("FormType") = "16"
                    rowDeduction10.Item("CertificateNo") = strCertNo
                    rowDeduction10.Item("DeducteePAN") = strPAN
                    rowDeduction10.Item("Description") = "Allowance Exempt u/s 10"
                    rowDeduction10.Item("Amount") = Val(IIf(IsDBNull(rsPartB.Item("Allow10")) = True, 0, rsPartB.Item("Allow10")))
                    dtPartDeduction10.Rows.Add(rowDeduction10)
                End If
                rs.Close()
            Else
                ' MySQL branch, which builds the same rows from a MySqlDataReader.
                Dim rs As MySqlDataReader = Connect.GetReaderMysql(strSQLQueryPartB)
                If rs.HasRows = True Then
                    Do While rs.Read
                        rowDeduction10 = dtPartDeduction10.NewRow()
                        rowDeduction10.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowDeduction10.Item("AY") = Strings.Left(txtAY.Text, 4)
                        rowDeduction10.Item("FormType") = "16"
                        rowDeduction10.Item("CertificateNo") = strCertNo
                        rowDeduction10.Item("DeducteePAN") = strPAN
                        rowDeduction10.Item("Description") = IIf(IsDBNull(rs.Item("Description")) = True, "", rs.Item("Description"))
                        rowDeduction10.Item("Amount") = Val(IIf(IsDBNull(rs.Item("Amount")) = True, 0, rs.Item("Amount")))
                        dtPartDeduction10.Rows.Add(rowDeduction10)
                    Loop
                Else
                    rowDeduction10 = dtPartDeduction10.NewRow()
                    rowDeduction10.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    rowDeduction10.Item("AY") = Strings.Left(txtAY.Text, 4)
                    rowDeduction10.Item("FormType") = "16"
                    rowDeduction10.Item("CertificateNo") = strCertNo
                    rowDeduction10.Item("DeducteePAN") = strPAN
                    rowDeduction10.Item("Description") = "Allowance Exempt u/s 10"
                    rowDeduction10.Item("Amount") = Val(IIf(IsDBNull(rsPartB.Item("Allow10")) = True, 0, rsPartB.Item("Allow10")))
                    dtPartDeduction10.Rows.Add(rowDeduction10)
                End If
                rs.Close()
            End If
            ' Persists the rows added on this pass through the shared Connect helper.
            Connect.UpdateDataSet("Select * From TDS_TRACES_Form16_Deduction10_Details", dtPartDeduction10)

            '** Form 16 Other Income Details
            Dim dtPartOtherIncome As DataTable
            Dim rowOtherIncome As DataRow

            ' This delete leaves out the certificate number, so on the first pass it clears
            ' other-income rows for the PAN in this AY under every certificate.
            strSQLQueryPartB = "Delete From TDS_TRACES_Form16_Other_Income_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Strings.Left(txtAY.Text, 4) & "' And  FormType='16'  And DeducteePAN ='" & strPAN & "'"
            If lngMaxRecNo = 0 Then Connect.RunSql(strSQLQueryPartB)
            strSQLQueryPartB = "Select * From TDS_TRACES_Form16_Other_Income_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Strings.Left(txtAY.Text, 4) & "' And  FormType='16'  And DeducteePAN ='" & strPAN & "'"
            dtPartOtherIncome = New DataTable
            dtPartOtherIncome = Connect.GetTable(strSQLQueryPartB)

            ' When the computation detail table does not exist at all, the transaction's
            ' OtherIncome total is written as a single "Other Income" row.
            If CheckTableExist("TDS_TDSOtherSalDetailsComputation") = False Then
                rowOtherIncome = dtPartOtherIncome.NewRow()
                rowOtherIncome.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                rowOtherIncome.Item("AY") = Strings.Left(txtAY.Text, 4)
                rowOtherIncome.Item("FormType") = "16"
                rowOtherIncome.Item("DeducteePAN") = strPAN
                rowOtherIncome.Item("CertificateNo") = strCertNo
                rowOtherIncome.Item("Description") = "Other Income"
                rowOtherIncome.Item("Amount") = Val(IIf(IsDBNull(rsPartB.Item("OtherIncome")) = True, 0, rsPartB.Item("OtherIncome")))
                dtPartOtherIncome.Rows.Add(rowOtherIncome)
            Else
                ' Reads the same detail table as the section 10 lines, filtered to
                ' Section='Other'.
                strSQLQueryPartB = "SELECT * FROM TDS_TDSOtherSalDetailsComputation WHERE  AssesseeNo=" & lblAssesseeNo.Text & " And PAN ='" & strPAN & "' AND Section='Other' AND FY='" & strFY & "' And ReturnType = '" & IIf(bln16IsRevised = True, "Revised", "Original") & "'"
                If blnIsMySql = False Then
                    Dim rs As SqlDataReader = Connect.GetReader(strSQLQueryPartB)
                    If rs.HasRows = True Then
                        Do While rs.Read
                            rowOtherIncome = dtPartOtherIncome.NewRow()
                            rowOtherIncome.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowOtherIncome.Item("AY") = Strings.Left(txtAY.Text, 4)
                            rowOtherIncome.Item("FormType") = "16"
                            rowOtherIncome.Item("DeducteePAN") = strPAN
                            rowOtherIncome.Item("CertificateNo") = strCertNo
                            rowOtherIncome.Item("Description") = IIf(IsDBNull(rs.Item("Description")) = True, "", rs.Item("Description"))
                            rowOtherIncome.Item("Amount") = Val(IIf(IsDBNull(rs.Item("Amount")) = True, 0, rs.Item("Amount")))
                            dtPartOtherIncome.Rows.Add(rowOtherIncome)
                        Loop
                    Else
                        ' Same fallback as when the table is missing: one row holding the
                        ' transaction's OtherIncome.
                        rowOtherIncome = dtPartOtherIncome.NewRow()
                        rowOtherIncome.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowOtherIncome.Item("AY") = Strings.Left(txtAY.Text, 4)
                        rowOtherIncome.Item("FormType") = "16"
                        rowOtherIncome.Item("DeducteePAN") = strPAN
                        rowOtherIncome.Item("CertificateNo") = strCertNo
                        rowOtherIncome.Item("Description") = "Other Income"
                        rowOtherIncome.Item("Amount") = Val(IIf(IsDBNull(rsPartB.Item("OtherIncome")) = True, 0, rsPartB.Item("OtherIncome")))
                        dtPartOtherIncome.Rows.Add(rowOtherIncome)
                    End If
                    rs.Close()
                Else
                    Dim rs As MySqlDataReader = Connect.GetReaderMysql(strSQLQueryPartB)
                    If rs.HasRows = True Then
                        Do While rs.Read
                            rowOtherIncome = dtPartOtherIncome.NewRow()
                            rowOtherIncome.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowOtherIncome.Item("AY") = Strings.Left(txtAY.Text, 4)
                            rowOtherIncome.Item("FormType") = "16"
                            rowOtherIncome.Item("DeducteePAN") = strPAN
                            rowOtherIncome.Item("CertificateNo") = strCertNo
                            rowOtherIncome.Item("Description") = IIf(IsDBNull(rs.Item("Description")) = True, "", rs.Item("Description"))
                            rowOtherIncome.Item("Amount") = Val(IIf(IsDBNull(rs.Item("Amount")) = True, 0, rs.Item("Amount")))
                            dtPartOtherIncome.Rows.Add(rowOtherIncome)
                        Loop
                    Else
                        rowOtherIncome = dtPartOtherIncome.NewRow()
                        rowOtherIncome.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowOtherIncome.Item("AY") = Strings.Left(txtAY.Text, 4)
                        rowOtherIncome.Item("FormType") = "16"
                        rowOtherIncome.Item("DeducteePAN") = strPAN
                        rowOtherIncome.Item("CertificateNo") = strCertNo
                        rowOtherIncome.Item("Description") = "Other Income"
                        rowOtherIncome.Item("Amount") = Val(IIf(IsDBNull(rsPartB.Item("OtherIncome")) = True, 0, rsPartB.Item("OtherIncome")))
                        dtPartOtherIncome.Rows.Add(rowOtherIncome)
                    End If
                    rs.Close()
                End If
            End If
            Connect.UpdateDataSet("Select * From TDS_TRACES_Form16_Other_Income_Details", dtPartOtherIncome)


            '** Form 16 Investment Details
            Dim strTempTable1 As String
            ' Running sum of the investment amounts written on this pass, later stored in
            ' Gross80CCE.
            Dim dblGrossTaxableAmt As Double

            ' Unlike the per-year salary table, the investment table has a fixed name, and its
            ' rows are filtered by the FY column.
            strTempTable1 = "TDS_AnnualInvestment80CCE"
            ' Reset on each pass so one transaction row's investments are not added to the next
            ' row's sum.
            dblGrossTaxableAmt = 0

            Dim dtPartInvest As DataTable
            Dim rowInvest As DataRow

            strSQLQueryPartB = "Delete From TDS_TRACES_Form16_Investment_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Strings.Left(txtAY.Text, 4) & "' And  FormType='16'  And DeducteePAN ='" & strPAN & "' And CertificateNo='" & strCertNo & "'"
            If lngMaxRecNo = 0 Then Connect.RunSql(strSQLQueryPartB)
            strSQLQueryPartB = "Select * From TDS_TRACES_Form16_Investment_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Strings.Left(txtAY.Text, 4) & "' And  FormType='16'  And DeducteePAN ='" & strPAN & "' And CertificateNo='" & strCertNo & "'"
            dtPartInvest = New DataTable
            dtPartInvest = Connect.GetTable(strSQLQueryPartB)

            ' Without the investment table, the transaction's Ded80CCE figure is written as one
            ' row labelled "80CCE" under section "80C". That figure is then the only amount
            ' counted in the sum.
            If CheckTableExist(strTempTable1) = False Then
                rowInvest = dtPartInvest.NewRow()
                rowInvest.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                rowInvest.Item("AY") = Strings.Left(txtAY.Text, 4)
                rowInvest.Item("FormType") = "16"
                rowInvest.Item("DeducteePAN") = strPAN
                rowInvest.Item("CertificateNo") = strCertNo
                rowInvest.Item("Description") = "80CCE"
                rowInvest.Item("SectionID") = "80C"
                rowInvest.Item("GrossAmount") = Val(IIf(IsDBNull(rsPartB.Item("Ded80CCE")) = True, 0, rsPartB.Item("Ded80CCE")))
                dblGrossTaxableAmt = dblGrossTaxableAmt + Val(IIf(IsDBNull(rsPartB.Item("Ded80CCE")) = True, 0, rsPartB.Item("Ded80CCE")))
                dtPartInvest.Rows.Add(rowInvest)
            Else
                ' Each investment row's DeductibleAmount is copied as GrossAmount and also added
                ' to the running sum. For example, rows of 100000 and 50000 give 150000.
                strSQLQueryPartB = "select * from " & strTempTable1 & "  where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(bln16IsRevised = True, "Revised", "Original") & "' And  PAN = '" & strPAN & "' And FY='" & strFY & "'"
                If blnIsMySql = False Then
                    Dim rs As SqlDataReader = Connect.GetReader(strSQLQueryPartB)
                    If rs.HasRows = True Then
                        ' Do Until rs.Read = False visits every row, just as Do While rs.Read does
                        ' in the sections above.
                        Do Until rs.Read = False
                            rowInvest = dtPartInvest.NewRow()
                            rowInvest.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowInvest.Item("AY") = Strings.Left(txtAY.Text, 4)
                            rowInvest.Item("FormType") = "16"
                            rowInvest.Item("DeducteePAN") = strPAN
                            rowInvest.Item("CertificateNo") = strCertNo
                            rowInvest.Item("Description") = IIf(IsDBNull(rs.Item("DeductionFor")) = True, "", rs.Item("DeductionFor"))
                            rowInvest.Item("SectionID") = IIf(IsDBNull(rs.Item("SectionID")) = True, "", rs.Item("SectionID"))
                            rowInvest.Item("GrossAmount") = Val(IIf(IsDBNull(rs.Item("DeductibleAmount")) = True, 0, rs.Item("DeductibleAmount")))
                            dblGrossTaxableAmt = dblGrossTaxableAmt + Val(IIf(IsDBNull(rs.Item("DeductibleAmount")) = True, 0, rs.Item("DeductibleAmount")))
                            dtPartInvest.Rows.Add(rowInvest)
                        Loop
                    Else
                        ' If the table exists but has no rows for this return, the fallback is the
                        ' same single 80C row used when the table is missing.
                        rowInvest = dtPartInvest.NewRow()
                        rowInvest.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowInvest.Item("AY") = Strings.Left(txtAY.Text, 4)
                        rowInvest.Item("FormType") = "16"
                        rowInvest.Item("DeducteePAN") = strPAN
                        rowInvest.Item("CertificateNo") = strCertNo
                        rowInvest.Item("Description") = "80CCE"
                        rowInvest.Item("SectionID") = "80C"
                        rowInvest.Item("GrossAmount") = Val(IIf(IsDBNull(rsPartB.Item("Ded80CCE")) = True, 0, rsPartB.Item("Ded80CCE")))
                        dblGrossTaxableAmt = dblGrossTaxableAmt + Val(IIf(IsDBNull(rsPartB.Item("Ded80CCE")) = True, 0, rsPartB.Item("Ded80CCE")))
                        dtPartInvest.Rows.Add(rowInvest)
                    End If
                    rs.Close()
                Else
                    Dim rs As MySqlDataReader = Connect.GetReaderMysql(strSQLQueryPartB)
                    If rs.HasRows = True Then
                        Do Until rs.Read = False
                            rowInvest = dtPartInvest.NewRow()
                            rowInvest.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowInvest.Item("AY") = Strings.Left(txtAY.Text, 4)
                            rowInvest.Item("FormType") = "16"
                            rowInvest.Item("DeducteePAN") = strPAN
                            rowInvest.Item("CertificateNo") = strCertNo
                            rowInvest.Item("Description") = IIf(IsDBNull(rs.Item("DeductionFor")) = True, "", rs.Item("DeductionFor"))
                            rowInvest.Item("SectionID") = IIf(IsDBNull(rs.Item("SectionID")) = True, "", rs.Item("SectionID"))
                            rowInvest.Item("GrossAmount") = Val(IIf(IsDBNull(rs.Item("DeductibleAmount")) = True, 0, rs.Item("DeductibleAmount")))
                            dblGrossTaxableAmt = dblGrossTaxableAmt + Val(IIf(IsDBNull(rs.Item("DeductibleAmount")) = True, 0, rs.Item("DeductibleAmount")))
                            dtPartInvest.Rows.Add(rowInvest)
                        Loop
                    Else
                        rowInvest = dtPartInvest.NewRow()
                        rowInvest.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowInvest.Item("AY") = Strings.Left(txtAY.Text, 4)
                        rowInvest.Item("FormType") = "16"
                        rowInvest.Item("DeducteePAN") = strPAN
                        rowInvest.Item("CertificateNo") = strCertNo
                        rowInvest.Item("Description") = "80CCE"
                        rowInvest.Item("SectionID") = "80C"
                        rowInvest.Item("GrossAmount") = Val(IIf(IsDBNull(rsPartB.Item("Ded80CCE")) = True, 0, rsPartB.Item("Ded80CCE")))
                        dblGrossTaxableAmt = dblGrossTaxableAmt + Val(IIf(IsDBNull(rsPartB.Item("Ded80CCE")) = True, 0, rsPartB.Item("Ded80CCE")))
                        dtPartInvest.Rows.Add(rowInvest)
                    End If
                    rs.Close()
                End If
            End If
            Connect.UpdateDataSet("Select * From TDS_TRACES_Form16_Investment_Details", dtPartInvest)

            ' Gross80CCE can only be set once the investment rows have been summed, so the Part B
            ' row is saved here rather than where its other fields were filled. Rounding to 2
            ' places turns 150000.456 into 150000.46.
            rowFDR.Item("Gross80CCE") = Round(dblGrossTaxableAmt, 2)
            ' Only the row created by NewRow on the first pass is still Detached, so the Part B
            ' row is added and saved once. Values written into it on later passes are not passed
            ' to UpdateDataSet again by this method.
            If rowFDR.RowState = DataRowState.Detached Then
                dtPartB.Rows.Add(rowFDR)
                Connect.UpdateDataSet("Select * From TDS_TRACES_Form_16_PartB", dtPartB)
            End If

            '** Form 16 Chapter VI A Deduction Other Than 80C, 80CCC & 80CCD
            Dim dtPartChapVIA As DataTable
            Dim rowChapVIA As DataRow

            ' Like the section 10 and investment deletes, this one is keyed by certificate and
            ' runs only on the first pass.
            strSQLQueryPartB = "Delete From TDS_TRACES_Form16_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Strings.Left(txtAY.Text, 4) & "' And  FormType='16'  And DeducteePAN ='" & strPAN & "' And CertificateNo='" & strCertNo & "'"
            If lngMaxRecNo = 0 Then Connect.RunSql(strSQLQueryPartB)
            strSQLQueryPartB = "Select * From TDS_TRACES_Form16_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Strings.Left(txtAY.Text, 4) & "' And  FormType='16'  And DeducteePAN ='" & strPAN & "' And CertificateNo='" & strCertNo & "'"
            dtPartChapVIA = New DataTable
            dtPartChapVIA = Connect.GetTable(strSQLQueryPartB)

            ' When the Chapter VI-A table is missing, the single DedChapVIA total fills the gross,
            ' qualifying and deductible amounts alike under "Others".
            If CheckTableExist("TDS_AnnualDedOtherChapVIA") = False Then
                rowChapVIA = dtPartChapVIA.NewRow()
                rowChapVIA.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                rowChapVIA.Item("AY") = Strings.Left(txtAY.Text, 4)
                rowChapVIA.Item("FormType") = "16"
                rowChapVIA.Item("DeducteePAN") = strPAN
                rowChapVIA.Item("CertificateNo") = strCertNo
                rowChapVIA.Item("Description") = "Others"
                rowChapVIA.Item("SectionID") = "Others"
                rowChapVIA.Item("GrossAmount") = Val(IIf(IsDBNull(rsPartB.Item("DedChapVIA")) = True, 0, rsPartB.Item("DedChapVIA")))
                rowChapVIA.Item("QualifyingAmt") = Val(IIf(IsDBNull(rsPartB.Item("DedChapVIA")) = True, 0, rsPartB.Item("DedChapVIA")))
                rowChapVIA.Item("DeductibleAmt") = Val(IIf(IsDBNull(rsPartB.Item("DedChapVIA")) = True, 0, rsPartB.Item("DedChapVIA")))
                dtPartChapVIA.Rows.Add(rowChapVIA)
            Else
                ' Reads the other Chapter VI-A deductions for this PAN, year and return type. The
                ' gross, qualifying and deductible amounts are copied separately for each row.
                strSQLQueryPartB = "select * from TDS_AnnualDedOtherChapVIA  where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(bln16IsRevised = True, "Revised", "Original") & "'" & " And  PAN = '" & strPAN & "' And FY ='" & strFY & "'"
                If blnIsMySql = False Then
                    Dim rs As SqlDataReader = Connect.GetReader(strSQLQueryPartB)
                    If rs.HasRows = True Then
                        Do Until rs.Read = False
                            rowChapVIA = dtPartChapVIA.NewRow()
                            rowChapVIA.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowChapVIA.Item("AY") = Strings.Left(txtAY.Text, 4)
                            rowChapVIA.Item("FormType") = "16"
                            rowChapVIA.Item("DeducteePAN") = strPAN
                            rowChapVIA.Item("CertificateNo") = strCertNo
                            rowChapVIA.Item("Description") = IIf(IsDBNull(rs.Item("DeductionFor")) = True, "", rs.Item("DeductionFor"))
                            rowChapVIA.Item("SectionID") = IIf(IsDBNull(rs.Item("SectionID")) = True, "", rs.Item("SectionID"))
                            rowChapVIA.Item("GrossAmount") = Val(IIf(IsDBNull(rs.Item("GrossAmount")) = True, 0, rs.Item("GrossAmount")))
                            rowChapVIA.Item("QualifyingAmt") = Val(IIf(IsDBNull(rs.Item("QualifyingAmount")) = True, 0, rs.Item("QualifyingAmount")))
                            rowChapVIA.Item("DeductibleAmt") = Val(IIf(IsDBNull(rs.Item("DeductibleAmount")) = True, 0, rs.Item("DeductibleAmount")))
                            dtPartChapVIA.Rows.Add(rowChapVIA)
                        Loop
                    Else
                        ' If there are no rows for this return, the fallback is the same single
                        ' "Others" row built from DedChapVIA.
                        rowChapVIA = dtPartChapVIA.NewRow()
                        rowChapVIA.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowChapVIA.Item("AY") = Strings.Left(txtAY.Text, 4)
                        rowChapVIA.Item("FormType") = "16"
                        rowChapVIA.Item("DeducteePAN") = strPAN
                        rowChapVIA.Item("CertificateNo") = strCertNo
                        rowChapVIA.Item("Description") = "Others"
                        rowChapVIA.Item("SectionID") = "Others"
                        rowChapVIA.Item("GrossAmount") = Val(IIf(IsDBNull(rsPartB.Item("DedChapVIA")) = True, 0, rsPartB.Item("DedChapVIA")))
                        rowChapVIA.Item("QualifyingAmt") = Val(IIf(IsDBNull(rsPartB.Item("DedChapVIA")) = True, 0, rsPartB.Item("DedChapVIA")))
                        rowChapVIA.Item("DeductibleAmt") = Val(IIf(IsDBNull(rsPartB.Item("DedChapVIA")) = True, 0, rsPartB.Item("DedChapVIA")))
                        dtPartChapVIA.Rows.Add(rowChapVIA)
                    End If
                    rs.Close()
                Else
                    Dim rs As MySqlDataReader = Connect.GetReaderMysql(strSQLQueryPartB)
                    If rs.HasRows = True Then
                        Do Until rs.Read = False
                            rowChapVIA = dtPartChapVIA.NewRow()
                            rowChapVIA.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowChapVIA.Item("AY") = Strings.Left(txtAY.Text, 4)
                            rowChapVIA.Item("FormType") = "16"
                            rowChapVIA.Item("DeducteePAN") = strPAN
                            rowChapVIA.Item("CertificateNo") = strCertNo
                            rowChapVIA.Item("Description") = IIf(IsDBNull(rs.Item("DeductionFor")) = True, "", rs.Item("DeductionFor"))
                            rowChapVIA.Item("SectionID") = IIf(IsDBNull(rs.Item("SectionID")) = True, "", rs.Item("SectionID"))
                            rowChapVIA.Item("GrossAmount") = Val(IIf(IsDBNull(rs.Item("GrossAmount")) = True, 0, rs.Item("GrossAmount")))
                            rowChapVIA.Item("QualifyingAmt") = Val(IIf(IsDBNull(rs.Item("QualifyingAmount")) = True, 0, rs.Item("QualifyingAmount")))
                            rowChapVIA.Item("DeductibleAmt") = Val(IIf(IsDBNull(rs.Item("DeductibleAmount")) = True, 0, rs.Item("DeductibleAmount")))
                            dtPartChapVIA.Rows.Add(rowChapVIA)
                        Loop
                    Else
                        rowChapVIA = dtPartChapVIA.NewRow()
                        rowChapVIA.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowChapVIA.Item("AY") = Strings.Left(txtAY.Text, 4)
                        rowChapVIA.Item("FormType") = "16"
                        rowChapVIA.Item("DeducteePAN") = strPAN
                        rowChapVIA.Item("CertificateNo") = strCertNo
                        rowChapVIA.Item("Description") = "Others"
                        rowChapVIA.Item("SectionID") = "Others"
                        rowChapVIA.Item("GrossAmount") = Val(IIf(IsDBNull(rsPartB.Item("DedChapVIA")) = True, 0, rsPartB.Item("DedChapVIA")))
                        rowChapVIA.Item("QualifyingAmt") = Val(IIf(IsDBNull(rsPartB.Item("DedChapVIA")) = True, 0, rsPartB.Item("DedChapVIA")))
                        rowChapVIA.Item("DeductibleAmt") = Val(IIf(IsDBNull(rsPartB.Item("DedChapVIA")) = True, 0, rsPartB.Item("DedChapVIA")))
                        dtPartChapVIA.Rows.Add(rowChapVIA)
                    End If
                    rs.Close()
                End If
            End If
            ' An 80CCG row is appended only for a positive amount, after whichever Chapter VI-A
            ' rows were built above. Rounding to 0 places follows Math.Round's default
            ' round-half-to-even rule: 12500.6 gives 12501, while 12500.5 gives 12500.
            If dblDeductible80CCG > 0 Then
                rowChapVIA = dtPartChapVIA.NewRow()
                rowChapVIA.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                rowChapVIA.Item("AY") = Strings.Left(txtAY.Text, 4)
                rowChapVIA.Item("FormType") = "16"
                rowChapVIA.Item("DeducteePAN") = strPAN
                rowChapVIA.Item("CertificateNo") = strCertNo
                rowChapVIA.Item("Description") = "Deduction in respect of investment made under any equity saving scheme"
                rowChapVIA.Item("SectionID") = "80CCG"
                rowChapVIA.Item("GrossAmount") = Round(dblDeductible80CCG, 0)
                rowChapVIA.Item("QualifyingAmt") = Round(dblDeductible80CCG, 0)
                rowChapVIA.Item("DeductibleAmt") = Round(dblDeductible80CCG, 0)
                dtPartChapVIA.Rows.Add(rowChapVIA)
            End If
            ' Saves this pass's Chapter VI-A rows, including any 80CCG row.
            Connect.UpdateDataSet("Select * From TDS_TRACES_Form16_ChapVIA_Details", dtPartChapVIA)

            ' Advancing the index moves to the next transaction row and also switches off the
            ' child-table deletes for all remaining passes.
            lngMaxRecNo = lngMaxRecNo + 1
        Loop
' Normal exit point. The handler resumes here, so the method always ends through this label.
L0:
        Exit Sub
L1:
        ' Any runtime error lands here, whether from a SQL call, a missing column or a short AY
        ' string. The message names the routine and gives Err.Description.
        MsgBox("Error at frmForm16Traces : Import16PARTBNewComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume L0 clears the error state and leaves through the normal exit, so the caller sees
        ' no exception.
        Resume L0
    End Sub

#End Region

End Class
