' Imports the Part B figures of a Form 16 certificate for one employee PAN from the saved 24Q
' quarter-4 annual salary computation into three tables: the Part B row, its Chapter VI-A detail
' rows and its section 10 exemption detail rows. Import16PARTBNew first deletes any Part B row for
' the same assessee, AY, form type, certificate and PAN. It then decides whether to read the
' Revised or the Original return rows. It loops over the matching salary rows, filling the Part B
' row and writing both detail tables on each pass. It reads form state (txtAY, lblAssesseeNo,
' txtTotalOfTotalTaxDeducted, txtPlace, mskDate) and the strFormType and blnIsMySql values, and
' blnIsMySql picks the SQL Server or MySQL reader and SQL syntax. EscapeSqlText prepares every
' text value that is placed between quotes in the generated SQL.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the Part B data for one employee PAN under one certificate number. The source is
    ''' the year's annual salary table, wrapped in a derived table so that its columns are read
    ''' under the Part B names. When the Chapter VI-A or section 10 detail table has no rows for a
    ''' salary record, or does not exist, the code falls back to totals taken from the salary row
    ''' itself.
    ''' </summary>
    Private Sub Import16PARTBNew(ByVal strPAN As String, ByVal strCertNo As String)
        ' Any runtime error below jumps to L41, which shows Err.Description and leaves through
        ' L40. Statements that already ran, such as the deletes, are not rolled back, so an error
        ' part way through can leave old rows removed without their replacements.
        On Error GoTo L41
        ' Placeholder PANs and an empty PAN have nothing to import, so the method returns before
        ' touching any table.
        Select Case strPAN
            Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL", ""
                Exit Sub
        End Select
        Dim strSql As String
        Dim strSql1 As String
        Dim StrSql24Q As String
        Dim dtFormTable As DataTable
        Dim drowFormData As DataRow
        Dim dtFormData As DataTable
        Dim dRowFormDataSal As DataRow
        Dim lngSalaryCtr As Long
        Dim lngSalDetailSrNo As Long
        Dim dblTotalofTotalTDS As Double = 0
        Dim blnIsRevised As Boolean
        Dim strTable24Q As String = ""
        Dim strFY As String
        ' The escaped copies are used only inside quoted SQL literals. The unescaped strPAN,
        ' strCertNo and strFormType are the values assigned to the new DataRow columns further
        ' down.
        Dim strPANSql As String = EscapeSqlText(strPAN)
        Dim strCertNoSql As String = EscapeSqlText(strCertNo)
        Dim strAYSql As String = EscapeSqlText(Strings.Left(txtAY.Text, 4))
        Dim strFormTypeSql As String = EscapeSqlText(strFormType)
        ' The financial year comes from the first four characters of the AY. For example,
        ' "2019-20" gives 2019 - 1 = 2018, so strFY is "2018-2019" and the table is the one the
        ' 24Q Q4 annual salary computation (F12) saves, TDS_AnnualSalaryTDSTransaction_2018-2019
        ' (on MySQL named with "_" for "-").
        strFY = CStr(Val(txtAY.Text.Substring(0, 4)) - 1) & "-" & txtAY.Text.Substring(0, 4)
        strTable24Q = "TDS_AnnualSalaryTDSTransaction_" & IIf(blnIsMySql, strFY.Replace("-", "_"), strFY)
        ' The existence check must run on the plain table name, before strTable24Q is overwritten
        ' below with the aliasing subquery that every later query uses as its FROM source. When
        ' the table is missing, the user is told and nothing is deleted.
        If CheckTableExist(strTable24Q) = False Then
            MsgBox("No data found for Form 24Q - Quarter-4 for AY present in Form 16")
            Exit Sub
        End If
        ' Its columns are read below under the annexure's names (totals as the computation adds them).
        ' The computation saves only the total exempt u/s 10 (Allow10) and one other income, so the
        ' section 10 heads and house property income read 0.
        strTable24Q = "(Select *, ID As SrNo, SalaryAndAllow As SalaryA, Perquisites As SalaryB, ProfitInLieu As SalaryC, PrevEmplrTaxableAmt As PrevEmplrTaxableIncome, " &
            "0 As TravelConcession10Of5, 0 As Gratuity10of10, 0 As CommutedPension10of10A, 0 As LeaveEncashment10Of10AA, 0 As HRA10of13A, 0 As OtherSection10Exempt, " &
            "StandDeduction16ia As Ded16ia, EntertainmentTax As Ded16ii, ProfTax As Ded16iii, COALESCE(EntertainmentTax,0)+COALESCE(ProfTax,0)+COALESCE(StandDeduction16ia,0) As TotalDed16, " &
            "COALESCE(TotalSalaryIncome,0)-(COALESCE(EntertainmentTax,0)+COALESCE(ProfTax,0)+COALESCE(StandDeduction16ia,0)) As IncomeChargeableSalary, 0 As HousePropertyIncome, " &
            "GrossTotalIncome As GrossIncome, Ded80CCE As Ded80CCEAdmissible, COALESCE(Ded80CCE,0)+COALESCE(Ded80CCG,0)+COALESCE(DedChapVIA,0) As TotalDedVIA, TaxOnIncome As IncomeTax, " &
            "TaxAfterRelief As NetTaxPayable, TDSPrevEmployer As PrevEmplrTDS From " & IIf(blnIsMySql, strTable24Q, "[" & strTable24Q & "]") & ") T"
        '--------------------------------------------------------------------
        '***Delete Record if already exist
        '------------------------------'---------------------------------------
        strSql = "Delete From TDS_TRACES_Form_16New_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "' And  FormType='" & strFormTypeSql & "' And CertificateNo='" & strCertNoSql & "' And EmployeePAN = '" & strPANSql & "'"
        ' The old Part B row for this assessee, AY, form type, certificate and PAN is deleted
        ' before anything is read, so running the import again builds the row afresh.
        Call CheckDatabaseConnection()
        Call RunSql(strSql)
        '--------------------------------------------------------------------
        '***Insert Record
        '------------------------------'---------------------------------------
        strSql1 = "Select * From TDS_TRACES_Form_16New_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "' And  FormType='" & strFormTypeSql & "' And CertificateNo='" & strCertNoSql & "' And EmployeePAN = '" & strPANSql & "'"
        ' This select uses the same key right after the delete, so it normally returns no rows.
        ' dtFormTable then serves as the schema for the new Part B row made in the loop, and as
        ' the table passed with strSql1 to UpdateDataSet.
        dtFormTable = New DataTable
        dtFormTable = (GetTable(strSql1))
        '------------------------------------------------------------------------
        If blnIsMySql = False Then
            strSql = "Select * From " & strTable24Q & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Isnull(UpdationMode,'') Not IN ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(PAN )) ='" & strPANSql & "'"
            Dim dtr As SqlClient.SqlDataReader
            dtr = GetReader(strSql)
            If dtr.HasRows = True Then
                blnIsRevised = True
            Else
                blnIsRevised = False
            End If
            dtr.Close()
        Else
            strSql = "Select * From " & strTable24Q & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Ifnull(UpdationMode,'') Not IN ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(PAN )) ='" & strPANSql & "'"
            Dim dtr As MySqlDataReader
            dtr = GetReaderMysql(strSql)
            If dtr.HasRows = True Then
                blnIsRevised = True
            Else
                blnIsRevised = False
            End If
            dtr.Close()
        End If

        '------------------------------------------------------------------------
        'there is not revised Quaterly statement
        If blnIsRevised = False Then
            ' When no qualifying Revised row exists, Original rows are looked up, with PAN
            ' compared as stored, without the LTRIM/RTRIM used in the other lookups. If there are
            ' none either, blnIsRevised is set True. The fetch below then reads Revised rows,
            ' including those with an empty mode. If there are no rows at all, the loop does not
            ' run.
            strSql = "Select * From " & strTable24Q & "  where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = 'Original' And PAN ='" & strPANSql & "'"
            If blnIsMySql = False Then
                Dim dtr As SqlClient.SqlDataReader
                dtr = GetReader(strSql)
                If dtr.HasRows = True Then

                Else
                    blnIsRevised = True
                End If
                dtr.Close()
            Else
                Dim dtr2 As MySqlDataReader
                dtr2 = GetReaderMysql(strSql)
                If dtr2.HasRows = True Then

                Else
                    blnIsRevised = True
                End If
                dtr2.Close()
            End If
        End If

        dtFormData = New DataTable
        lngSalaryCtr = 0
        ' The rows actually imported are every row for the PAN with the chosen ReturnType whose
        ' UpdationMode is not 'Delete', with NULL and empty included. Each row is one salary
        ' record and drives one pass of the loop.
        If blnIsMySql = False Then
            strSql = "Select * From " & strTable24Q & "  where AssesseeNo = " & lblAssesseeNo.Text & " And isnull(UpdationMode,'') Not IN ('Delete')   And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And LTrim(RTrim(PAN)) ='" & strPANSql & "'"
        Else
            strSql = "Select * From " & strTable24Q & "  where AssesseeNo = " & lblAssesseeNo.Text & " And ifnull(UpdationMode,'') Not IN ('Delete')   And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And LTrim(RTrim(PAN)) ='" & strPANSql & "'"
        End If

        dtFormData = (GetTable(strSql))
        ' One pass runs per salary row. The counter also makes the detail-table deletes run on the
        ' first pass only (lngSalaryCtr = 0).
        Do While lngSalaryCtr < dtFormData.Rows.Count
            dRowFormDataSal = dtFormData.Rows(lngSalaryCtr)
            Dim strSql10D As String
            Dim dtFormDeduction10Table As DataTable
            Dim dbl80CCEGros As Double = 0, dbl80CCEDed As Double = 0, dblOtherChapVIAGross As Double = 0, dblOtherChapVIADeductible As Double = 0

            ' The Part B row is new while dtFormTable is empty. Once a row has been added on an
            ' earlier pass, later passes write into that same row 0 instead of creating another.
            If dtFormTable.Rows.Count = 0 Then
                dRowFormData = dtFormTable.NewRow
            Else
                dRowFormData = dtFormTable.Rows(0)
            End If
            ' The detail tables link to a salary row by its ID minus one. An ID of 5 gives 4,
            ' which is matched against SalDetailSrNo and SalRecNo; a NULL ID gives -1.
            lngSalDetailSrNo = Val(IIf(IsDBNull(dRowFormDataSal("SrNo")) = True, 0, dRowFormDataSal("SrNo"))) - 1

            dRowFormData("AY") = Strings.Left(txtAY.Text, 4)
            dRowFormData("AssesseeNo") = Val(lblAssesseeNo.Text)
            dRowFormData("FormType") = strFormType
            dRowFormData("CertificateNo") = strCertNo
            ' Only the first 10 characters of the stored PAN are kept, and a NULL PAN gives an
            ' empty string.
            dRowFormData("EmployeePAN") = Strings.Left(IIf(IsDBNull(dRowFormDataSal("PAN")) = True, "", dRowFormDataSal("PAN")), 10)
            Dim strPANNumber As String
            strPANNumber = Trim(Strings.Left(IIf(IsDBNull(dRowFormDataSal("PAN")) = True, "", dRowFormDataSal("PAN")), 10))
            '****************************************************************************
            '****************************************************************************
            'for details of Salary as per Sec17(1)
            dRowFormData("SalaryA") = Math.Round(Val(IIf(IsDBNull(dRowFormDataSal("SalaryA")) = True, 0, dRowFormDataSal("SalaryA"))))
            dRowFormData("SalaryB") = Math.Round(Val(IIf(IsDBNull(dRowFormDataSal("SalaryB")) = True, 0, dRowFormDataSal("SalaryB"))))
            dRowFormData("SalaryC") = Math.Round(Val(IIf(IsDBNull(dRowFormDataSal("SalaryC")) = True, 0, dRowFormDataSal("SalaryC"))))
            ' The three parts above are rounded to whole numbers. Math.Round on a Double rounds
            ' midpoints to even, so 2500.5 becomes 2500. The total, however, adds the unrounded
            ' values: with 1000.4, 200.4 and 0, the parts show 1000 and 200 while the total is
            ' 1200.8.
            dRowFormData("TotalGrossSalary") = Val(IIf(IsDBNull(dRowFormDataSal("SalaryA")) = True, 0, dRowFormDataSal("SalaryA"))) + Val(IIf(IsDBNull(dRowFormDataSal("SalaryB")) = True, 0, dRowFormDataSal("SalaryB"))) + Val(IIf(IsDBNull(dRowFormDataSal("SalaryC")) = True, 0, dRowFormDataSal("SalaryC")))

            '****************************************************************************
            '****************************************************************************
            'for details Section 10 as per Sec10(1) to sec10(13)
            dRowFormData("PreviousEmployerTaxableSal") = Val(IIf(IsDBNull(dRowFormDataSal("PrevEmplrTaxableIncome")) = True, 0, dRowFormDataSal("PrevEmplrTaxableIncome")))
            dRowFormData("TravelConcession10Of5") = Val(IIf(IsDBNull(dRowFormDataSal("TravelConcession10Of5")) = True, 0, dRowFormDataSal("TravelConcession10Of5")))
            dRowFormData("Gratuity10of10") = Val(IIf(IsDBNull(dRowFormDataSal("Gratuity10of10")) = True, 0, dRowFormDataSal("Gratuity10of10")))
            dRowFormData("CommutedPension10of10A") = Val(IIf(IsDBNull(dRowFormDataSal("CommutedPension10of10A")) = True, 0, dRowFormDataSal("CommutedPension10of10A")))
            dRowFormData("LeaveEncashment10Of10AA") = Val(IIf(IsDBNull(dRowFormDataSal("LeaveEncashment10Of10AA")) = True, 0, dRowFormDataSal("LeaveEncashment10Of10AA")))
            dRowFormData("HRA10of13A") = Val(IIf(IsDBNull(dRowFormDataSal("HRA10of13A")) = True, 0, dRowFormDataSal("HRA10of13A")))
            dRowFormData("OtherSection10Exempt") = Val(IIf(IsDBNull(dRowFormDataSal("OtherSection10Exempt")) = True, 0, dRowFormDataSal("OtherSection10Exempt")))
            ' Deduction10 carries the whole u/s 10 exemption (Allow10). The next line subtracts
            ' the same value from the unrounded sum of the three salary parts: 600000 + 0 + 0 -
            ' 50000 gives 550000.
            dRowFormData("Deduction10") = Val(IIf(IsDBNull(dRowFormDataSal("Allow10")) = True, 0, dRowFormDataSal("Allow10")))
            '****************************************************************************
            '****************************************************************************
            dRowFormData("CurrEmployerSalaryAfterUnderSec10Ded") = Val(IIf(IsDBNull(dRowFormDataSal("SalaryA")) = True, 0, dRowFormDataSal("SalaryA"))) + Val(IIf(IsDBNull(dRowFormDataSal("SalaryB")) = True, 0, dRowFormDataSal("SalaryB"))) + Val(IIf(IsDBNull(dRowFormDataSal("SalaryC")) = True, 0, dRowFormDataSal("SalaryC"))) - Val(IIf(IsDBNull(dRowFormDataSal("Allow10")) = True, 0, dRowFormDataSal("Allow10")))
            '****************************************************************************
            '****************************************************************************
            'for details of 16(i) to (iii) deductions from Income chargeable under heading Salaries
            dRowFormData("StandardDeduction") = Val(IIf(IsDBNull(dRowFormDataSal("Ded16ia")) = True, 0, dRowFormDataSal("Ded16ia")))
            dRowFormData("EntertainmentAllowance") = Val(IIf(IsDBNull(dRowFormDataSal("Ded16ii")) = True, 0, dRowFormDataSal("Ded16ii")))
            dRowFormData("ProfTax") = Val(IIf(IsDBNull(dRowFormDataSal("Ded16iii")) = True, 0, dRowFormDataSal("Ded16iii")))
            ' Total16Deduction is the derived table's sum of standard deduction, entertainment tax
            ' and professional tax, with NULLs read as 0: 50000 + 0 + 2500 = 52500.
            ' IncomeChargeableToSalary on the next line is TotalSalaryIncome minus that same sum.
            dRowFormData("Total16Deduction") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDed16")) = True, 0, dRowFormDataSal("TotalDed16")))
            '****************************************************************************
            '****************************************************************************
            dRowFormData("IncomeChargeableToSalary") = Val(IIf(IsDBNull(dRowFormDataSal("IncomeChargeableSalary")) = True, 0, dRowFormDataSal("IncomeChargeableSalary")))
            dRowFormData("TotalHPIncome") = Val(IIf(IsDBNull(dRowFormDataSal("HousePropertyIncome")) = True, 0, dRowFormDataSal("HousePropertyIncome")))
            dRowFormData("TotalOtherIncome") = Val(IIf(IsDBNull(dRowFormDataSal("OtherIncome")) = True, 0, dRowFormDataSal("OtherIncome")))
            ' HousePropertyIncome is 0 in the derived table, so TotalOtherSourceIncome equals
            ' OtherIncome. For example, OtherIncome 12000 gives 12000 here and 0 in TotalHPIncome.
            dRowFormData("TotalOtherSourceIncome") = Val(IIf(IsDBNull(dRowFormDataSal("HousePropertyIncome")) = True, 0, dRowFormDataSal("HousePropertyIncome"))) + Val(IIf(IsDBNull(dRowFormDataSal("OtherIncome")) = True, 0, dRowFormDataSal("OtherIncome")))
            ' GrossTotalIncome is copied from the saved computation and is not rebuilt from the
            ' figures above.
            dRowFormData("GrossTotalIncome") = Val(IIf(IsDBNull(dRowFormDataSal("GrossIncome")) = True, 0, dRowFormDataSal("GrossIncome")))
            '****************************************************************************
            '****************************************************************************
            strSql = "Delete From TDS_TRACES_Form16New_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "'  And FormType ='" & strFormTypeSql & "' And CertificateNo='" & strCertNoSql & "'"
            ' The Chapter VI-A detail rows are keyed by assessee, AY, form type and certificate,
            ' without PAN. They are deleted only on the first pass, so rows added by later passes
            ' of the same import are kept, while those from an earlier import are cleared.
            If lngSalaryCtr = 0 Then Call RunSql(strSql)
            '--------------------------------------------------------------------
            '***Insert Record
            '--------------------------------------------------------------------
            StrSql24Q = "Select * From TDS_TRACES_Form16New_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "'  And FormType ='" & strFormTypeSql & "' And CertificateNo='" & strCertNoSql & "'"
            Dim dt80 As New DataTable
            ' dt80 is reloaded on each pass from the same select that UpdateDataSet later
            ' receives, so the new detail rows of this pass are added to whatever that select
            ' returns now.
            dt80 = GetTable(StrSql24Q)
            Dim dR80 As DataRow
            ' Unlike strTable24Q, this name always uses '_' in place of '-' on both databases,
            ' giving for example TDS_ChapVIDetails_2018_2019.
            Dim strTableChapVIDetails As String = "TDS_ChapVIDetails_" & strFY.Replace("-", "_")
            ' Without the Chapter VI-A detail table, only totals are available. Ded80CCEAdmissible
            ' (saved as Ded80CCE) fills both 80C and 80CCE, and the rest of the Chapter VI-A total
            ' is reported as other deductions.
            If CheckTableExist(strTableChapVIDetails) = False Then
                dRowFormData("80CGross") = Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                dRowFormData("80CDeductible") = Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))

                dRowFormData("80CCEGross") = Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                dRowFormData("80CCEDeductible") = Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))

                ' TotalDedVIA is Ded80CCE + Ded80CCG + DedChapVIA, so subtracting Ded80CCE leaves
                ' Ded80CCG + DedChapVIA. For example, 150000 + 0 + 25000 = 175000 gives 25000 as
                ' the other gross, qualifying and deductible amounts.
                dRowFormData("OtherChapVIAGross") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                dRowFormData("OtherChapVIAQualifying") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                dRowFormData("OtherChapVIADeductible") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))

                ' One summary detail row with SectionID OTHERS carries that same remainder, so
                ' this salary record has exactly one Chapter VI-A detail row in the fallback.
                dR80 = dt80.NewRow
                dR80("AssesseeNo") = Val(lblAssesseeNo.Text)
                dR80("AY") = Strings.Left(txtAY.Text, 4)
                dR80("FormType") = strFormType
                dR80("DeducteePAN") = strPAN
                dR80("CertificateNo") = strCertNo
                dR80("Description") = "Other Deduction under Chapter VIA"
                dR80("SectionID") = "OTHERS"
                dR80("GrossAmount") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                dR80("QualifyingAmt") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                dR80("DeductibleAmt") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                dt80.Rows.Add(dR80)
            Else

                ' Detail rows are taken for this salary record (SalDetailSrNo), for the chosen
                ' return type and for the ETDS module, sorted by SectionID. The sort puts 80C
                ' before 80CCC before 80CCD(1). The SQL Server branch depends on this order,
                ' because each of those sections receives only what is left of 150000 after the
                ' ones before it.
                strSql = "select * from " & strTableChapVIDetails & "  where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "'" & " And  SalDetailSrNo = " & lngSalDetailSrNo & " And ModuleName='ETDS' Order by SectionID"
                If blnIsMySql = False Then
                    Dim dT80C As SqlDataReader
                    ' When the reader has no rows, the same total-based fallback as above is used,
                    ' including the single OTHERS detail row.
                    dT80C = GetReader(strSql)
                    If dT80C.HasRows = False Then
                        dRowFormData("80CGross") = Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                        dRowFormData("80CDeductible") = Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))

                        dRowFormData("80CCEGross") = Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                        dRowFormData("80CCEDeductible") = Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))

                        dRowFormData("OtherChapVIAGross") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                        dRowFormData("OtherChapVIAQualifying") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                        dRowFormData("OtherChapVIADeductible") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))

                        dR80 = dt80.NewRow
                        dR80("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dR80("AY") = Strings.Left(txtAY.Text, 4)
                        dR80("FormType") = strFormType
                        dR80("DeducteePAN") = strPAN
                        dR80("CertificateNo") = strCertNo
                        dR80("Description") = "Other Deduction under Chapter VIA"
                        dR80("SectionID") = "OTHERS"
                        dR80("GrossAmount") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                        dR80("QualifyingAmt") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                        dR80("DeductibleAmt") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                        dt80.Rows.Add(dR80)

                    Else
                        ' dblGrossAmount, dblQualifyingAmount and dblDeductibleAmt sum the
                        ' sections that have no Part B column of their own. dblGrossAmt801 sums
                        ' the gross of 80C, 80CCC and 80CCD(1), and dbl80CCEDeductible sums their
                        ' allowed deductibles.
                        Dim dblGrossAmount As Double = 0, dblQualifyingAmount As Double = 0, dblDeductibleAmt As Double = 0, dblGrossAmt801 As Double = 0, dbl80CCEDeductible As Double = 0
                        While dT80C.Read
                            ' A NULL SectionID becomes an empty string and falls into Case Else as
                            ' an other deduction. Matching ignores case because the value is
                            ' upper-cased.
                            Select Case IIf(IsDBNull(dT80C("SectionID")) = True, "", dT80C("SectionID")).ToString.ToUpper
                                Case "80C"
                                    dRowFormData("80CGross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dblGrossAmt801 = dblGrossAmt801 + Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    ' Here the stored DeductibleAmount is ignored. The 80C
                                    ' deductible is recomputed from the gross and capped at
                                    ' 150000: a gross of 180000 gives 150000, and a gross of
                                    ' 120000 gives 120000.
                                    If Val(dRowFormData("80CGross").ToString) > 150000 Then
                                        dRowFormData("80CDeductible") = 150000
                                        dbl80CCEDeductible = dbl80CCEDeductible + 150000
                                    Else
                                        dRowFormData("80CDeductible") = dRowFormData("80CGross")
                                        dbl80CCEDeductible = dbl80CCEDeductible + dRowFormData("80CGross")
                                    End If

                                Case "80CCC"
                                    dRowFormData("80CCCGross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dblGrossAmt801 = dblGrossAmt801 + Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    ' 80CCC receives only what is left under 150000 after the 80C
                                    ' deductible. With an 80C deductible of 120000 and an 80CCC
                                    ' gross of 50000, the sum is 170000, so 80CCCDeductible is
                                    ' 150000 - 120000 = 30000. An 80C column never set reads as 0,
                                    ' because Val of an empty string is 0.
                                    If Val(dRowFormData("80CDeductible").ToString) + Val(dRowFormData("80CCCGross").ToString) > 150000 Then
                                        dRowFormData("80CCCDeductible") = IIf(150000 - Val(dRowFormData("80CDeductible").ToString) < 0, 0, 150000 - Val(dRowFormData("80CDeductible").ToString))
                                        dbl80CCEDeductible = dbl80CCEDeductible + Val(IIf(Val(dRowFormData("80CCCDeductible").ToString) < 0, 0, Val(dRowFormData("80CCCDeductible").ToString)))
                                    Else
                                        dRowFormData("80CCCDeductible") = dRowFormData("80CCCGross")
                                        dbl80CCEDeductible = dbl80CCEDeductible + Val(dRowFormData("80CCCDeductible").ToString)
                                    End If

                                Case "80CCD(1)"
                                    dRowFormData("80CCD1Gross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dblGrossAmt801 = dblGrossAmt801 + Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    ' 80CCD(1) receives what remains after both 80C and 80CCC.
                                    ' With 120000 and 30000 already used, a gross of 20000 gives
                                    ' 150000 - 150000 = 0, and dbl80CCEDeductible stays at 150000.
                                    If Val(dRowFormData("80CDeductible").ToString) + Val(dRowFormData("80CCCDeductible").ToString) + Val(dRowFormData("80CCD1Gross").ToString) > 150000 Then
                                        dRowFormData("80CCD1Deductible") = IIf(150000 - Val(dRowFormData("80CDeductible").ToString) - Val(dRowFormData("80CCCDeductible").ToString) < 0, 0, 150000 - Val(dRowFormData("80CDeductible").ToString) - Val(dRowFormData("80CCCDeductible").ToString))
                                        dbl80CCEDeductible = dbl80CCEDeductible + Val(dRowFormData("80CCD1Deductible").ToString)

                                    Else
                                        dRowFormData("80CCD1Deductible") = dRowFormData("80CCD1Gross")
                                        dbl80CCEDeductible = dbl80CCEDeductible + Val(dRowFormData("80CCD1Deductible").ToString)
                                    End If
                                ' An 80CCE row is skipped entirely. Its own empty case keeps it
                                ' out of Case Else and out of the other-deduction totals; the
                                ' 80CCE columns are built from the three sections above instead.
                                Case "80CCE"

                                ' This section and the ones after it keep their stored gross,
                                ' qualifying and deductible amounts unchanged. They add nothing to
                                ' the 150000 pool or to the other-deduction totals, and they get
                                ' no detail row.
                                Case "80CCD(1B)"
                                    dRowFormData("80CCD1BGross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dRowFormData("80CCD1BDeductible") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))

                                Case "80CCD(2)"
                                    dRowFormData("80CCD2Gross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dRowFormData("80CCD2Deductible") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                Case "80D"
                                    dRowFormData("80DGross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dRowFormData("80DDeductible") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                Case "80E"
                                    dRowFormData("80EGross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dRowFormData("80EDeductible") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                Case "80G"
                                    dRowFormData("80GGross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dRowFormData("80GQualifying") = Val(IIf(IsDBNull(dT80C("QualifyingAmount")) = True, 0, dT80C("QualifyingAmount")))
                                    dRowFormData("80GDeductible") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                Case "80TTA"
                                    dRowFormData("80TTAGross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dRowFormData("80TTAQualifying") = Val(IIf(IsDBNull(dT80C("QualifyingAmount")) = True, 0, dT80C("QualifyingAmount")))
                                    dRowFormData("80TTADeductible") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                ' Any section not listed is summed into the other-deduction totals
                                ' and is also written as its own detail row, with its description
                                ' and stored amounts. For example, two such rows with gross 75000
                                ' and 5000 give an OtherChapVIAGross of 80000 and two detail rows.
                                Case Else
                                    dblGrossAmount = dblGrossAmount + Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dblQualifyingAmount = dblQualifyingAmount + Val(IIf(IsDBNull(dT80C("QualifyingAmount")) = True, 0, dT80C("QualifyingAmount")))

                                    dblDeductibleAmt = dblDeductibleAmt + Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                    dR80 = dt80.NewRow
                                    dR80("AssesseeNo") = Val(lblAssesseeNo.Text)
                                    dR80("AY") = Strings.Left(txtAY.Text, 4)
                                    dR80("FormType") = strFormType
                                    dR80("DeducteePAN") = strPAN
                                    dR80("CertificateNo") = strCertNo
                                    dR80("Description") = IIf(IsDBNull(dT80C("DeductionFor")) = True, "", dT80C("DeductionFor"))
                                    dR80("SectionID") = IIf(IsDBNull(dT80C("SectionID")) = True, "", dT80C("SectionID"))
                                    dR80("GrossAmount") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dR80("QualifyingAmt") = Val(IIf(IsDBNull(dT80C("QualifyingAmount")) = True, 0, dT80C("QualifyingAmount")))
                                    dR80("DeductibleAmt") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                    dt80.Rows.Add(dR80)
                            End Select

                        End While

                        ' The totals are rounded to two decimals. 80CCEGross is the uncapped gross
                        ' of 80C, 80CCC and 80CCD(1): 180000 + 50000 + 20000 = 250000.
                        dRowFormData("OtherChapVIAGross") = Math.Round(dblGrossAmount, 2)
                        dRowFormData("OtherChapVIAQualifying") = Math.Round(dblQualifyingAmount, 2)
                        dRowFormData("OtherChapVIADeductible") = Math.Round(dblDeductibleAmt, 2)
                        dRowFormData("80CCEGross") = Math.Round(dblGrossAmt801, 2)
                        ' The combined deductible is capped again at 150000. In this branch the
                        ' per-section remainders normally keep it within that limit, but the cap
                        ' still matters, for example, when more than one row has the same section.
                        If dbl80CCEDeductible > 150000 Then
                            dbl80CCEDeductible = 150000
                        End If
                        dRowFormData("80CCEDeductible") = Math.Round(dbl80CCEDeductible, 2)
                    End If

                    dT80C.Close()
                Else
                    ' The MySQL branch reads the same rows but takes the stored DeductibleAmount
                    ' for 80C, 80CCC and 80CCD(1) as it is, without recomputing remainders. Only
                    ' their sum is limited, by the cap after the loop.
                    Dim dT80C As MySqlDataReader
                    dT80C = GetReaderMysql(strSql)
                    ' With no detail rows, the same total-based fallback is used, including the
                    ' single OTHERS row.
                    If dT80C.HasRows = False Then
                        dRowFormData("80CGross") = Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                        dRowFormData("80CDeductible") = Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))

                        dRowFormData("80CCEGross") = Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                        dRowFormData("80CCEDeductible") = Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))

                        dRowFormData("OtherChapVIAGross") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                        dRowFormData("OtherChapVIAQualifying") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                        dRowFormData("OtherChapVIADeductible") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))


                        dR80 = dt80.NewRow
                        dR80("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dR80("AY") = Strings.Left(txtAY.Text, 4)
                        dR80("FormType") = strFormType
                        dR80("DeducteePAN") = strPAN
                        dR80("CertificateNo") = strCertNo
                        dR80("Description") = "Other Deduction under Chapter VIA"
                        dR80("SectionID") = "OTHERS"
                        dR80("GrossAmount") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                        dR80("QualifyingAmt") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                        dR80("DeductibleAmt") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA"))) - Val(IIf(IsDBNull(dRowFormDataSal("Ded80CCEAdmissible")) = True, 0, dRowFormDataSal("Ded80CCEAdmissible")))
                        dt80.Rows.Add(dR80)

                    Else
                        Dim dblGrossAmount As Double = 0, dblQualifyingAmount As Double = 0, dblDeductibleAmt As Double = 0, dblGrossAmt801 As Double = 0, dbl80CCEDeductible As Double = 0
                        While dT80C.Read
                            Select Case IIf(IsDBNull(dT80C("SectionID")) = True, "", dT80C("SectionID")).ToString.ToUpper
                                Case "80C"
                                    dRowFormData("80CGross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dRowFormData("80CDeductible") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                    dblGrossAmt801 = dblGrossAmt801 + Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dbl80CCEDeductible = dbl80CCEDeductible + Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))

                                Case "80CCC"
                                    dRowFormData("80CCCGross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dRowFormData("80CCCDeductible") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                    dblGrossAmt801 = dblGrossAmt801 + Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dbl80CCEDeductible = dbl80CCEDeductible + Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))

                                Case "80CCD(1)"
                                    dRowFormData("80CCD1Gross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dRowFormData("80CCD1Deductible") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                    dblGrossAmt801 = dblGrossAmt801 + Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dbl80CCEDeductible = dbl80CCEDeductible + Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))

                                ' As in the SQL Server branch, 80CCE rows are ignored so that they
                                ' do not reach Case Else.
                                Case "80CCE"

                                Case "80CCD(1B)"
                                    dRowFormData("80CCD1BGross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dRowFormData("80CCD1BDeductible") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                Case "80CCD(2)"
                                    dRowFormData("80CCD2Gross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dRowFormData("80CCD2Deductible") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                Case "80D"
                                    dRowFormData("80DGross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dRowFormData("80DDeductible") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                Case "80E"
                                    dRowFormData("80EGross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dRowFormData("80EDeductible") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                Case "80G"
                                    dRowFormData("80GGross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dRowFormData("80GQualifying") = Val(IIf(IsDBNull(dT80C("QualifyingAmount")) = True, 0, dT80C("QualifyingAmount")))
                                    dRowFormData("80GDeductible") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                Case "80TTA"
                                    dRowFormData("80TTAGross") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dRowFormData("80TTAQualifying") = Val(IIf(IsDBNull(dT80C("QualifyingAmount")) = True, 0, dT80C("QualifyingAmount")))
                                    dRowFormData("80TTADeductible") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                ' Unlisted sections are totalled and written as their own detail
                                ' rows, exactly as in the SQL Server branch.
                                Case Else
                                    dblGrossAmount = dblGrossAmount + Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dblQualifyingAmount = dblQualifyingAmount + Val(IIf(IsDBNull(dT80C("QualifyingAmount")) = True, 0, dT80C("QualifyingAmount")))

                                    dblDeductibleAmt = dblDeductibleAmt + Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                    dR80 = dt80.NewRow
                                    dR80("AssesseeNo") = Val(lblAssesseeNo.Text)
                                    dR80("AY") = Strings.Left(txtAY.Text, 4)
                                    dR80("FormType") = strFormType
                                    dR80("DeducteePAN") = strPAN
                                    dR80("CertificateNo") = strCertNo
                                    dR80("Description") = IIf(IsDBNull(dT80C("DeductionFor")) = True, "", dT80C("DeductionFor"))
                                    dR80("SectionID") = IIf(IsDBNull(dT80C("SectionID")) = True, "", dT80C("SectionID"))
                                    dR80("GrossAmount") = Val(IIf(IsDBNull(dT80C("GrossAmount")) = True, 0, dT80C("GrossAmount")))
                                    dR80("QualifyingAmt") = Val(IIf(IsDBNull(dT80C("QualifyingAmount")) = True, 0, dT80C("QualifyingAmount")))
                                    dR80("DeductibleAmt") = Val(IIf(IsDBNull(dT80C("DeductibleAmount")) = True, 0, dT80C("DeductibleAmount")))
                                    dt80.Rows.Add(dR80)
                            End Select

                        End While
                        dRowFormData("OtherChapVIAGross") = Math.Round(dblGrossAmount, 2)
                        dRowFormData("OtherChapVIAQualifying") = Math.Round(dblQualifyingAmount, 2)
                        dRowFormData("OtherChapVIADeductible") = Math.Round(dblDeductibleAmt, 2)
                        dRowFormData("80CCEGross") = Math.Round(dblGrossAmt801, 2)
                        ' Example for this branch: stored deductibles of 150000 for 80C and 10000
                        ' for 80CCC sum to 160000. 80CCEDeductible then becomes 150000, while the
                        ' 80CCCDeductible column keeps 10000.
                        If dbl80CCEDeductible > 150000 Then
                            dbl80CCEDeductible = 150000
                        End If
                        dRowFormData("80CCEDeductible") = Math.Round(dbl80CCEDeductible, 2)
                    End If

                    dT80C.Close()
                End If


            End If

            '****************************************************************************
            '****************************************************************************
            'for aggregate of VIA deductions
            dRowFormData("AggregateChapVIADeduction") = Val(IIf(IsDBNull(dRowFormDataSal("TotalDedVIA")) = True, 0, dRowFormDataSal("TotalDedVIA")))
            ' The AggregateChapVIADeduction set just above is the whole TotalDedVIA of the salary
            ' row, not the sum of the detail rows built above. TotalTaxableIncome is likewise
            ' copied as saved.
            dRowFormData("TotalTaxableIncome") = Val(IIf(IsDBNull(dRowFormDataSal("TotalTaxableIncome")) = True, 0, dRowFormDataSal("TotalTaxableIncome")))
            dRowFormData("TaxOnTotalIncome") = Val(IIf(IsDBNull(dRowFormDataSal("IncomeTax")) = True, 0, dRowFormDataSal("IncomeTax")))
            dRowFormData("Rebate87A") = Val(IIf(IsDBNull(dRowFormDataSal("Rebate87A")) = True, 0, dRowFormDataSal("Rebate87A")))
            dRowFormData("Surcharge") = Val(IIf(IsDBNull(dRowFormDataSal("Surcharge")) = True, 0, dRowFormDataSal("Surcharge")))
            dRowFormData("EduCess") = Val(IIf(IsDBNull(dRowFormDataSal("EduCess")) = True, 0, dRowFormDataSal("EduCess")))
            ' TaxPayable is rebuilt as tax on income minus the 87A rebate, plus surcharge, plus
            ' cess: 12500 - 2500 + 0 + 400 = 10400.
            dRowFormData("TaxPayable") = Val(IIf(IsDBNull(dRowFormDataSal("IncomeTax")) = True, 0, dRowFormDataSal("IncomeTax"))) - Val(IIf(IsDBNull(dRowFormDataSal("Rebate87A")) = True, 0, dRowFormDataSal("Rebate87A"))) + Val(IIf(IsDBNull(dRowFormDataSal("Surcharge")) = True, 0, dRowFormDataSal("Surcharge"))) + Val(IIf(IsDBNull(dRowFormDataSal("EduCess")) = True, 0, dRowFormDataSal("EduCess")))
            dRowFormData("Relief89") = Val(IIf(IsDBNull(dRowFormDataSal("Relief89")) = True, 0, dRowFormDataSal("Relief89")))
            ' BalanceTaxPayable is taken as saved (TaxAfterRelief) and is not recomputed here as
            ' TaxPayable minus Relief89.
            dRowFormData("BalanceTaxPayable") = Val(IIf(IsDBNull(dRowFormDataSal("NetTaxPayable")) = True, 0, dRowFormDataSal("NetTaxPayable")))
            '****************************************************************************
            '****************************************************************************
            'for details of current employer tax deduction
            dRowFormData("TDSCurrEmployer") = Val(txtTotalOfTotalTaxDeducted.Text)
            ' TDSCurrEmployer above comes from the form's total-tax-deducted box, not from the
            ' salary row, so every pass of the loop writes the same current-employer figure.
            dRowFormData("TDSPrevEmployer") = Val(IIf(IsDBNull(dRowFormDataSal("PrevEmplrTDS")) = True, 0, dRowFormDataSal("PrevEmplrTDS")))
            dRowFormData("TotalTDS") = Val(txtTotalOfTotalTaxDeducted.Text) + Val(IIf(IsDBNull(dRowFormDataSal("PrevEmplrTDS")) = True, 0, dRowFormDataSal("PrevEmplrTDS")))
            ' BalanceRefund is net tax payable minus all TDS: 50000 - (45000 + 8000) = -3000, so
            ' it is negative whenever the deducted tax exceeds the net tax.
            dRowFormData("BalanceRefund") = Val(IIf(IsDBNull(dRowFormDataSal("NetTaxPayable")) = True, 0, dRowFormDataSal("NetTaxPayable"))) - (Val(txtTotalOfTotalTaxDeducted.Text) + Val(IIf(IsDBNull(dRowFormDataSal("PrevEmplrTDS")) = True, 0, dRowFormDataSal("PrevEmplrTDS"))))


            '****************************************************************************
            '****************************************************************************
            'for details of salary certificate
            dRowFormData("FormPlace") = txtPlace.Text
            ' The place and date are assigned as the text of their boxes, with no date parsing
            ' done here.
            dRowFormData("FormDate") = mskDate.Text
            '****************************************************************************
            '****************************************************************************
            Dim dRowFormData10Table1 As DataRow
            '--------------------------------------------------------------------
            '***Delete Record if already exist
            '-----------------------------------------------------------------'---
            strSql = "Delete From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "'  And FormType ='" & strFormTypeSql & "' And CertificateNo='" & strCertNoSql & "'"
            ' The section 10 detail rows follow the same rule as the Chapter VI-A rows: they are
            ' keyed without PAN and cleared only on the first pass.
            If lngSalaryCtr = 0 Then Call RunSql(strSql)
            '--------------------------------------------------------------------
            '***Insert Record
            '--------------------------------------------------------------------
            strSql10D = "Select * From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYSql & "'  And FormType ='" & strFormTypeSql & "' And CertificateNo='" & strCertNoSql & "'"
            dtFormDeduction10Table = New DataTable
            ' The table is reloaded each pass from the select that UpdateDataSet receives at the
            ' end of the pass.
            dtFormDeduction10Table = GetTable(strSql10D)
            Dim strTableUnderSection10 As String = "TDS_UnderSection10Details_" & strFY.Replace("-", "_")
            ' The name uses '_' on both databases. When the table exists, rows are matched on
            ' SalRecNo, which is the salary ID minus one, and on the chosen return type.
            If CheckTableExist(strTableUnderSection10) = True Then
                strSql = "SELECT * FROM " & strTableUnderSection10 & " WHERE  AssesseeNo=" & lblAssesseeNo.Text & " AND SalRecNo=" & lngSalDetailSrNo & " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "'"
                If blnIsMySql = False Then
                    Dim dtr As SqlDataReader
                    dtr = GetReader(strSql)
                    'If Salary Heads are feeded at the time of form 16 genration
                    If dtr.HasRows = True Then
                        ' Each saved exemption is copied as one detail row with its section,
                        ' description and amount.
                        While dtr.Read
                            dRowFormData10Table1 = dtFormDeduction10Table.NewRow
                            dRowFormData10Table1("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dRowFormData10Table1("AY") = Strings.Left(txtAY.Text, 4)
                            dRowFormData10Table1("FormType") = strFormType
                            dRowFormData10Table1("CertificateNo") = strCertNo
                            dRowFormData10Table1("DeducteePAN") = strPAN
                            dRowFormData10Table1("SectionID") = IIf(IsDBNull(dtr("Section")) = True, "", dtr("Section"))
                            dRowFormData10Table1("Description") = IIf(IsDBNull(dtr("DeductionFor")) = True, "", dtr("DeductionFor"))
                            dRowFormData10Table1("Amount") = Val(IIf(IsDBNull(dtr("Amount")) = True, 0, dtr("Amount")))
                            dtFormDeduction10Table.Rows.Add(dRowFormData10Table1)
                        End While
                    Else
                        ' With no saved exemptions, one 'Other Exempt u/s 10' row is written
                        ' without a SectionID. Its amount is OtherSection10Exempt, one of the
                        ' heads the derived table reads as 0.
                        dRowFormData10Table1 = dtFormDeduction10Table.NewRow
                        dRowFormData10Table1("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dRowFormData10Table1("AY") = Strings.Left(txtAY.Text, 4)
                        dRowFormData10Table1("FormType") = strFormType
                        dRowFormData10Table1("CertificateNo") = strCertNo
                        dRowFormData10Table1("DeducteePAN") = strPAN
                        dRowFormData10Table1("Description") = "Other Exempt u/s 10"
                        dRowFormData10Table1("Amount") = Val(IIf(IsDBNull(dRowFormDataSal("OtherSection10Exempt")) = True, 0, dRowFormDataSal("OtherSection10Exempt")))
                        dtFormDeduction10Table.Rows.Add(dRowFormData10Table1)
                    End If
                    dtr.Close()
                Else
                    ' The MySQL reader follows the same logic: it copies the saved exemptions, or
                    ' writes the single fallback row.
                    Dim dtr As MySqlDataReader
                    dtr = GetReaderMysql(strSql)
                    'If Salary Heads are feeded at the time of form 16 genration
                    If dtr.HasRows = True Then
                        While dtr.Read
                            dRowFormData10Table1 = dtFormDeduction10Table.NewRow
                            dRowFormData10Table1("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dRowFormData10Table1("AY") = Strings.Left(txtAY.Text, 4)
                            dRowFormData10Table1("FormType") = strFormType
                            dRowFormData10Table1("CertificateNo") = strCertNo
                            dRowFormData10Table1("DeducteePAN") = strPAN
                            dRowFormData10Table1("SectionID") = IIf(IsDBNull(dtr("Section")) = True, "", dtr("Section"))
                            dRowFormData10Table1("Description") = IIf(IsDBNull(dtr("DeductionFor")) = True, "", dtr("DeductionFor"))
                            dRowFormData10Table1("Amount") = Val(IIf(IsDBNull(dtr("Amount")) = True, 0, dtr("Amount")))
                            dtFormDeduction10Table.Rows.Add(dRowFormData10Table1)
                        End While
                    Else
                        dRowFormData10Table1 = dtFormDeduction10Table.NewRow
                        dRowFormData10Table1("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dRowFormData10Table1("AY") = Strings.Left(txtAY.Text, 4)
                        dRowFormData10Table1("FormType") = strFormType
                        dRowFormData10Table1("CertificateNo") = strCertNo
                        dRowFormData10Table1("DeducteePAN") = strPAN
                        dRowFormData10Table1("Description") = "Other Exempt u/s 10"
                        dRowFormData10Table1("Amount") = Val(IIf(IsDBNull(dRowFormDataSal("OtherSection10Exempt")) = True, 0, dRowFormDataSal("OtherSection10Exempt")))
                        dtFormDeduction10Table.Rows.Add(dRowFormData10Table1)
                    End If
                    dtr.Close()
                End If
            Else
                ' When the section 10 table does not exist, the same single 'Other Exempt u/s 10'
                ' row is written.
                dRowFormData10Table1 = dtFormDeduction10Table.NewRow
                dRowFormData10Table1("AssesseeNo") = Val(lblAssesseeNo.Text)
                dRowFormData10Table1("AY") = Strings.Left(txtAY.Text, 4)
                dRowFormData10Table1("FormType") = strFormType
                dRowFormData10Table1("CertificateNo") = strCertNo
                dRowFormData10Table1("DeducteePAN") = strPAN
                dRowFormData10Table1("Description") = "Other Exempt u/s 10"
                dRowFormData10Table1("Amount") = Val(IIf(IsDBNull(dRowFormDataSal("OtherSection10Exempt")) = True, 0, dRowFormDataSal("OtherSection10Exempt")))
                dtFormDeduction10Table.Rows.Add(dRowFormData10Table1)
            End If


            '--------------------------------------------------------------------
            UpdateDataSet(strSql10D, dtFormDeduction10Table)
            ' Both detail tables are passed to UpdateDataSet together with the select that filled
            ' them, once per salary row, so each pass's detail rows are handed over before the
            ' next pass reloads the tables.
            UpdateDataSet(StrSql24Q, dt80)
            '--------------------------------------------------------------------
            If dRowFormData.RowState = DataRowState.Detached Then
                ' The Part B row is added and handed to UpdateDataSet only while it is still
                ' detached, which is only on the pass that created it. On later passes the reused
                ' row 0 is already in the table, so this block is skipped.
                dtFormTable.Rows.Add(dRowFormData)
                UpdateDataSet(strSql1, dtFormTable)
            End If
            ' The counter moves to the next salary row and also stops the first-pass deletes from
            ' running again.
            lngSalaryCtr = lngSalaryCtr + 1
        Loop
' This label is both the normal exit and the point where the error handler resumes.
L40:
        Exit Sub
' The handler reports the error text, then resumes at L40 to leave the method. The loop is
' abandoned at the failing step.
L41:
        MsgBox("Error at frmForm16TRACESFY1819 : Import16PARTBNew " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L40
    End Sub

    ''' <summary>
    ''' Returns strValue ready to sit between single quotes in SQL text for the active database.
    ''' </summary>
    Private Function EscapeSqlText(ByVal strValue As String) As String
        ' Nothing becomes an empty string, so callers can always concatenate the result.
        If strValue Is Nothing Then
            Return ""
        End If
        ' On MySQL, MySqlHelper.EscapeString is used, which escapes backslashes as well as quotes.
        If blnIsMySql = True Then
            Return MySqlHelper.EscapeString(strValue)
        End If
        ' On SQL Server, each single quote is doubled, so ab'c becomes ab''c.
        Return strValue.Replace("'", "''")
    End Function

End Class
