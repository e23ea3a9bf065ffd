' Rebuilds one employee's Part B certificate and its Chapter VI-A and section 10 detail rows from
' per-year tables whose names are formed from the year in txtAY. The caller passes the PAN or
' name, the certificate number and a TDS figure. The form supplies the assessee number, year, form
' type, place and date. The method first checks whether the employee has a Revised record and then
' reads that return's salary rows. For each row it copies and derives figures into one Part B row,
' and it deletes and rewrites both detail tables. Part B is saved once after the loop, and every
' query has a SQL Server and a MySQL variant chosen by blnIsMySql.
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient


Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the Part B certificate for one employee from the year's Q4 salary annexure. It
    ''' covers the Part B row, its Chapter VI-A details and its section 10 details, each deleted and
    ''' then written again. dblTDSDeducted feeds only BalanceRefund.
    ''' </summary>
    Private Sub Import16PARTBNew(strPAN As String, strEmployeeName As String, strCertNo As String, dblTDSDeducted As Double)

        ' Any runtime error below jumps to L41, which shows the error text and leaves through L40.
        ' Statements that already ran stay in effect, because nothing in this method puts back
        ' rows deleted before the failure. An error after the Part B delete therefore leaves that
        ' certificate without a saved Part B row until the import is run again.
        On Error GoTo L41

        Dim sqlTableBCOLD1 As String, sqlOtherDed10 As String
        Dim sqlChapVI As String, str16SalDetailsOLD As String = "", sqlStr As String
        Dim blnRevised As Boolean


        ' cntRecNo links a salary row to its Chapter VI-A and section 10 detail rows. It is set
        ' from the annexure's ID inside the loop and used as SalDetailSrNo and SalRecNo in the
        ' detail queries.
        Dim cntRecNo As Long, dblTotalNonCashVal As Double = 0
        Dim PrevAy As String
        ' txtAY holds the year chosen in the client list (Load), the year whose Q4 salary annexure
        ' the certificate takes: "2026-2027" reads TDS_AnnualSalaryTDSTransactionNew_2026_2027.
        PrevAy = txtAY.Text
        ' Dashes in the year become underscores, so the name is a valid table name for both
        ' database engines.
        str16SalDetailsOLD = "TDS_AnnualSalaryTDSTransactionNew_" + PrevAy.Replace("-", "_")

        ' The check runs before any delete. When the year has no annexure, the existing
        ' certificate rows are left as they are and only the message is shown.
        If Not TaxPro_TDS.CheckTableExist(str16SalDetailsOLD) Then
            MsgBox("No data found for Form 24Q - Quarter-4 for AY present in Form 16")
            Exit Sub
        End If
        ' The annexure's columns are read below under the 24Q names (as the computation route takes them).
        str16SalDetailsOLD = "(Select AssesseeNo, ReturnType, UpdationMode, EmployeeName, PAN, OptedNewRegime, ID As SrNo, SalaryAndAllow As SalaryA, Perquisites As SalaryB, " &
            "ProfitInLieu As SalaryC, PrevEmplrTaxableAmt As PrevEmplrTaxableIncome, TravelConcession10Of5, Gratuity10of10, CommutedPension10of10A, LeaveEncashment10Of10AA, " &
            "HRA10of13A, OtherSplAllow10of14, OtherSection10Exempt, Allow10, StandDeduction16ia As Ded16ia, EntertainmentTax As Ded16ii, ProfTax As Ded16iii, " &
            "COALESCE(EntertainmentTax,0)+COALESCE(ProfTax,0)+COALESCE(StandDeduction16ia,0) As TotalDed16, TotalSalaryIncome As IncomeChargeableSalary, HPIncome As HousePropertyIncome, " &
            "OtherIncome, GrossTotalIncome As GrossIncome, Ded80CCE As Ded80CCEAdmissible, TotalChapVIADeduction As TotalDedVIA, TotalTaxableIncome, TaxOnIncome As IncomeTax, " &
            "Rebate87A, Surcharge, EduCess, Relief89, TotalTaxPayable As NetTaxPayable, TDSCurrEmployer As CurrEmplrTDS, OtherTDSTCS, TDSPrevEmployer As PrevEmplrTDS From " & str16SalDetailsOLD & ") T"

        ' FormType is part of the key of all three certificate tables, so one certificate number
        ' can hold separate Manual, 24Q and Corporate rows side by side. The checked radio button
        ' decides which of them is deleted and rebuilt.
        Dim strFormType = ""
        If radManual.Checked = True Then
            strFormType = "16New-Manual"
        ElseIf rad24Q.Checked = True Then
            strFormType = "16New-24Q"
        ElseIf radComputation.Checked = True Then
            strFormType = "16New-Corporate"
        End If

        ' Single quotes are doubled before these values go into SQL text, so a name such as
        ' D'Souza stays a single literal. The rows written later store the raw values, because
        ' DataRow fields need no escaping.
        Dim strPANSql As String = Replace(strPAN, "'", "''")
        Dim strEmployeeNameSql As String = Replace(strEmployeeName, "'", "''")
        Dim strCertNoSql As String = Replace(strCertNo, "'", "''")

        ' The Part B row for this key is removed first, so the select that follows normally
        ' returns an empty table and the loop builds a fresh row. The key is the assessee number,
        ' the first four characters of the year ("2026-2027" gives "2026"), the certificate number
        ' and the form type.
        sqlStr = "Delete From TDS_TRACES_Form_16New_PartB Where AssesseeNo =" & lblAssesseeNo.Text &
        " And AY ='" & Strings.Left(txtAY.Text, 4) & "' And CertificateNo='" & strCertNoSql & "' And FormType = '" & strFormType & "' "
        Call Connect.RunSql(sqlStr)

        sqlTableBCOLD1 = "Select * From TDS_TRACES_Form_16New_PartB Where AssesseeNo =" & lblAssesseeNo.Text &
        " And AY ='" & Strings.Left(txtAY.Text, 4) & "' And CertificateNo='" & strCertNoSql & "' And FormType = '" & strFormType & "'"

        Dim daTableBCNEW1 As DataTable
        Dim rowTableBCNEW1 As DataRow

        ' This table supplies the Part B columns for the new row. It is handed back to
        ' Connect.UpdateDataSet with the same select text after the loop.
        daTableBCNEW1 = Connect.GetTable(sqlTableBCOLD1)


        ' This first query only asks whether the employee has any Revised record. Placeholder PAN
        ' values and an empty PAN cannot identify an employee, so the trimmed employee name is
        ' matched instead. A row counts here only when UpdationMode is neither 'Delete' nor empty,
        ' and a null counts as empty through Isnull or Ifnull.
        If strPAN = "PANAPPLIED" Or strPAN = "PANNOTAVBL" Or strPAN = "PANINVALID" Or strPAN = "" Then
            ' The two branches differ only in the null function: Isnull for SQL Server and Ifnull
            ' for MySQL. Keep the pair in step when the filter changes.
            If blnIsMySql = False Then
                sqlStr = "Select * From " + str16SalDetailsOLD + "  where AssesseeNo = " & lblAssesseeNo.Text _
                    & " And Isnull(UpdationMode,'') Not IN ('Delete','')  " _
                    & " And ReturnType = 'Revised' And LTRIM(RTRIM(EmployeeName)) ='" & strEmployeeNameSql & "'"
            Else
                sqlStr = "Select * From " + str16SalDetailsOLD + "  where AssesseeNo = " & lblAssesseeNo.Text _
                    & " And Ifnull(UpdationMode,'') Not IN ('Delete','')  " _
                    & " And ReturnType = 'Revised' And LTRIM(RTRIM(EmployeeName)) ='" & strEmployeeNameSql & "'"
            End If
        Else
            If blnIsMySql = False Then
                sqlStr = "Select * From " + str16SalDetailsOLD + "  where AssesseeNo = " & lblAssesseeNo.Text _
                    & " And Isnull(UpdationMode,'') Not IN ('Delete','')  " _
                    & " And ReturnType = 'Revised' And LTRIM(RTRIM(PAN ))='" & strPANSql & "'"
            Else
                sqlStr = "Select * From " + str16SalDetailsOLD + "  where AssesseeNo = " & lblAssesseeNo.Text _
                    & " And Ifnull(UpdationMode,'') Not IN ('Delete','')  " _
                    & " And ReturnType = 'Revised' And LTRIM(RTRIM(PAN ))='" & strPANSql & "'"
            End If
        End If
        ' Only the presence of rows matters, so the reader is closed without reading. blnRevised
        ' then picks the ReturnType for every later query against the annexure and both detail
        ' tables. When a Revised record exists it replaces the Original one throughout.
        If blnIsMySql = False Then
            Dim sdr1 As SqlDataReader
            sdr1 = Connect.GetReader(sqlStr)

            If sdr1.HasRows Then
                blnRevised = True
            Else
                blnRevised = False
            End If
            sdr1.Close()
        Else
            Dim sdr1 As MySqlDataReader
            sdr1 = Connect.GetReaderMysql(sqlStr)

            If sdr1.HasRows Then
                blnRevised = True
            Else
                blnRevised = False
            End If
            sdr1.Close()
        End If

        Dim dtCN As DataTable
        dtCN = New DataTable
        Dim recNo As Long = 0
        Dim rowCN As DataRow



        ' This second query fetches the rows that are actually imported, from the return chosen
        ' above. Unlike the first query, it keeps rows whose UpdationMode is empty or null and
        ' excludes only 'Delete'. For the Original return this means rows never marked for update
        ' still come through.
        If strPAN = "PANAPPLIED" Or strPAN = "PANNOTAVBL" Or strPAN = "PANINVALID" Or strPAN = "" Then
            If blnIsMySql = False Then
                sqlStr = "Select * From " + str16SalDetailsOLD + "  where AssesseeNo = " & lblAssesseeNo.Text _
                    & " And Isnull(UpdationMode,'') Not IN ('Delete')  " _
                    & " And ReturnType = '" + IIf(blnRevised, "Revised", "Original") + "' And Ltrim(Rtrim(EmployeeName)) ='" & strEmployeeNameSql & "'"

            Else
                sqlStr = "Select * From " + str16SalDetailsOLD + "  where AssesseeNo = " & lblAssesseeNo.Text _
                    & " And Ifnull(UpdationMode,'') Not IN ('Delete')  " _
                    & " And ReturnType = '" + IIf(blnRevised, "Revised", "Original") + "' And Ltrim(Rtrim(EmployeeName)) ='" & strEmployeeNameSql & "'"

            End If
        Else
            If blnIsMySql = False Then
                sqlStr = "Select * From " + str16SalDetailsOLD + " where AssesseeNo = " & lblAssesseeNo.Text _
                    & " And Isnull(UpdationMode,'') Not IN ('Delete')  " _
                    & " And ReturnType = '" + IIf(blnRevised, "Revised", "Original") + "' And LTrim(RTrim(PAN)) ='" & strPANSql & "'"

            Else
                sqlStr = "Select * From " + str16SalDetailsOLD + " where AssesseeNo = " & lblAssesseeNo.Text _
                    & " And Ifnull(UpdationMode,'') Not IN ('Delete')  " _
                    & " And ReturnType = '" + IIf(blnRevised, "Revised", "Original") + "' And LTrim(RTrim(PAN)) ='" & strPANSql & "'"
            End If
        End If

        ' Every returned row is processed in turn. When there are several, they all write into the
        ' same Part B row, so a later row's figures replace an earlier one's.
        dtCN = Connect.GetTable(sqlStr)


        ' If no rows come back, the loop body never runs and neither detail table is touched. The
        ' empty Part B table is then saved, which leaves the certificate with no Part B row after
        ' the earlier delete.
        Do While recNo < dtCN.Rows.Count
            rowCN = dtCN.Rows(recNo)

            ' These three totals collect Chapter VI-A sections that have no dedicated Part B
            ' column. They restart at zero for each salary row.
            Dim dblOtherChViadedqualifyingamt As Double = 0
            Dim dblOtherChViaDedAmount As Double = 0
            Dim dblOtherChaviaGrossAmtDed As Double = 0
            Dim dblOtherChaviaDedmainAmount As Double = 0

            ' The first pass creates a detached row, and the first pass also adds it to the table
            ' near the end of the loop. Later passes find that row at index 0 and overwrite its
            ' fields.
            If daTableBCNEW1.Rows.Count = 0 Then
                rowTableBCNEW1 = daTableBCNEW1.NewRow
            Else
                rowTableBCNEW1 = daTableBCNEW1.Rows(0)
            End If

            ' The detail tables key their rows to the salary record's position, which is one less
            ' than the annexure's ID. For example, ID 5 matches SalDetailSrNo and SalRecNo 4, and
            ' a null ID gives -1.
            cntRecNo = Val(IIf(IsDBNull(rowCN("SrNo")), 0, rowCN("SrNo"))) - 1

            ' The key columns take the same values used in the delete and select above, so the
            ' saved row lands under that same key.
            rowTableBCNEW1.Item("AY") = Strings.Left(txtAY.Text, 4)
            rowTableBCNEW1.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowTableBCNEW1.Item("FormType") = strFormType

            rowTableBCNEW1.Item("CertificateNo") = strCertNo
            ' The PAN from the salary row is cut to ten characters, and a null PAN is stored as an
            ' empty string.
            rowTableBCNEW1.Item("EmployeePAN") = Strings.Left(IIf(IsDBNull(rowCN("PAN")), "", rowCN("PAN")), 10)

            ' The regime flag is copied only when both the annexure and the Part B table have the
            ' column. The year test compares strings, and "2025-2026" >= "2024-2025" holds because
            ' the digits compare left to right. From that year on the flag is inverted: N becomes
            ' Y, and every other value, null included, becomes N. Before that year the value is
            ' copied unchanged.
            If dtCN.Columns.Contains("OptedNewRegime") And daTableBCNEW1.Columns.Contains("OptedNewRegime") Then
                If (txtAY.Text >= "2024-2025") Then
                    If rowCN("OptedNewRegime").ToString = "N" Then
                        rowTableBCNEW1.Item("OptedNewRegime") = "Y"
                    Else
                        rowTableBCNEW1.Item("OptedNewRegime") = "N"
                    End If
                Else
                    rowTableBCNEW1.Item("OptedNewRegime") = rowCN("OptedNewRegime").ToString
                End If
            End If

            Dim strPAN1 As String = Trim(Strings.Left(IIf(IsDBNull(rowCN("PAN")), "", rowCN("PAN")), 10))
            ' Each amount follows the same pattern: a null becomes 0, and Val turns the value into
            ' a Double before it is stored.
            rowTableBCNEW1.Item("SalaryA") = Val(IIf(IsDBNull(rowCN("SalaryA")), 0, rowCN("SalaryA")))
            rowTableBCNEW1.Item("SalaryB") = Val(IIf(IsDBNull(rowCN("SalaryB")), 0, rowCN("SalaryB")))
            rowTableBCNEW1.Item("SalaryC") = Val(IIf(IsDBNull(rowCN("SalaryC")), 0, rowCN("SalaryC")))
            ' Gross salary is recomputed as the sum of the three parts rather than read from the
            ' annexure. For example, 500000 + 20000 + 0 gives 520000.
            rowTableBCNEW1.Item("TotalGrossSalary") = Val(IIf(IsDBNull(rowCN("SalaryA")), 0, rowCN("SalaryA"))) _
            + Val(IIf(IsDBNull(rowCN("SalaryB")), 0, rowCN("SalaryB"))) _
            + Val(IIf(IsDBNull(rowCN("SalaryC")), 0, rowCN("SalaryC")))

            rowTableBCNEW1.Item("PreviousEmployerTaxableSal") = Val(IIf(IsDBNull(rowCN("PrevEmplrTaxableIncome")), 0, rowCN("PrevEmplrTaxableIncome")))

            rowTableBCNEW1.Item("TravelConcession10Of5") = Val(IIf(IsDBNull(rowCN("TravelConcession10Of5")), 0, rowCN("TravelConcession10Of5")))

            rowTableBCNEW1.Item("Gratuity10of10") = Val(IIf(IsDBNull(rowCN("Gratuity10of10")), 0, rowCN("Gratuity10of10")))
            rowTableBCNEW1.Item("CommutedPension10of10A") = Val(IIf(IsDBNull(rowCN("CommutedPension10of10A")), 0, rowCN("CommutedPension10of10A")))
            rowTableBCNEW1.Item("LeaveEncashment10Of10AA") = Val(IIf(IsDBNull(rowCN("LeaveEncashment10Of10AA")), 0, rowCN("LeaveEncashment10Of10AA")))
            rowTableBCNEW1.Item("HRA10of13A") = Val(IIf(IsDBNull(rowCN("HRA10of13A")), 0, rowCN("HRA10of13A")))
            rowTableBCNEW1.Item("OtherSplAllow10of14") = Val(IIf(IsDBNull(rowCN("OtherSplAllow10of14")), 0, rowCN("OtherSplAllow10of14")))

            rowTableBCNEW1.Item("OtherSection10Exempt") = Val(IIf(IsDBNull(rowCN("OtherSection10Exempt")), 0, rowCN("OtherSection10Exempt")))

            'Add in next remark Date : 26/Aug/2021
            rowTableBCNEW1.Item("Deduction10") = Val(IIf(IsDBNull(rowCN("Allow10")), 0, rowCN("Allow10")))

            ' Salary after section 10 is gross minus Allow10, the annexure's total exemption. With
            ' gross 520000 and Allow10 40000 it is 480000. The individual section 10 columns above
            ' are only copied and do not enter this figure.
            rowTableBCNEW1.Item("CurrEmployerSalaryAfterUnderSec10Ded") = Val(IIf(IsDBNull(rowCN("SalaryA")), 0, rowCN("SalaryA"))) _
                + Val(IIf(IsDBNull(rowCN("SalaryB")), 0, rowCN("SalaryB"))) _
                + Val(IIf(IsDBNull(rowCN("SalaryC")), 0, rowCN("SalaryC"))) _
                - Val(IIf(IsDBNull(rowCN("Allow10")), 0, rowCN("Allow10")))

            ' The three section 16 items are copied one by one. Total16Deduction comes from the
            ' annexure's COALESCE sum, so a null item also counts as 0 in the total.
            rowTableBCNEW1.Item("StandardDeduction") = Val(IIf(IsDBNull(rowCN("Ded16ia")), 0, rowCN("Ded16ia")))
            rowTableBCNEW1.Item("EntertainmentAllowance") = Val(IIf(IsDBNull(rowCN("Ded16ii")), 0, rowCN("Ded16ii")))

            rowTableBCNEW1.Item("ProfTax") = Val(IIf(IsDBNull(rowCN("Ded16iii")), 0, rowCN("Ded16iii")))
            rowTableBCNEW1.Item("Total16Deduction") = Val(IIf(IsDBNull(rowCN("TotalDed16")), 0, rowCN("TotalDed16")))

            ' IncomeChargeableToSalary and GrossTotalIncome are taken as stored, not recomputed
            ' from the figures above. Changing an input column here does not change them.
            rowTableBCNEW1.Item("IncomeChargeableToSalary") = Val(IIf(IsDBNull(rowCN("IncomeChargeableSalary")), 0, rowCN("IncomeChargeableSalary")))
            rowTableBCNEW1.Item("TotalHPIncome") = Val(IIf(IsDBNull(rowCN("HousePropertyIncome")), 0, rowCN("HousePropertyIncome")))
            rowTableBCNEW1.Item("TotalOtherIncome") = Val(IIf(IsDBNull(rowCN("OtherIncome")), 0, rowCN("OtherIncome")))
            ' TotalOtherSourceIncome adds house property income and other income. For example,
            ' 10000 and 25000 give 35000.
            rowTableBCNEW1.Item("TotalOtherSourceIncome") = Val(IIf(IsDBNull(rowCN("HousePropertyIncome")), 0, rowCN("HousePropertyIncome"))) _
                    + Val(IIf(IsDBNull(rowCN("OtherIncome")), 0, rowCN("OtherIncome")))
            rowTableBCNEW1.Item("GrossTotalIncome") = Val(IIf(IsDBNull(rowCN("GrossIncome")), 0, rowCN("GrossIncome")))

            '----------------------------Chap And VI-----------------------------------------
            sqlStr = "Delete From TDS_TRACES_Form16New_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text _
                    & " And AY ='" & Strings.Left(txtAY.Text, 4) & "'  And FormType ='" + strFormType + "' And CertificateNo='" & strCertNoSql & "'"
            ' Deleting inside the loop gives each pass an empty detail set for this certificate
            ' before its own rows are added.
            Call Connect.RunSql(sqlStr)

            sqlChapVI = "Select * From TDS_TRACES_Form16New_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text _
                    & " And AY ='" & Strings.Left(txtAY.Text, 4) & "'  And FormType ='" + strFormType + "' And CertificateNo='" & strCertNoSql & "'"

            Dim daChapVI As New DataTable
            ' The select after the delete returns an empty table that still carries the detail
            ' columns. Rows are added to it and saved with this same select text.
            daChapVI = Connect.GetTable(sqlChapVI)

            Dim rowChapVI As DataRow

            ' The detail table name follows the annexure's pattern, so "2026-2027" gives
            ' TDS_ChapVIDetails_2026_2027.
            Dim strChapVISec As String = "TDS_ChapVIDetails_" + PrevAy.Replace("-", "_")
            ' Without the year's Chapter VI-A detail table, the summary figures are split
            ' instead. Ded80CCEAdmissible fills both 80C and 80CCE, and the rest becomes a single
            ' OTHERS row. For example, TotalDedVIA 200000 with Ded80CCEAdmissible 150000 gives
            ' 150000 under 80C and 80CCE and 50000 as Other.
            If Not TaxPro_TDS.CheckTableExist(strChapVISec) Then
                rowTableBCNEW1.Item("80CGross") = Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible")))
                rowTableBCNEW1.Item("80CDeductible") = Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible")))

                rowTableBCNEW1.Item("80CCEGross") = Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible")))
                rowTableBCNEW1.Item("80CCEDeductible") = Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible")))

                rowTableBCNEW1.Item("OtherChapVIAGross") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))

                rowTableBCNEW1.Item("OtherChapVIAQualifying") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))

                rowTableBCNEW1.Item("OtherChapVIADeductible") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))

                ' One OTHERS row stands for every deduction except 80C. Its gross, qualifying and
                ' deductible amounts are equal, because the annexure gives only one figure for
                ' them.
                rowChapVI = daChapVI.NewRow()
                rowChapVI("AssesseeNo") = Val(lblAssesseeNo.Text)
                rowChapVI("AY") = Strings.Left(txtAY.Text, 4)
                rowChapVI("FormType") = strFormType
                ' DeducteePAN stores the PAN as passed in, including a placeholder value, not the
                ' PAN read from the salary row.
                rowChapVI("DeducteePAN") = strPAN
                rowChapVI("CertificateNo") = strCertNo
                rowChapVI("Description") = "Other Deduction under Chapter VIA"
                rowChapVI("SectionID") = "OTHERS"
                rowChapVI("GrossAmount") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))
                rowChapVI("QualifyingAmt") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))
                rowChapVI("DeductibleAmt") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))
                daChapVI.Rows.Add(rowChapVI)
            Else
                ' Detail rows are matched by assessee, chosen return type, salary record position
                ' and ModuleName 'ETDS'. Only rows with a positive gross or deductible amount
                ' count, so a row with both at 0 or null is ignored.
                If blnIsMySql = False Then
                    sqlStr = "select * from " + strChapVISec + "  where AssesseeNo = " & lblAssesseeNo.Text _
                     & " And ReturnType = '" + IIf(blnRevised, "Revised", "Original") + "'" _
                     & " And  SalDetailSrNo = " + CStr(cntRecNo) + " And ModuleName='ETDS' And (Isnull(GrossAmount,0) > 0 Or Isnull(DeductibleAmount,0) > 0)"
                Else
                    sqlStr = "select * from " + strChapVISec + "  where AssesseeNo = " & lblAssesseeNo.Text _
                     & " And ReturnType = '" + IIf(blnRevised, "Revised", "Original") + "'" _
                     & " And  SalDetailSrNo = " + CStr(cntRecNo) + " And ModuleName='ETDS' And (Ifnull(GrossAmount,0) > 0 Or Ifnull(DeductibleAmount,0) > 0)"
                End If

                If blnIsMySql = False Then
                    Dim sdr1 As SqlDataReader
                    sdr1 = Connect.GetReader(sqlStr)

                    ' The table exists but holds nothing usable for this salary row, so the same
                    ' split is used as when the table is missing.
                    If sdr1.HasRows = False Then
                        rowTableBCNEW1.Item("80CGross") = Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible")))
                        rowTableBCNEW1.Item("80CDeductible") = Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible")))

                        rowTableBCNEW1.Item("80CCEGross") = Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible")))
                        rowTableBCNEW1.Item("80CCEDeductible") = Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible")))

                        rowTableBCNEW1.Item("OtherChapVIAGross") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))

                        rowTableBCNEW1.Item("OtherChapVIAQualifying") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))

                        rowTableBCNEW1.Item("OtherChapVIADeductible") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))

                        rowChapVI = daChapVI.NewRow()
                        rowChapVI("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowChapVI("AY") = Strings.Left(txtAY.Text, 4)
                        rowChapVI("FormType") = strFormType
                        rowChapVI("DeducteePAN") = strPAN
                        rowChapVI("CertificateNo") = strCertNo
                        rowChapVI("Description") = "Other Deduction under Chapter VIA"
                        rowChapVI("SectionID") = "OTHERS"
                        rowChapVI("GrossAmount") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))
                        rowChapVI("QualifyingAmt") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))
                        rowChapVI("DeductibleAmt") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))
                        daChapVI.Rows.Add(rowChapVI)
                    Else
                        ' These totals build the 80CCE figures from the 80C, 80CCC and 80CCD(1)
                        ' rows only. 80CCD(1B), 80CCD(2) and the other sections stay out of them.
                        Dim dblTot80CCEgrossAmt As Double = 0
                        Dim dblTot80CCEdeductAmt As Double = 0

                        While sdr1.Read
                            ' Section IDs are compared in upper case, so '80c' matches '80C'. A
                            ' null SectionID becomes empty and falls to Case Else.
                            Select Case IIf(IsDBNull(sdr1("SectionID")), "", sdr1("SectionID")).ToString.ToUpper
                                ' A section's own columns are overwritten by each matching row.
                                ' Two 80C rows leave the second row's amounts in 80CGross, while
                                ' the 80CCE totals add both.
                                Case "80C"
                                    rowTableBCNEW1.Item("80CGross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80CDeductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                    dblTot80CCEgrossAmt = dblTot80CCEgrossAmt + Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    dblTot80CCEdeductAmt = dblTot80CCEdeductAmt + Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                Case "80CCC"
                                    rowTableBCNEW1.Item("80CCCGross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80CCCDeductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                    dblTot80CCEgrossAmt = dblTot80CCEgrossAmt + Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    dblTot80CCEdeductAmt = dblTot80CCEdeductAmt + Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                Case "80CCD(1)"
                                    rowTableBCNEW1.Item("80CCD1Gross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80CCD1Deductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                    dblTot80CCEgrossAmt = dblTot80CCEgrossAmt + Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    dblTot80CCEdeductAmt = dblTot80CCEdeductAmt + Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                ' An 80CCE row from the detail table is ignored. The 80CCE columns
                                ' are set from the running totals after the loop, so a stored
                                ' figure would not survive anyway.
                                Case "80CCE"

                                Case "80CCD(1B)"
                                    rowTableBCNEW1.Item("80CCD1BGross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80CCD1BDeductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))


                                Case "80CCD(2)"
                                    rowTableBCNEW1.Item("80CCD2Gross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80CCD2Deductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                Case "80D"
                                    rowTableBCNEW1.Item("80DGross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80DDeductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                Case "80E"
                                    rowTableBCNEW1.Item("80EGross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80EDeductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                ' In this switch only 80G and 80TTA carry a qualifying amount into
                                ' Part B. For the other named sections the QualifyingAmount column
                                ' is not read.
                                Case "80G"
                                    rowTableBCNEW1.Item("80GGross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80GQualifying") = Val(IIf(IsDBNull(sdr1("QualifyingAmount")), 0, sdr1("QualifyingAmount")))
                                    rowTableBCNEW1.Item("80GDeductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                Case "80TTA"
                                    rowTableBCNEW1.Item("80TTAGross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80TTAQualifying") = Val(IIf(IsDBNull(sdr1("QualifyingAmount")), 0, sdr1("QualifyingAmount")))
                                    rowTableBCNEW1.Item("80TTADeductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                ' Any section not listed above becomes its own detail row and also
                                ' adds to the three Other totals. OtherChapVIAGross therefore
                                ' equals the sum of GrossAmount over the rows added here.
                                Case Else
                                    dblOtherChaviaGrossAmtDed = dblOtherChaviaGrossAmtDed + Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    dblOtherChViaDedAmount = dblOtherChViaDedAmount + Val(IIf(IsDBNull(sdr1("QualifyingAmount")), 0, sdr1("QualifyingAmount")))

                                    dblOtherChaviaDedmainAmount = dblOtherChaviaDedmainAmount + Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))


                                    rowChapVI = daChapVI.NewRow()
                                    rowChapVI("AssesseeNo") = Val(lblAssesseeNo.Text)
                                    rowChapVI("AY") = Strings.Left(txtAY.Text, 4)
                                    rowChapVI("FormType") = strFormType
                                    rowChapVI("DeducteePAN") = strPAN
                                    rowChapVI("CertificateNo") = strCertNo
                                    rowChapVI("Description") = IIf(IsDBNull(sdr1("DeductionFor")), "", sdr1("DeductionFor"))
                                    rowChapVI("SectionID") = IIf(IsDBNull(sdr1("SectionID")), "", sdr1("SectionID"))
                                    rowChapVI("GrossAmount") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowChapVI("QualifyingAmt") = Val(IIf(IsDBNull(sdr1("QualifyingAmount")), 0, sdr1("QualifyingAmount")))
                                    rowChapVI("DeductibleAmt") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))
                                    daChapVI.Rows.Add(rowChapVI)

                            End Select
                        End While
                        ' Totals are rounded to two decimals once every row has been read. For
                        ' example, 80C 120000, 80CCC 20000 and 80CCD(1) 30000 give 80CCEGross
                        ' 170000.
                        rowTableBCNEW1.Item("OtherChapVIAGross") = Math.Round(dblOtherChaviaGrossAmtDed, 2)
                        rowTableBCNEW1.Item("OtherChapVIAQualifying") = Math.Round(dblOtherChViaDedAmount, 2)
                        rowTableBCNEW1.Item("OtherChapVIADeductible") = Math.Round(dblOtherChaviaDedmainAmount, 2)
                        rowTableBCNEW1.Item("80CCEGross") = Math.Round(dblTot80CCEgrossAmt, 2)
                        rowTableBCNEW1.Item("80CCEDeductible") = Math.Round(dblTot80CCEdeductAmt, 2)

                    End If
                    sdr1.Close()
                Else
                    ' The MySQL branch repeats the SQL Server logic line for line with a
                    ' MySqlDataReader. A change to one branch must be made in the other as well.
                    Dim sdr1 As MySqlDataReader
                    sdr1 = Connect.GetReaderMysql(sqlStr)

                    If sdr1.HasRows = False Then
                        rowTableBCNEW1.Item("80CGross") = Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible")))
                        rowTableBCNEW1.Item("80CDeductible") = Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible")))

                        rowTableBCNEW1.Item("80CCEGross") = Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible")))
                        rowTableBCNEW1.Item("80CCEDeductible") = Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible")))

                        rowTableBCNEW1.Item("OtherChapVIAGross") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))

                        rowTableBCNEW1.Item("OtherChapVIAQualifying") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))

                        rowTableBCNEW1.Item("OtherChapVIADeductible") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))

                        rowChapVI = daChapVI.NewRow()
                        rowChapVI("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowChapVI("AY") = Strings.Left(txtAY.Text, 4)
                        rowChapVI("FormType") = strFormType
                        rowChapVI("DeducteePAN") = strPAN
                        rowChapVI("CertificateNo") = strCertNo
                        rowChapVI("Description") = "Other Deduction under Chapter VIA"
                        rowChapVI("SectionID") = "OTHERS"
                        rowChapVI("GrossAmount") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))
                        rowChapVI("QualifyingAmt") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))
                        rowChapVI("DeductibleAmt") = (Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA"))) - Val(IIf(IsDBNull(rowCN("Ded80CCEAdmissible")), 0, rowCN("Ded80CCEAdmissible"))))
                        daChapVI.Rows.Add(rowChapVI)
                    Else
                        ' These totals start at zero inside this branch, so they only ever hold
                        ' the 80C, 80CCC and 80CCD(1) amounts from the current salary row.
                        Dim dblTot80CCEgrossAmt As Double = 0
                        Dim dblTot80CCEdeductAmt As Double = 0

                        While sdr1.Read
                            Select Case IIf(IsDBNull(sdr1("SectionID")), "", sdr1("SectionID")).ToString.ToUpper
                                Case "80C"
                                    rowTableBCNEW1.Item("80CGross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80CDeductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                    dblTot80CCEgrossAmt = dblTot80CCEgrossAmt + Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    dblTot80CCEdeductAmt = dblTot80CCEdeductAmt + Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                Case "80CCC"
                                    rowTableBCNEW1.Item("80CCCGross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80CCCDeductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                    dblTot80CCEgrossAmt = dblTot80CCEgrossAmt + Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    dblTot80CCEdeductAmt = dblTot80CCEdeductAmt + Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                Case "80CCD(1)"
                                    rowTableBCNEW1.Item("80CCD1Gross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80CCD1Deductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                    dblTot80CCEgrossAmt = dblTot80CCEgrossAmt + Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    dblTot80CCEdeductAmt = dblTot80CCEdeductAmt + Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                Case "80CCE"

                                Case "80CCD(1B)"
                                    rowTableBCNEW1.Item("80CCD1BGross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80CCD1BDeductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))


                                Case "80CCD(2)"
                                    rowTableBCNEW1.Item("80CCD2Gross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80CCD2Deductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                Case "80D"
                                    rowTableBCNEW1.Item("80DGross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80DDeductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                Case "80E"
                                    rowTableBCNEW1.Item("80EGross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80EDeductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                Case "80G"
                                    rowTableBCNEW1.Item("80GGross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80GQualifying") = Val(IIf(IsDBNull(sdr1("QualifyingAmount")), 0, sdr1("QualifyingAmount")))
                                    rowTableBCNEW1.Item("80GDeductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                Case "80TTA"
                                    rowTableBCNEW1.Item("80TTAGross") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowTableBCNEW1.Item("80TTAQualifying") = Val(IIf(IsDBNull(sdr1("QualifyingAmount")), 0, sdr1("QualifyingAmount")))
                                    rowTableBCNEW1.Item("80TTADeductible") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))

                                Case Else
                                    dblOtherChaviaGrossAmtDed = dblOtherChaviaGrossAmtDed + Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    dblOtherChViaDedAmount = dblOtherChViaDedAmount + Val(IIf(IsDBNull(sdr1("QualifyingAmount")), 0, sdr1("QualifyingAmount")))

                                    dblOtherChaviaDedmainAmount = dblOtherChaviaDedmainAmount + Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))


                                    rowChapVI = daChapVI.NewRow()
                                    rowChapVI("AssesseeNo") = Val(lblAssesseeNo.Text)
                                    rowChapVI("AY") = Strings.Left(txtAY.Text, 4)
                                    rowChapVI("FormType") = strFormType
                                    rowChapVI("DeducteePAN") = strPAN
                                    rowChapVI("CertificateNo") = strCertNo
                                    rowChapVI("Description") = IIf(IsDBNull(sdr1("DeductionFor")), "", sdr1("DeductionFor"))
                                    rowChapVI("SectionID") = IIf(IsDBNull(sdr1("SectionID")), "", sdr1("SectionID"))
                                    rowChapVI("GrossAmount") = Val(IIf(IsDBNull(sdr1("GrossAmount")), 0, sdr1("GrossAmount")))
                                    rowChapVI("QualifyingAmt") = Val(IIf(IsDBNull(sdr1("QualifyingAmount")), 0, sdr1("QualifyingAmount")))
                                    rowChapVI("DeductibleAmt") = Val(IIf(IsDBNull(sdr1("DeductibleAmount")), 0, sdr1("DeductibleAmount")))
                                    daChapVI.Rows.Add(rowChapVI)

                            End Select
                        End While
                        rowTableBCNEW1.Item("OtherChapVIAGross") = Math.Round(dblOtherChaviaGrossAmtDed, 2)
                        rowTableBCNEW1.Item("OtherChapVIAQualifying") = Math.Round(dblOtherChViaDedAmount, 2)
                        rowTableBCNEW1.Item("OtherChapVIADeductible") = Math.Round(dblOtherChaviaDedmainAmount, 2)
                        rowTableBCNEW1.Item("80CCEGross") = Math.Round(dblTot80CCEgrossAmt, 2)
                        rowTableBCNEW1.Item("80CCEDeductible") = Math.Round(dblTot80CCEdeductAmt, 2)

                    End If
                    sdr1.Close()
                End If
            End If

            ' The aggregate is read from the annexure's TotalDedVIA, not summed from the detail
            ' rows written above. The two figures are not tied together by this code.
            rowTableBCNEW1.Item("AggregateChapVIADeduction") = Val(IIf(IsDBNull(rowCN("TotalDedVIA")), 0, rowCN("TotalDedVIA")))

            rowTableBCNEW1.Item("TotalTaxableIncome") = Val(IIf(IsDBNull(rowCN("TotalTaxableIncome")), 0, rowCN("TotalTaxableIncome")))

            'Add in Next Remarks Date : 26/Aug/2021
            rowTableBCNEW1.Item("TaxOnTotalIncome") = Val(IIf(IsDBNull(rowCN("IncomeTax")), 0, rowCN("IncomeTax")))
            rowTableBCNEW1.Item("Rebate87A") = Val(IIf(IsDBNull(rowCN("Rebate87A")), 0, rowCN("Rebate87A")))
            rowTableBCNEW1.Item("Surcharge") = Val(IIf(IsDBNull(rowCN("Surcharge")), 0, rowCN("Surcharge")))
            rowTableBCNEW1.Item("EduCess") = Val(IIf(IsDBNull(rowCN("EduCess")), 0, rowCN("EduCess")))


            ' TaxPayable is rebuilt as tax minus rebate plus surcharge plus cess, so 60000 - 0 + 0
            ' + 2400 gives 62400. BalanceTaxPayable below is read from NetTaxPayable and is not
            ' derived from TaxPayable and Relief89.
            rowTableBCNEW1.Item("TaxPayable") = Val(IIf(IsDBNull(rowCN("IncomeTax")), 0, rowCN("IncomeTax"))) _
             - Val(IIf(IsDBNull(rowCN("Rebate87A")), 0, rowCN("Rebate87A"))) _
             + Val(IIf(IsDBNull(rowCN("Surcharge")), 0, rowCN("Surcharge"))) _
             + Val(IIf(IsDBNull(rowCN("EduCess")), 0, rowCN("EduCess")))

            rowTableBCNEW1.Item("Relief89") = Val(IIf(IsDBNull(rowCN("Relief89")), 0, rowCN("Relief89")))
            rowTableBCNEW1.Item("BalanceTaxPayable") = Val(IIf(IsDBNull(rowCN("NetTaxPayable")), 0, rowCN("NetTaxPayable")))

            ' The value is turned into text before Val, so a null reads as 0 without the IsDBNull
            ' test used elsewhere.
            rowTableBCNEW1.Item("TDSCurrEmployer") = Val(rowCN("CurrEmplrTDS").ToString())
            rowTableBCNEW1.Item("OtherTDSTCS") = Val(rowCN("OtherTDSTCS").ToString())
            rowTableBCNEW1.Item("TDSPrevEmployer") = Val(IIf(IsDBNull(rowCN("PrevEmplrTDS")), 0, rowCN("PrevEmplrTDS")))

            ' TotalTDS adds current and previous employer TDS. OtherTDSTCS is stored but not added
            ' to it.
            rowTableBCNEW1.Item("TotalTDS") = Val(rowCN("CurrEmplrTDS").ToString()) + Val(IIf(IsDBNull(rowCN("PrevEmplrTDS")), 0, rowCN("PrevEmplrTDS")))

            ' BalanceRefund uses the caller's dblTDSDeducted rather than CurrEmplrTDS, so it can
            ' disagree with TotalTDS. NetTaxPayable 62400 minus (50000 + 10000) gives 2400, and
            ' the result is below zero when deductions exceed NetTaxPayable.
            rowTableBCNEW1.Item("BalanceRefund") = Val(IIf(IsDBNull(rowCN("NetTaxPayable")), 0, rowCN("NetTaxPayable"))) - (dblTDSDeducted + Val(IIf(IsDBNull(rowCN("PrevEmplrTDS")), 0, rowCN("PrevEmplrTDS"))))


            ' Place and date are stored as the controls' text, with no parsing or checking here.
            rowTableBCNEW1.Item("FormPlace") = txtPlace.Text
            rowTableBCNEW1.Item("FormDate") = mskDate.Text


            '------------------------------------OtherExempt 10---------------------------------
            Dim daOtherExempt10 As DataTable
            Dim rowOtherDeduction10 As DataRow
            daOtherExempt10 = New DataTable
            sqlStr = "Delete From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text _
                   & " And AY ='" & Strings.Left(txtAY.Text, 4) & "'  And FormType ='" + strFormType + "' And CertificateNo='" & strCertNoSql & "'"
            ' As with Chapter VI-A, the section 10 detail rows for this certificate are cleared on
            ' each pass and then rebuilt.
            Call Connect.RunSql(sqlStr)

            sqlOtherDed10 = "Select * From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text _
                   & " And AY ='" & Strings.Left(txtAY.Text, 4) & "'  And FormType ='" + strFormType + "' And CertificateNo='" & strCertNoSql & "'"

            daOtherExempt10 = Connect.GetTable(sqlOtherDed10)

            ' The section 10 table name uses the same year pattern. Its rows are matched on
            ' SalRecNo, the same position value used as SalDetailSrNo for Chapter VI-A.
            Dim strOtherExemptUnder10 As String = "TDS_UnderSection10Details_" + PrevAy.Replace("-", "_")
            ' When the year's section 10 detail table exists, each of its rows for this salary
            ' record becomes a detail line. When it has none, or the table is missing, one line
            ' "Other Exempt u/s 10" carries OtherSection10Exempt and has no SectionID.
            If TaxPro_TDS.CheckTableExist(strOtherExemptUnder10) Then
                If blnIsMySql = False Then
                    sqlStr = "SELECT * FROM " & strOtherExemptUnder10 & " WHERE  AssesseeNo=" & lblAssesseeNo.Text _
                        & " AND SalRecNo=" & CStr(cntRecNo) & " And ReturnType = '" + IIf(blnRevised, "Revised", "Original") + "'"
                    Dim sdr As SqlDataReader
                    sdr = Connect.GetReader(sqlStr)
                    ' Every row found for this salary record is copied, with no amount filter,
                    ' unlike the Chapter VI-A query.
                    If sdr.HasRows Then
                        While sdr.Read
                            rowOtherDeduction10 = daOtherExempt10.NewRow
                            rowOtherDeduction10.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowOtherDeduction10.Item("AY") = Strings.Left(txtAY.Text, 4)
                            rowOtherDeduction10.Item("FormType") = strFormType
                            rowOtherDeduction10.Item("CertificateNo") = strCertNo
                            rowOtherDeduction10.Item("DeducteePAN") = strPAN
                            rowOtherDeduction10.Item("SectionID") = Convert.ToString(IIf(IsDBNull(sdr("Section")), "", sdr("Section")))
                            rowOtherDeduction10.Item("Description") = Convert.ToString(IIf(IsDBNull(sdr("DeductionFor")), "", sdr("DeductionFor")))
                            rowOtherDeduction10.Item("Amount") = Val(IIf(IsDBNull(sdr("Amount")), 0, sdr("Amount")))
                            daOtherExempt10.Rows.Add(rowOtherDeduction10)
                        End While
                    Else
                        ' The fallback line carries OtherSection10Exempt alone. The other section
                        ' 10 columns copied into Part B get no detail line of their own.
                        rowOtherDeduction10 = daOtherExempt10.NewRow
                        rowOtherDeduction10.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowOtherDeduction10.Item("AY") = Strings.Left(txtAY.Text, 4)
                        rowOtherDeduction10.Item("FormType") = strFormType
                        rowOtherDeduction10.Item("CertificateNo") = strCertNo
                        rowOtherDeduction10.Item("DeducteePAN") = strPAN
                        rowOtherDeduction10.Item("Description") = "Other Exempt u/s 10"
                        rowOtherDeduction10.Item("Amount") = Val(IIf(IsDBNull(rowCN("OtherSection10Exempt")), 0, rowCN("OtherSection10Exempt")))
                        daOtherExempt10.Rows.Add(rowOtherDeduction10)
                    End If
                    sdr.Close()
                    If Not sdr Is Nothing Then sdr.Close()
                Else
                    sqlStr = "SELECT * FROM " & strOtherExemptUnder10 & " WHERE  AssesseeNo=" & lblAssesseeNo.Text _
                        & " AND SalRecNo=" & CStr(cntRecNo) & " And ReturnType = '" + IIf(blnRevised, "Revised", "Original") + "'"
                    Dim sdr As MySqlDataReader
                    ' This MySQL branch mirrors the SQL Server branch above, so edits must go to
                    ' both.
                    sdr = Connect.GetReaderMysql(sqlStr)
                    If sdr.HasRows Then
                        While sdr.Read
                            rowOtherDeduction10 = daOtherExempt10.NewRow
                            rowOtherDeduction10.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowOtherDeduction10.Item("AY") = Strings.Left(txtAY.Text, 4)
                            rowOtherDeduction10.Item("FormType") = strFormType
                            rowOtherDeduction10.Item("CertificateNo") = strCertNo
                            rowOtherDeduction10.Item("DeducteePAN") = strPAN
                            rowOtherDeduction10.Item("SectionID") = Convert.ToString(IIf(IsDBNull(sdr("Section")), "", sdr("Section")))
                            rowOtherDeduction10.Item("Description") = Convert.ToString(IIf(IsDBNull(sdr("DeductionFor")), "", sdr("DeductionFor")))
                            rowOtherDeduction10.Item("Amount") = Val(IIf(IsDBNull(sdr("Amount")), 0, sdr("Amount")))
                            daOtherExempt10.Rows.Add(rowOtherDeduction10)
                        End While
                    Else
                        rowOtherDeduction10 = daOtherExempt10.NewRow
                        rowOtherDeduction10.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowOtherDeduction10.Item("AY") = Strings.Left(txtAY.Text, 4)
                        rowOtherDeduction10.Item("FormType") = strFormType
                        rowOtherDeduction10.Item("CertificateNo") = strCertNo
                        rowOtherDeduction10.Item("DeducteePAN") = strPAN
                        rowOtherDeduction10.Item("Description") = "Other Exempt u/s 10"
                        rowOtherDeduction10.Item("Amount") = Val(IIf(IsDBNull(rowCN("OtherSection10Exempt")), 0, rowCN("OtherSection10Exempt")))
                        daOtherExempt10.Rows.Add(rowOtherDeduction10)
                    End If
                    sdr.Close()
                    If Not sdr Is Nothing Then sdr.Close()
                End If
            Else
                ' Without the year's section 10 table, the same single fallback line is written as
                ' when the table has no rows.
                rowOtherDeduction10 = daOtherExempt10.NewRow
                rowOtherDeduction10.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                rowOtherDeduction10.Item("AY") = Strings.Left(txtAY.Text, 4)
                rowOtherDeduction10.Item("FormType") = strFormType
                rowOtherDeduction10.Item("CertificateNo") = strCertNo
                rowOtherDeduction10.Item("DeducteePAN") = strPAN
                rowOtherDeduction10.Item("Description") = "Other Exempt u/s 10"
                rowOtherDeduction10.Item("Amount") = Val(IIf(IsDBNull(rowCN("OtherSection10Exempt")), 0, rowCN("OtherSection10Exempt")))
                daOtherExempt10.Rows.Add(rowOtherDeduction10)
            End If


            ' Both detail tables are saved on every pass. Part B itself is saved once, after the
            ' loop.
            Call Connect.UpdateDataSet(sqlOtherDed10, daOtherExempt10)
            ' Each detail table is saved with the select text that loaded it, right after this
            ' pass rebuilt it.
            Call Connect.UpdateDataSet(sqlChapVI, daChapVI)

            ' Part B is added by the first pass. On later passes Rows.Count is already 1 and this
            ' block is skipped.
            If daTableBCNEW1.Rows.Count = 0 Then
                daTableBCNEW1.Rows.Add(rowTableBCNEW1)
            End If

            ' recNo moves on by one per salary row, and the loop ends once every row in dtCN has
            ' been handled.
            recNo = recNo + 1
        Loop
        ' The row is still unsaved, so it is written with the last pass's figures, as the detail
        ' tables are.
        Call Connect.UpdateDataSet(sqlTableBCOLD1, daTableBCNEW1)


' L40 is the single exit, reached by the normal path and by Resume from the error handler.
L40:
        Exit Sub
L41:
        MsgBox("Error at frmForm130_16 : Import16PARTBNew " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume L40 clears the error and leaves through the normal exit, so control returns to
        ' the caller as if the sub had finished.
        Resume L40

    End Sub

End Class
