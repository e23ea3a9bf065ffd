' Builds the Part B (salary computation) section of a Form 16 certificate for one employee PAN by
' copying figures from the annual salary TDS computation tables into the TRACES Form 16 tables.
' Import16PARTBNewComputation first clears the certificate's existing Part B row and its chapter
' VIA and section 10 detail rows. It then reads the PAN's salary computation records, Revised ones
' if any live Revised record exists and Original ones otherwise, and maps each record onto one
' Part B row. Chapter VIA and section 10 breakdowns come from per-record detail tables keyed by
' SalaryID when those tables exist; otherwise a single lump-sum row is built from the record's
' totals. The form's blnIsMySql flag picks SQL Server or MySQL syntax and reader types throughout,
' and form controls supply the assessee number, AY, place, date and current-employer TDS total.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine
Imports System.Net.Mail
Imports MySql.Data.MySqlClient
Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds Part B for one PAN and certificate number. The steps run in a fixed order: guard
    ''' the PAN, locate the computation table, delete the old Part B row, reload its table for the
    ''' schema, choose Revised or Original, then loop over the matching salary records. Each pass
    ''' saves its own section 10 details, Part B row and chapter VIA details.
    ''' </summary>
    Private Sub Import16PARTBNewComputation(strPAN As String, strCertNo As String)

        ' Any runtime failure jumps to L41. This includes an SQL error, a missing column in a
        ' source row, or a short AY text. The remaining records are skipped and the method ends
        ' after a message box.
        On Error GoTo L41
        Dim dtEmployeeDetails As System.Data.DataTable
        Dim drEmployeeDetails As DataRow
        Dim dtDeductions As System.Data.DataTable
        Dim drDeductions As DataRow
        Dim strDeductions As String
        Dim strQueryDeductions As String
        Dim strQueryEmpDetails As String
        Dim blnRevised As Boolean
        Dim i As Long
        Dim strLastYearAY As String
        Dim strTableName As String
        Dim dTotalAmount As Double
        Dim strTempPAN As String
        Dim strSection As String
        Dim strQuery As String
        ' Placeholder PANs and an empty PAN have no salary computation to match. They return
        ' before any delete runs, so existing Part B data for them is left as it was.
        Select Case strPAN
            Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL", ""
                Exit Sub
        End Select

        dTotalAmount = 0
        strTableName = ""
        ' Builds the year pair from the first four characters of txtAY. An AY beginning "2019"
        ' gives Val 2019 - 1 = 2018 and so "2018-2019". Substring(0, 4) throws if txtAY holds
        ' fewer than four characters, and that error goes to the L41 handler.
        strLastYearAY = CStr(Val(txtAY.Text.Substring(0, 4)) - 1) + "-" + txtAY.Text.Substring(0, 4)
        ' MySQL table names use underscores, e.g. TDS_AnnualSalaryTDSTransaction_2018_2019, while
        ' SQL Server keeps the hyphen, e.g. TDS_AnnualSalaryTDSTransaction_2018-2019. The two
        ' detail table names built further down always use underscores on both databases.
        strTableName = "TDS_AnnualSalaryTDSTransaction_" & IIf(blnIsMySql, strLastYearAY.Replace("-", "_"), strLastYearAY)

        ' Without the computation table there is nothing to import. The method stops here, before
        ' the delete below, so the current Part B data survives.
        If CheckTableExist(strTableName) = False Then
            MsgBox("No data found for Annual Salary Transaction - Quarter-4 in Computation Module for AY present in Form 16")
            Exit Sub
        End If
        ' Clears this PAN's Part B row for the certificate before the table is read back. As a
        ' result, the select below normally returns no rows and mainly gives dtEmployeeDetails the
        ' table's columns for NewRow.
        strQuery = "Delete From TDS_TRACES_Form_16New_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "' And  FormType='" & strFormType & "' And CertificateNo='" & strCertNo & "'  And EmployeePAN = '" & strPAN & "'"
        CheckDatabaseConnection()
        RunSql(strQuery)
        ' The same select text is later handed to UpdateDataSet together with dtEmployeeDetails
        ' when the new Part B row is saved.
        strQueryEmpDetails = "Select * From TDS_TRACES_Form_16New_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "' And  FormType='" & strFormType & "' And CertificateNo='" & strCertNo & "'  And EmployeePAN = '" & strPAN & "'"
        dtEmployeeDetails = New System.Data.DataTable
        dtEmployeeDetails = GetTable(strQueryEmpDetails)
        ' Revised records win: if any live Revised record exists for the PAN, only Revised records
        ' are imported; otherwise only Original ones. This test skips records whose UpdationMode
        ' is Delete, empty or NULL. The main query below skips only Delete, so a Revised record
        ' with a NULL UpdationMode does not on its own switch the import to Revised.
        If blnIsMySql = False Then
            strQuery = "Select * From " & strTableName & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Isnull(UpdationMode,'') Not IN ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(PAN)) ='" & strPAN & "'"
            Dim objSDRPANCheck As SqlDataReader = GetReader(strQuery)
            ' Only the presence of rows matters here. The reader is closed without reading any of
            ' them.
            If objSDRPANCheck.HasRows = True Then
                blnRevised = True
            Else
                blnRevised = False
            End If
            objSDRPANCheck.Close()
        Else
            ' Same Revised test in MySQL syntax, with Ifnull in place of Isnull and a
            ' MySqlDataReader in place of the SQL Server reader.
            strQuery = "Select * From " & strTableName & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Ifnull(UpdationMode,'') Not IN ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(PAN)) ='" & strPAN & "'"
            Dim objMySDRPANCheck As MySqlDataReader = GetReaderMysql(strQuery)
            If objMySDRPANCheck.HasRows = True Then
                blnRevised = True
            Else
                blnRevised = False
            End If
            objMySDRPANCheck.Close()
        End If

        dtDeductions = New System.Data.DataTable
        ' i is both the row index into dtDeductions and the pass counter. The first-pass checks
        ' inside the loop rely on it starting at 0.
        i = 0
        Dim lngDedIDOld As Long
        lngDedIDOld = 0
        If blnIsMySql = False Then
            ' The stored PAN is trimmed before it is compared, while strPAN is used exactly as
            ' passed in. The ReturnType literal comes from the blnRevised decision made above.
            strQuery = "Select * From " & strTableName & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Isnull(UpdationMode,'') Not IN ('Delete')   And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And LTRIM(RTRIM(PAN)) ='" & strPAN & "'"
        Else
            ' The computation keeps no section 10 heads, house property income or chapter VIA split: they read 0 or its totals.
            strQuery = "Select *, 0 As TravelConcession10Of5, 0 As Gratuity10of10, 0 As CommutedPension10of10A, 0 As LeaveEncashment10Of10AA, 0 As HRA10of13A, 0 As OtherSection10Exempt, 0 As HPIncome, " &
                "DedChapVIA As OtherDedChapVIA, COALESCE(Ded80CCE,0)+COALESCE(Ded80CCG,0)+COALESCE(DedChapVIA,0) As TotalChapVIADeduction From " & strTableName & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Ifnull(UpdationMode,'') Not IN ('Delete')   And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And LTRIM(RTRIM(PAN)) ='" & strPAN & "'"
        End If
        ' Each returned row is one salary computation record for the PAN. More than one row can
        ' match, and each loop pass maps its record onto the same single Part B row.
        dtDeductions = GetTable(strQuery)
        Dim dblDeductionQualifyingAmount As Double
        Dim dblDeductionAmount As Double
        Dim dblOtherDeduction10Amount As Double
        Dim dblOtherDeductionChapVIAAmount As Double
        Dim lngDedID As Long
        ' Each pass fills the Part B row from the record, rebuilds the chapter VIA details, fills
        ' the tax and TDS totals, rebuilds the section 10 details and then saves. The two detail
        ' deletes are guarded by i = 0, so rows written on one pass are not wiped by the next.
        Do While i < dtDeductions.Rows.Count
            drDeductions = dtDeductions.Rows(i)
            dblDeductionQualifyingAmount = 0
            dblDeductionAmount = 0
            dblOtherDeduction10Amount = 0
            dblOtherDeductionChapVIAAmount = 0

            ' On the first pass the table is empty, because its row was just deleted, so a
            ' detached new row is created. After that row is added at the end of the pass, later
            ' passes fetch and overwrite Rows(0) instead. Only a Detached row leads to the Part B
            ' save further down, so that save runs at most once, on the first pass.
            If dtEmployeeDetails.Rows.Count = 0 Then
                drEmployeeDetails = dtEmployeeDetails.NewRow()
            Else
                drEmployeeDetails = dtEmployeeDetails.Rows(0)
            End If

            ' The detail lookups use lngDedIDOld as SalaryID, not lngDedID. A NULL ID turns into
            ' an empty string through ToString, and Val then returns 0, so those lookups search
            ' for SalaryID 0.
            lngDedID = Val(IIf(IsDBNull(drDeductions("ID")) = True, 0, drDeductions("ID")))
            lngDedIDOld = Val(drDeductions("ID").ToString)

            ' The key columns are set on every pass with the same values the delete and select
            ' above filter on.
            drEmployeeDetails("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            drEmployeeDetails("AssesseeNo") = Val(lblAssesseeNo.Text)
            drEmployeeDetails("FormType") = strFormType
            drEmployeeDetails("CertificateNo") = strCertNo

            ' The stored PAN is cut to its first ten characters, and a NULL PAN becomes an empty
            ' string.
            drEmployeeDetails("EmployeePAN") = Microsoft.VisualBasic.Left(IIf(IsDBNull(drDeductions("PAN")) = True, "", drDeductions("PAN")), 10)
            strTempPAN = Trim(Microsoft.VisualBasic.Left(IIf(IsDBNull(drDeductions("PAN")) = True, "", drDeductions("PAN")), 10))

            ' Every amount follows the same pattern: NULL becomes 0, and any other value goes
            ' through Val, which reads the leading numeric part of its string form. A column
            ' missing from the source row raises an error that ends the import through L41.
            drEmployeeDetails("SalaryA") = Val(IIf(IsDBNull(drDeductions("SalaryAndAllow")) = True, 0, drDeductions("SalaryAndAllow")))
            drEmployeeDetails("SalaryB") = Val(IIf(IsDBNull(drDeductions("Perquisites")) = True, 0, drDeductions("Perquisites")))
            drEmployeeDetails("SalaryC") = Val(IIf(IsDBNull(drDeductions("ProfitInLieu")) = True, 0, drDeductions("ProfitInLieu")))
            ' TotalGrossSalary is the record's current-employer taxable amount, not the sum of
            ' SalaryA to SalaryC. Previous-employer taxable salary is kept in its own column.
            drEmployeeDetails("TotalGrossSalary") = Val(IIf(IsDBNull(drDeductions("CurrEmplrTaxableAmt")) = True, 0, drDeductions("CurrEmplrTaxableAmt")))
            drEmployeeDetails("PreviousEmployerTaxableSal") = Val(IIf(IsDBNull(drDeductions("PrevEmplrTaxableAmt")) = True, 0, drDeductions("PrevEmplrTaxableAmt")))
            ' On MySQL these six section 10 heads come from the zero-valued aliases in the query,
            ' so they are written as 0.
            drEmployeeDetails("TravelConcession10Of5") = Val(IIf(IsDBNull(drDeductions("TravelConcession10Of5")) = True, 0, drDeductions("TravelConcession10Of5")))
            drEmployeeDetails("Gratuity10of10") = Val(IIf(IsDBNull(drDeductions("Gratuity10of10")) = True, 0, drDeductions("Gratuity10of10")))
            drEmployeeDetails("CommutedPension10of10A") = Val(IIf(IsDBNull(drDeductions("CommutedPension10of10A")) = True, 0, drDeductions("CommutedPension10of10A")))
            drEmployeeDetails("LeaveEncashment10Of10AA") = Val(IIf(IsDBNull(drDeductions("LeaveEncashment10Of10AA")) = True, 0, drDeductions("LeaveEncashment10Of10AA")))
            drEmployeeDetails("HRA10of13A") = Val(IIf(IsDBNull(drDeductions("HRA10of13A")) = True, 0, drDeductions("HRA10of13A")))
            drEmployeeDetails("OtherSection10Exempt") = Val(IIf(IsDBNull(drDeductions("OtherSection10Exempt")) = True, 0, drDeductions("OtherSection10Exempt")))
            drEmployeeDetails("Deduction10") = Val(IIf(IsDBNull(drDeductions("Allow10")) = True, 0, drDeductions("Allow10")))

            ' Salary after section 10 is the current-employer taxable amount minus Allow10, e.g.
            ' 500000 - 20000 = 480000. Previous-employer salary is not part of this figure.
            drEmployeeDetails("CurrEmployerSalaryAfterUnderSec10Ded") = Val(IIf(IsDBNull(drDeductions("CurrEmplrTaxableAmt")) = True, 0, drDeductions("CurrEmplrTaxableAmt"))) - Val(IIf(IsDBNull(drDeductions("Allow10")) = True, 0, drDeductions("Allow10")))    '[17]
            drEmployeeDetails("StandardDeduction") = Val(IIf(IsDBNull(drDeductions("StandDeduction16ia")) = True, 0, drDeductions("StandDeduction16ia")))
            drEmployeeDetails("EntertainmentAllowance") = Val(IIf(IsDBNull(drDeductions("EntertainmentTax")) = True, 0, drDeductions("EntertainmentTax"))) '[18b]
            drEmployeeDetails("ProfTax") = Val(IIf(IsDBNull(drDeductions("ProfTax")) = True, 0, drDeductions("ProfTax"))) '[18c]
            ' The section 16 total adds entertainment, professional tax and standard deduction,
            ' e.g. 0 + 2500 + 40000 = 42500. It is recomputed here rather than read from a stored
            ' total.
            drEmployeeDetails("Total16Deduction") = Val(IIf(IsDBNull(drDeductions("EntertainmentTax")) = True, 0, drDeductions("EntertainmentTax"))) + Val(IIf(IsDBNull(drDeductions("ProfTax")) = True, 0, drDeductions("ProfTax"))) + Val(IIf(IsDBNull(drDeductions("StandDeduction16ia")) = True, 0, drDeductions("StandDeduction16ia"))) '[18]
            ' Income chargeable under salaries is the record's own TotalSalaryIncome. It is not
            ' derived here from the salary and deduction figures above.
            drEmployeeDetails("IncomeChargeableToSalary") = Val(IIf(IsDBNull(drDeductions("TotalSalaryIncome")) = True, 0, drDeductions("TotalSalaryIncome"))) '[5]
            drEmployeeDetails("TotalHPIncome") = Val(IIf(IsDBNull(drDeductions("HPIncome")) = True, 0, drDeductions("HPIncome"))) '[25]
            drEmployeeDetails("TotalOtherIncome") = Val(IIf(IsDBNull(drDeductions("OtherIncome")) = True, 0, drDeductions("OtherIncome")))
            ' Adds house property and other income, e.g. -30000 + 12000 = -18000. On MySQL
            ' HPIncome is the zero alias, so this equals OtherIncome.
            drEmployeeDetails("TotalOtherSourceIncome") = Val(IIf(IsDBNull(drDeductions("HPIncome")) = True, 0, drDeductions("HPIncome"))) + Val(IIf(IsDBNull(drDeductions("OtherIncome")) = True, 0, drDeductions("OtherIncome")))
            drEmployeeDetails("GrossTotalIncome") = Val(IIf(IsDBNull(drDeductions("GrossTotalIncome")) = True, 0, drDeductions("GrossTotalIncome")))

            ' The delete filters on assessee, AY, form type and certificate but not PAN. It
            ' therefore clears every chapter VIA detail row of the certificate, and it runs only
            ' on the first pass.
            strQuery = "Delete From TDS_TRACES_Form16New_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "'  And FormType ='" & strFormType & "' And CertificateNo='" & strCertNo & "'"
            If i = 0 Then RunSql(strQuery)
            ' The select is rerun on every pass with the same filter. It supplies the DataTable
            ' that this pass's new detail rows are added to, which is later passed to
            ' UpdateDataSet with this same select text.
            strQueryDeductions = "Select * From TDS_TRACES_Form16New_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "'  And FormType ='" & strFormType & "' And CertificateNo='" & strCertNo & "'"
            Dim dtChapVIADeductions As New System.Data.DataTable
            dtChapVIADeductions = GetTable(strQueryDeductions)
            Dim drChapVIADeductions As DataRow
            ' Always built with underscores, e.g. TDS_ComputationChapVIDetails_2018_2019,
            ' whichever database is in use.
            Dim strTableComputationChapVI As String = "TDS_ComputationChapVIDetails_" & strLastYearAY.Replace("-", "_")
            ' Without the detail table only the record's totals are available. Ded80CCE fills all
            ' four 80C and 80CCE fields, and OtherDedChapVIA becomes one OTHERS detail row and the
            ' three Other chapter VIA fields. On MySQL, OtherDedChapVIA is the DedChapVIA alias
            ' from the main query.
            If CheckTableExist(strTableComputationChapVI) = False Then
                drEmployeeDetails("80CGross") = Val(IIf(IsDBNull(drDeductions("Ded80CCE")) = True, 0, drDeductions("Ded80CCE")))
                drEmployeeDetails("80CDeductible") = Val(IIf(IsDBNull(drDeductions("Ded80CCE")) = True, 0, drDeductions("Ded80CCE")))
                drEmployeeDetails("80CCEGross") = Val(IIf(IsDBNull(drDeductions("Ded80CCE")) = True, 0, drDeductions("Ded80CCE")))
                drEmployeeDetails("80CCEDeductible") = Val(IIf(IsDBNull(drDeductions("Ded80CCE")) = True, 0, drDeductions("Ded80CCE")))
                drChapVIADeductions = dtChapVIADeductions.NewRow
                drChapVIADeductions("AssesseeNo") = Val(lblAssesseeNo.Text)
                drChapVIADeductions("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                drChapVIADeductions("FormType") = strFormType
                ' DeducteePAN takes strPAN as passed in, not the ten-character PAN read from the
                ' record.
                drChapVIADeductions("DeducteePAN") = strPAN
                drChapVIADeductions("CertificateNo") = strCertNo
                drChapVIADeductions("Description") = "Other Deduction under Chapter VIA"
                drChapVIADeductions("SectionID") = "OTHERS"
                drChapVIADeductions("GrossAmount") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                drChapVIADeductions("QualifyingAmt") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                drChapVIADeductions("DeductibleAmt") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                dtChapVIADeductions.Rows.Add(drChapVIADeductions)

                drEmployeeDetails("OtherChapVIAGross") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                drEmployeeDetails("OtherChapVIAQualifying") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                drEmployeeDetails("OtherChapVIADeductible") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
            Else
                ' Detail rows are tied to the salary record through SalaryID, which must equal the
                ' record's ID, within the same assessee.
                strQuery = "select * from " & strTableComputationChapVI & "  where AssesseeNo = " & lblAssesseeNo.Text & " And  SalaryID = " & lngDedIDOld.ToString & " "
                If blnIsMySql = False Then
                    Dim objSDRComputationChapVI As SqlDataReader = GetReader(strQuery)
                    ' A record with no detail rows gets the same lump-sum fallback as a missing
                    ' detail table.
                    If objSDRComputationChapVI.HasRows = False Then
                        drEmployeeDetails("80CGross") = Val(IIf(IsDBNull(drDeductions("Ded80CCE")) = True, 0, drDeductions("Ded80CCE")))
                        drEmployeeDetails("80CDeductible") = Val(IIf(IsDBNull(drDeductions("Ded80CCE")) = True, 0, drDeductions("Ded80CCE")))
                        drEmployeeDetails("80CCEGross") = Val(IIf(IsDBNull(drDeductions("Ded80CCE")) = True, 0, drDeductions("Ded80CCE")))
                        drEmployeeDetails("80CCEDeductible") = Val(IIf(IsDBNull(drDeductions("Ded80CCE")) = True, 0, drDeductions("Ded80CCE")))
                        drChapVIADeductions = dtChapVIADeductions.NewRow
                        drChapVIADeductions("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drChapVIADeductions("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        drChapVIADeductions("FormType") = strFormType
                        drChapVIADeductions("DeducteePAN") = strPAN
                        drChapVIADeductions("CertificateNo") = strCertNo
                        drChapVIADeductions("Description") = "Other Deduction under Chapter VIA"
                        drChapVIADeductions("SectionID") = "OTHERS"
                        drChapVIADeductions("GrossAmount") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                        drChapVIADeductions("QualifyingAmt") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                        drChapVIADeductions("DeductibleAmt") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                        dtChapVIADeductions.Rows.Add(drChapVIADeductions)

                        drEmployeeDetails("OtherChapVIAGross") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                        drEmployeeDetails("OtherChapVIAQualifying") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                        drEmployeeDetails("OtherChapVIADeductible") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                    Else
                        ' These are accumulators for this record's detail rows. The three Other
                        ' sums collect sections not listed below, and the two 80CCE sums add the
                        ' 80C, 80CCC and 80CCD(1) amounts.
                        Dim dOtherChapViaGross As Double = 0.0
                        Dim dOtherChapViaQualify As Double = 0.0
                        Dim dOtherChapViaDeduct As Double = 0.0
                        Dim d80CcdEicontriIndvGross As Double = 0.0
                        Dim d80CcdEicontriIndvDeduct As Double = 0.0
                        While objSDRComputationChapVI.Read
                            ' SectionID is trimmed and upper-cased before matching, so " 80c " is
                            ' handled as 80C. A NULL SectionID becomes an empty string and falls
                            ' into Case Else.
                            strSection = IIf(IsDBNull(objSDRComputationChapVI("SectionID")), "", objSDRComputationChapVI("SectionID")).ToString.Trim.ToUpper()
                            Select Case strSection
                                ' For a listed section the Part B fields are assigned, not added.
                                ' If two detail rows share a section, the last one read wins,
                                ' while the 80CCE sums still include both rows.
                                Case "80C"
                                    drEmployeeDetails("80CGross") = Val(IIf(IsDBNull(objSDRComputationChapVI("GrossAmount")) = True, 0, objSDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80CDeductible") = Val(IIf(IsDBNull(objSDRComputationChapVI("DeductibleAmount")) = True, 0, objSDRComputationChapVI("DeductibleAmount")))
                                    d80CcdEicontriIndvGross += Val(IIf(IsDBNull(objSDRComputationChapVI("GrossAmount")) = True, 0, objSDRComputationChapVI("GrossAmount")))
                                    d80CcdEicontriIndvDeduct += Val(IIf(IsDBNull(objSDRComputationChapVI("DeductibleAmount")) = True, 0, objSDRComputationChapVI("DeductibleAmount")))
                                Case "80CCC"
                                    drEmployeeDetails("80CCCGross") = Val(IIf(IsDBNull(objSDRComputationChapVI("GrossAmount")) = True, 0, objSDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80CCCDeductible") = Val(IIf(IsDBNull(objSDRComputationChapVI("DeductibleAmount")) = True, 0, objSDRComputationChapVI("DeductibleAmount")))
                                    d80CcdEicontriIndvGross += Val(IIf(IsDBNull(objSDRComputationChapVI("GrossAmount")) = True, 0, objSDRComputationChapVI("GrossAmount")))
                                    d80CcdEicontriIndvDeduct += Val(IIf(IsDBNull(objSDRComputationChapVI("DeductibleAmount")) = True, 0, objSDRComputationChapVI("DeductibleAmount")))
                                Case "80CCD(1)"
                                    drEmployeeDetails("80CCD1Gross") = Val(IIf(IsDBNull(objSDRComputationChapVI("GrossAmount")) = True, 0, objSDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80CCD1Deductible") = Val(IIf(IsDBNull(objSDRComputationChapVI("DeductibleAmount")) = True, 0, objSDRComputationChapVI("DeductibleAmount")))
                                    d80CcdEicontriIndvGross += Val(IIf(IsDBNull(objSDRComputationChapVI("GrossAmount")) = True, 0, objSDRComputationChapVI("GrossAmount")))
                                    d80CcdEicontriIndvDeduct += Val(IIf(IsDBNull(objSDRComputationChapVI("DeductibleAmount")) = True, 0, objSDRComputationChapVI("DeductibleAmount")))
                                ' 80CCE rows are skipped because the 80CCE figures are built from
                                ' their parts instead.
                                Case "80CCE"
                                Case "80CCD(1B)"
                                    drEmployeeDetails("80CCD1BGross") = Val(IIf(IsDBNull(objSDRComputationChapVI("GrossAmount")) = True, 0, objSDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80CCD1BDeductible") = Val(IIf(IsDBNull(objSDRComputationChapVI("DeductibleAmount")) = True, 0, objSDRComputationChapVI("DeductibleAmount")))
                                Case "80CCD(2)"
                                    drEmployeeDetails("80CCD2Gross") = Val(IIf(IsDBNull(objSDRComputationChapVI("GrossAmount")) = True, 0, objSDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80CCD2Deductible") = Val(IIf(IsDBNull(objSDRComputationChapVI("DeductibleAmount")) = True, 0, objSDRComputationChapVI("DeductibleAmount")))
                                Case "80D"
                                    drEmployeeDetails("80DGross") = Val(IIf(IsDBNull(objSDRComputationChapVI("GrossAmount")) = True, 0, objSDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80DDeductible") = Val(IIf(IsDBNull(objSDRComputationChapVI("DeductibleAmount")) = True, 0, objSDRComputationChapVI("DeductibleAmount")))
                                Case "80E"
                                    drEmployeeDetails("80EGross") = Val(IIf(IsDBNull(objSDRComputationChapVI("GrossAmount")) = True, 0, objSDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80EDeductible") = Val(IIf(IsDBNull(objSDRComputationChapVI("DeductibleAmount")) = True, 0, objSDRComputationChapVI("DeductibleAmount")))
                                ' Only 80G and 80TTA also carry a qualifying amount into Part B.
                                ' The other listed sections set only gross and deductible.
                                Case "80G"
                                    drEmployeeDetails("80GGross") = Val(IIf(IsDBNull(objSDRComputationChapVI("GrossAmount")) = True, 0, objSDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80GQualifying") = Val(IIf(IsDBNull(objSDRComputationChapVI("QualifyingAmount")) = True, 0, objSDRComputationChapVI("QualifyingAmount")))
                                    drEmployeeDetails("80GDeductible") = Val(IIf(IsDBNull(objSDRComputationChapVI("DeductibleAmount")) = True, 0, objSDRComputationChapVI("DeductibleAmount")))
                                Case "80TTA"
                                    drEmployeeDetails("80TTAGross") = Val(IIf(IsDBNull(objSDRComputationChapVI("GrossAmount")) = True, 0, objSDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80TTAQualifying") = Val(IIf(IsDBNull(objSDRComputationChapVI("QualifyingAmount")) = True, 0, objSDRComputationChapVI("QualifyingAmount")))
                                    drEmployeeDetails("80TTADeductible") = Val(IIf(IsDBNull(objSDRComputationChapVI("DeductibleAmount")) = True, 0, objSDRComputationChapVI("DeductibleAmount")))
                                ' Any other section is added to the Other totals and also kept as
                                ' its own detail row, with its description and its untrimmed
                                ' SectionID. Listed sections get no detail row, so a record whose
                                ' rows are all listed sections adds no chapter VIA detail row.
                                Case Else
                                    dOtherChapViaGross += Val(IIf(IsDBNull(objSDRComputationChapVI("GrossAmount")) = True, 0, objSDRComputationChapVI("GrossAmount")))
                                    dOtherChapViaQualify += Val(IIf(IsDBNull(objSDRComputationChapVI("QualifyingAmount")) = True, 0, objSDRComputationChapVI("QualifyingAmount")))
                                    dOtherChapViaDeduct += Val(IIf(IsDBNull(objSDRComputationChapVI("DeductibleAmount")) = True, 0, objSDRComputationChapVI("DeductibleAmount")))
                                    drChapVIADeductions = dtChapVIADeductions.NewRow
                                    drChapVIADeductions("AssesseeNo") = Val(lblAssesseeNo.Text)
                                    drChapVIADeductions("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                                    drChapVIADeductions("FormType") = strFormType
                                    drChapVIADeductions("DeducteePAN") = strPAN
                                    drChapVIADeductions("CertificateNo") = strCertNo
                                    drChapVIADeductions("Description") = IIf(IsDBNull(objSDRComputationChapVI("DeductionFor")) = True, "", objSDRComputationChapVI("DeductionFor"))
                                    drChapVIADeductions("SectionID") = IIf(IsDBNull(objSDRComputationChapVI("SectionID")) = True, "", objSDRComputationChapVI("SectionID"))
                                    drChapVIADeductions("GrossAmount") = Val(IIf(IsDBNull(objSDRComputationChapVI("GrossAmount")) = True, 0, objSDRComputationChapVI("GrossAmount")))
                                    drChapVIADeductions("QualifyingAmt") = Val(IIf(IsDBNull(objSDRComputationChapVI("QualifyingAmount")) = True, 0, objSDRComputationChapVI("QualifyingAmount")))
                                    drChapVIADeductions("DeductibleAmt") = Val(IIf(IsDBNull(objSDRComputationChapVI("DeductibleAmount")) = True, 0, objSDRComputationChapVI("DeductibleAmount")))
                                    dtChapVIADeductions.Rows.Add(drChapVIADeductions)
                            End Select
                        End While
                        ' The Other totals are rounded to two decimals after the loop because they
                        ' are sums of doubles.
                        drEmployeeDetails("OtherChapVIAGross") = Math.Round(dOtherChapViaGross, 2)
                        drEmployeeDetails("OtherChapVIAQualifying") = Math.Round(dOtherChapViaQualify, 2)
                        drEmployeeDetails("OtherChapVIADeductible") = Math.Round(dOtherChapViaDeduct, 2)
                        drEmployeeDetails("80CCEGross") = Math.Round(d80CcdEicontriIndvGross, 2)
                        ' The combined 80C + 80CCC + 80CCD(1) deductible is capped at 150000, but
                        ' the gross is not. For example, deductibles of 120000 + 20000 + 30000 =
                        ' 170000 become 150000, while 80CCEGross keeps its uncapped sum.
                        If d80CcdEicontriIndvDeduct > 150000 Then
                            d80CcdEicontriIndvDeduct = 150000
                        End If
                        drEmployeeDetails("80CCEDeductible") = Math.Round(d80CcdEicontriIndvDeduct, 2)
                    End If
                    objSDRComputationChapVI.Close()
                Else
                    ' The MySQL branch repeats the SQL Server logic above using a MySqlDataReader.
                    ' Any change to section handling has to be made in both branches.
                    Dim objMySDRComputationChapVI As MySqlDataReader = GetReaderMysql(strQuery)
                    If objMySDRComputationChapVI.HasRows = False Then
                        drEmployeeDetails("80CGross") = Val(IIf(IsDBNull(drDeductions("Ded80CCE")) = True, 0, drDeductions("Ded80CCE")))
                        drEmployeeDetails("80CDeductible") = Val(IIf(IsDBNull(drDeductions("Ded80CCE")) = True, 0, drDeductions("Ded80CCE")))
                        drEmployeeDetails("80CCEGross") = Val(IIf(IsDBNull(drDeductions("Ded80CCE")) = True, 0, drDeductions("Ded80CCE")))
                        drEmployeeDetails("80CCEDeductible") = Val(IIf(IsDBNull(drDeductions("Ded80CCE")) = True, 0, drDeductions("Ded80CCE")))
                        drChapVIADeductions = dtChapVIADeductions.NewRow
                        drChapVIADeductions("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drChapVIADeductions("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        drChapVIADeductions("FormType") = strFormType
                        drChapVIADeductions("DeducteePAN") = strPAN
                        drChapVIADeductions("CertificateNo") = strCertNo
                        drChapVIADeductions("Description") = "Other Deduction under Chapter VIA"
                        drChapVIADeductions("SectionID") = "OTHERS"
                        drChapVIADeductions("GrossAmount") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                        drChapVIADeductions("QualifyingAmt") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                        drChapVIADeductions("DeductibleAmt") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                        dtChapVIADeductions.Rows.Add(drChapVIADeductions)

                        drEmployeeDetails("OtherChapVIAGross") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                        drEmployeeDetails("OtherChapVIAQualifying") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                        drEmployeeDetails("OtherChapVIADeductible") = Val(IIf(IsDBNull(drDeductions("OtherDedChapVIA")) = True, 0, drDeductions("OtherDedChapVIA")))
                    Else
                        Dim dOtherChapViaGross As Double = 0.0
                        Dim dOtherChapViaQualify As Double = 0.0
                        Dim dOtherChapViaDeduct As Double = 0.0
                        Dim d80CcdEicontriIndvGross As Double = 0.0
                        Dim d80CcdEicontriIndvDeduct As Double = 0.0
                        While objMySDRComputationChapVI.Read
                            ' Same normalisation of SectionID as the SQL Server branch, so both
                            ' databases match sections the same way.
                            strSection = IIf(IsDBNull(objMySDRComputationChapVI("SectionID")), "", objMySDRComputationChapVI("SectionID")).ToString.Trim.ToUpper()
                            Select Case strSection
                                Case "80C"
                                    drEmployeeDetails("80CGross") = Val(IIf(IsDBNull(objMySDRComputationChapVI("GrossAmount")) = True, 0, objMySDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80CDeductible") = Val(IIf(IsDBNull(objMySDRComputationChapVI("DeductibleAmount")) = True, 0, objMySDRComputationChapVI("DeductibleAmount")))
                                    d80CcdEicontriIndvGross += Val(IIf(IsDBNull(objMySDRComputationChapVI("GrossAmount")) = True, 0, objMySDRComputationChapVI("GrossAmount")))
                                    d80CcdEicontriIndvDeduct += Val(IIf(IsDBNull(objMySDRComputationChapVI("DeductibleAmount")) = True, 0, objMySDRComputationChapVI("DeductibleAmount")))
                                Case "80CCC"
                                    drEmployeeDetails("80CCCGross") = Val(IIf(IsDBNull(objMySDRComputationChapVI("GrossAmount")) = True, 0, objMySDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80CCCDeductible") = Val(IIf(IsDBNull(objMySDRComputationChapVI("DeductibleAmount")) = True, 0, objMySDRComputationChapVI("DeductibleAmount")))
                                    d80CcdEicontriIndvGross += Val(IIf(IsDBNull(objMySDRComputationChapVI("GrossAmount")) = True, 0, objMySDRComputationChapVI("GrossAmount")))
                                    d80CcdEicontriIndvDeduct += Val(IIf(IsDBNull(objMySDRComputationChapVI("DeductibleAmount")) = True, 0, objMySDRComputationChapVI("DeductibleAmount")))
                                Case "80CCD(1)"
                                    drEmployeeDetails("80CCD1Gross") = Val(IIf(IsDBNull(objMySDRComputationChapVI("GrossAmount")) = True, 0, objMySDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80CCD1Deductible") = Val(IIf(IsDBNull(objMySDRComputationChapVI("DeductibleAmount")) = True, 0, objMySDRComputationChapVI("DeductibleAmount")))
                                    d80CcdEicontriIndvGross += Val(IIf(IsDBNull(objMySDRComputationChapVI("GrossAmount")) = True, 0, objMySDRComputationChapVI("GrossAmount")))
                                    d80CcdEicontriIndvDeduct += Val(IIf(IsDBNull(objMySDRComputationChapVI("DeductibleAmount")) = True, 0, objMySDRComputationChapVI("DeductibleAmount")))
                                Case "80CCE"
                                Case "80CCD(1B)"
                                    drEmployeeDetails("80CCD1BGross") = Val(IIf(IsDBNull(objMySDRComputationChapVI("GrossAmount")) = True, 0, objMySDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80CCD1BDeductible") = Val(IIf(IsDBNull(objMySDRComputationChapVI("DeductibleAmount")) = True, 0, objMySDRComputationChapVI("DeductibleAmount")))
                                Case "80CCD(2)"
                                    drEmployeeDetails("80CCD2Gross") = Val(IIf(IsDBNull(objMySDRComputationChapVI("GrossAmount")) = True, 0, objMySDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80CCD2Deductible") = Val(IIf(IsDBNull(objMySDRComputationChapVI("DeductibleAmount")) = True, 0, objMySDRComputationChapVI("DeductibleAmount")))
                                Case "80D"
                                    drEmployeeDetails("80DGross") = Val(IIf(IsDBNull(objMySDRComputationChapVI("GrossAmount")) = True, 0, objMySDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80DDeductible") = Val(IIf(IsDBNull(objMySDRComputationChapVI("DeductibleAmount")) = True, 0, objMySDRComputationChapVI("DeductibleAmount")))
                                Case "80E"
                                    drEmployeeDetails("80EGross") = Val(IIf(IsDBNull(objMySDRComputationChapVI("GrossAmount")) = True, 0, objMySDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80EDeductible") = Val(IIf(IsDBNull(objMySDRComputationChapVI("DeductibleAmount")) = True, 0, objMySDRComputationChapVI("DeductibleAmount")))
                                Case "80G"
                                    drEmployeeDetails("80GGross") = Val(IIf(IsDBNull(objMySDRComputationChapVI("GrossAmount")) = True, 0, objMySDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80GQualifying") = Val(IIf(IsDBNull(objMySDRComputationChapVI("QualifyingAmount")) = True, 0, objMySDRComputationChapVI("QualifyingAmount")))
                                    drEmployeeDetails("80GDeductible") = Val(IIf(IsDBNull(objMySDRComputationChapVI("DeductibleAmount")) = True, 0, objMySDRComputationChapVI("DeductibleAmount")))
                                Case "80TTA"
                                    drEmployeeDetails("80TTAGross") = Val(IIf(IsDBNull(objMySDRComputationChapVI("GrossAmount")) = True, 0, objMySDRComputationChapVI("GrossAmount")))
                                    drEmployeeDetails("80TTAQualifying") = Val(IIf(IsDBNull(objMySDRComputationChapVI("QualifyingAmount")) = True, 0, objMySDRComputationChapVI("QualifyingAmount")))
                                    drEmployeeDetails("80TTADeductible") = Val(IIf(IsDBNull(objMySDRComputationChapVI("DeductibleAmount")) = True, 0, objMySDRComputationChapVI("DeductibleAmount")))
                                Case Else
                                    dOtherChapViaGross += Val(IIf(IsDBNull(objMySDRComputationChapVI("GrossAmount")) = True, 0, objMySDRComputationChapVI("GrossAmount")))
                                    dOtherChapViaQualify += Val(IIf(IsDBNull(objMySDRComputationChapVI("QualifyingAmount")) = True, 0, objMySDRComputationChapVI("QualifyingAmount")))
                                    dOtherChapViaDeduct += Val(IIf(IsDBNull(objMySDRComputationChapVI("DeductibleAmount")) = True, 0, objMySDRComputationChapVI("DeductibleAmount")))
                                    drChapVIADeductions = dtChapVIADeductions.NewRow
                                    drChapVIADeductions("AssesseeNo") = Val(lblAssesseeNo.Text)
                                    drChapVIADeductions("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                                    drChapVIADeductions("FormType") = strFormType
                                    drChapVIADeductions("DeducteePAN") = strPAN
                                    drChapVIADeductions("CertificateNo") = strCertNo
                                    drChapVIADeductions("Description") = IIf(IsDBNull(objMySDRComputationChapVI("DeductionFor")) = True, "", objMySDRComputationChapVI("DeductionFor"))
                                    drChapVIADeductions("SectionID") = IIf(IsDBNull(objMySDRComputationChapVI("SectionID")) = True, "", objMySDRComputationChapVI("SectionID"))
                                    drChapVIADeductions("GrossAmount") = Val(IIf(IsDBNull(objMySDRComputationChapVI("GrossAmount")) = True, 0, objMySDRComputationChapVI("GrossAmount")))
                                    drChapVIADeductions("QualifyingAmt") = Val(IIf(IsDBNull(objMySDRComputationChapVI("QualifyingAmount")) = True, 0, objMySDRComputationChapVI("QualifyingAmount")))
                                    drChapVIADeductions("DeductibleAmt") = Val(IIf(IsDBNull(objMySDRComputationChapVI("DeductibleAmount")) = True, 0, objMySDRComputationChapVI("DeductibleAmount")))
                                    dtChapVIADeductions.Rows.Add(drChapVIADeductions)
                            End Select
                        End While
                        drEmployeeDetails("OtherChapVIAGross") = Math.Round(dOtherChapViaGross, 2)
                        drEmployeeDetails("OtherChapVIAQualifying") = Math.Round(dOtherChapViaQualify, 2)
                        drEmployeeDetails("OtherChapVIADeductible") = Math.Round(dOtherChapViaDeduct, 2)
                        drEmployeeDetails("80CCEGross") = Math.Round(d80CcdEicontriIndvGross, 2)
                        If d80CcdEicontriIndvDeduct > 150000 Then
                            d80CcdEicontriIndvDeduct = 150000
                        End If
                        drEmployeeDetails("80CCEDeductible") = Math.Round(d80CcdEicontriIndvDeduct, 2)
                    End If
                    objMySDRComputationChapVI.Close()
                End If
            End If
            ''''''''''''''''''''end chapvia
            drEmployeeDetails("AggregateChapVIADeduction") = Val(IIf(IsDBNull(drDeductions("TotalChapVIADeduction")) = True, 0, drDeductions("TotalChapVIADeduction")))
            ' Like the aggregate chapter VIA figure just above, which comes from
            ' TotalChapVIADeduction (on MySQL the query's sum of Ded80CCE, Ded80CCG and
            ' DedChapVIA), taxable income and tax are copied from the record rather than rebuilt.
            ' They need not agree with the capped detail figures.
            drEmployeeDetails("TotalTaxableIncome") = Val(IIf(IsDBNull(drDeductions("TotalTaxableIncome")) = True, 0, drDeductions("TotalTaxableIncome"))) '[39]
            drEmployeeDetails("TaxOnTotalIncome") = Val(IIf(IsDBNull(drDeductions("TaxOnIncome")) = True, 0, drDeductions("TaxOnIncome"))) '[40]
            drEmployeeDetails("Rebate87A") = Val(IIf(IsDBNull(drDeductions("Rebate87A")) = True, 0, drDeductions("Rebate87A"))) '[41]
            drEmployeeDetails("Surcharge") = Val(IIf(IsDBNull(drDeductions("Surcharge")) = True, 0, drDeductions("Surcharge"))) '[42]
            drEmployeeDetails("EduCess") = Val(IIf(IsDBNull(drDeductions("EduCess")) = True, 0, drDeductions("EduCess")))
            ' Tax payable is recomputed as tax on income less the 87A rebate plus surcharge plus
            ' cess. For example, 50000 - 0 + 0 + 2000 = 52000, or 12500 - 12500 + 0 + 0 = 0.
            drEmployeeDetails("TaxPayable") = Val(IIf(IsDBNull(drDeductions("TaxOnIncome")) = True, 0, drDeductions("TaxOnIncome"))) - Val(IIf(IsDBNull(drDeductions("Rebate87A")) = True, 0, drDeductions("Rebate87A"))) + Val(IIf(IsDBNull(drDeductions("Surcharge")) = True, 0, drDeductions("Surcharge"))) + Val(IIf(IsDBNull(drDeductions("EduCess")) = True, 0, drDeductions("EduCess")))
            drEmployeeDetails("Relief89") = Val(IIf(IsDBNull(drDeductions("Relief89")) = True, 0, drDeductions("Relief89"))) '[45]
            ' Balance payable is the record's TotalTaxPayable. It is not the TaxPayable computed
            ' above minus Relief89.
            drEmployeeDetails("BalanceTaxPayable") = Val(IIf(IsDBNull(drDeductions("TotalTaxPayable")) = True, 0, drDeductions("TotalTaxPayable"))) '[46]
            ' Current-employer TDS comes from the form's txtTotalOfTotalTaxDeducted total, not
            ' from the computation record, so it reflects what the form shows when the import
            ' runs. Non-numeric text gives 0 through Val.
            drEmployeeDetails("TDSCurrEmployer") = Val(txtTotalOfTotalTaxDeducted.Text)
            drEmployeeDetails("TDSPrevEmployer") = Val(IIf(IsDBNull(drDeductions("TDSPrevEmployer")) = True, 0, drDeductions("TDSPrevEmployer")))
            drEmployeeDetails("TotalTDS") = Val(txtTotalOfTotalTaxDeducted.Text) + Val(IIf(IsDBNull(drDeductions("TDSPrevEmployer")) = True, 0, drDeductions("TDSPrevEmployer")))
            ' Balance = TotalTaxPayable - (form TDS + previous-employer TDS), e.g. 52000 - (40000
            ' + 5000) = 7000. A negative result means more was deducted than is payable.
            drEmployeeDetails("BalanceRefund") = Val(IIf(IsDBNull(drDeductions("TotalTaxPayable")) = True, 0, drDeductions("TotalTaxPayable"))) - (Val(txtTotalOfTotalTaxDeducted.Text) + Val(IIf(IsDBNull(drDeductions("TDSPrevEmployer")) = True, 0, drDeductions("TDSPrevEmployer"))))
            drEmployeeDetails("FormPlace") = txtPlace.Text
            ' Place and date are copied as text straight from the form controls, with no parsing
            ' or checking here.
            drEmployeeDetails("FormDate") = mskDate.Text       '[48]

            Dim dtOtherDeduction10 As New System.Data.DataTable
            Dim drOtherDeduction10 As DataRow
            ' As with chapter VIA, this delete clears the certificate's section 10 detail rows for
            ' all PANs, and it runs on the first pass only.
            strQuery = "Delete From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "'  And FormType ='" & strFormType & "' And CertificateNo='" & strCertNo & "'"
            If i = 0 Then RunSql(strQuery)
            strDeductions = "Select * From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "'  And FormType ='" & strFormType & "' And CertificateNo='" & strCertNo & "'"
            dtOtherDeduction10 = GetTable(strDeductions)
            ' Always built with underscores, e.g. TDS_ComputationUnderSection10Details_2018_2019,
            ' on both databases.
            Dim strTableComputationUnderSec10 As String = "TDS_ComputationUnderSection10Details_" & strLastYearAY.Replace("-", "_")
            If CheckTableExist(strTableComputationUnderSec10) = True Then
                ' Detail rows are keyed by the same SalaryID as the chapter VIA lookup. In this
                ' table the section column is named Section, not SectionID.
                strQuery = "SELECT * FROM " & strTableComputationUnderSec10 & " WHERE  AssesseeNo=" & lblAssesseeNo.Text & " And SalaryID =" & lngDedIDOld.ToString
                If blnIsMySql = False Then
                    Dim objSectionDeductionsDetails As SqlDataReader = GetReader(strQuery)
                    ' Each detail row becomes one section 10 row carrying its section, description
                    ' and amount. No total is computed here.
                    If objSectionDeductionsDetails.HasRows = True Then
                        While objSectionDeductionsDetails.Read
                            drOtherDeduction10 = dtOtherDeduction10.NewRow
                            drOtherDeduction10("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drOtherDeduction10("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                            drOtherDeduction10("FormType") = strFormType
                            drOtherDeduction10("CertificateNo") = strCertNo
                            drOtherDeduction10("DeducteePAN") = strPAN
                            drOtherDeduction10("SectionID") = IIf(IsDBNull(objSectionDeductionsDetails("Section")) = True, "", objSectionDeductionsDetails("Section"))
                            drOtherDeduction10("Description") = IIf(IsDBNull(objSectionDeductionsDetails("DeductionFor")) = True, "", objSectionDeductionsDetails("DeductionFor"))
                            drOtherDeduction10("Amount") = Val(IIf(IsDBNull(objSectionDeductionsDetails("Amount")) = True, 0, objSectionDeductionsDetails("Amount")))
                            dtOtherDeduction10.Rows.Add(drOtherDeduction10)
                        End While
                    Else
                        ' With no detail rows, one catch-all "Other Exempt u/s 10" row carries the
                        ' record's OtherSection10Exempt amount, and SectionID is left unset.
                        drOtherDeduction10 = dtOtherDeduction10.NewRow
                        drOtherDeduction10("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drOtherDeduction10("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        drOtherDeduction10("FormType") = strFormType
                        drOtherDeduction10("CertificateNo") = strCertNo
                        drOtherDeduction10("DeducteePAN") = strPAN
                        drOtherDeduction10("Description") = "Other Exempt u/s 10"
                        drOtherDeduction10("Amount") = Val(IIf(IsDBNull(drDeductions("OtherSection10Exempt")) = True, 0, drDeductions("OtherSection10Exempt")))
                        dtOtherDeduction10.Rows.Add(drOtherDeduction10)
                    End If
                    objSectionDeductionsDetails.Close()
                Else
                    Dim objMySectionDeductionsDetails As MySqlDataReader = GetReaderMysql(strQuery)
                    If objMySectionDeductionsDetails.HasRows = True Then
                        While objMySectionDeductionsDetails.Read
                            drOtherDeduction10 = dtOtherDeduction10.NewRow
                            drOtherDeduction10("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drOtherDeduction10("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                            drOtherDeduction10("FormType") = strFormType
                            drOtherDeduction10("CertificateNo") = strCertNo
                            drOtherDeduction10("DeducteePAN") = strPAN
                            drOtherDeduction10("SectionID") = IIf(IsDBNull(objMySectionDeductionsDetails("Section")) = True, "", objMySectionDeductionsDetails("Section"))
                            drOtherDeduction10("Description") = IIf(IsDBNull(objMySectionDeductionsDetails("DeductionFor")) = True, "", objMySectionDeductionsDetails("DeductionFor"))
                            drOtherDeduction10("Amount") = Val(IIf(IsDBNull(objMySectionDeductionsDetails("Amount")) = True, 0, objMySectionDeductionsDetails("Amount")))
                            dtOtherDeduction10.Rows.Add(drOtherDeduction10)
                        End While
                    Else
                        ' On MySQL, OtherSection10Exempt is the zero alias from the main query, so
                        ' this fallback row carries 0.
                        drOtherDeduction10 = dtOtherDeduction10.NewRow
                        drOtherDeduction10("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drOtherDeduction10("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        drOtherDeduction10("FormType") = strFormType
                        drOtherDeduction10("CertificateNo") = strCertNo
                        drOtherDeduction10("DeducteePAN") = strPAN
                        drOtherDeduction10("Description") = "Other Exempt u/s 10"
                        drOtherDeduction10("Amount") = Val(IIf(IsDBNull(drDeductions("OtherSection10Exempt")) = True, 0, drDeductions("OtherSection10Exempt")))
                        dtOtherDeduction10.Rows.Add(drOtherDeduction10)
                    End If
                    objMySectionDeductionsDetails.Close()
                End If

            Else
                ' A missing detail table gets the same single fallback row.
                drOtherDeduction10 = dtOtherDeduction10.NewRow
                drOtherDeduction10("AssesseeNo") = Val(lblAssesseeNo.Text)
                drOtherDeduction10("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                drOtherDeduction10("FormType") = strFormType
                drOtherDeduction10("CertificateNo") = strCertNo
                drOtherDeduction10("DeducteePAN") = strPAN
                drOtherDeduction10("Description") = "Other Exempt u/s 10"
                drOtherDeduction10("Amount") = Val(IIf(IsDBNull(drDeductions("OtherSection10Exempt")) = True, 0, drDeductions("OtherSection10Exempt")))
                dtOtherDeduction10.Rows.Add(drOtherDeduction10)
            End If
            ' Saves run in this order on every pass: section 10 details first, then the Part B row
            ' if it was newly created, then chapter VIA details. Each UpdateDataSet call receives
            ' the select text that loaded its table.
            UpdateDataSet(strDeductions, dtOtherDeduction10)
            ' Adding the row moves it out of the Detached state. That is why later passes find it
            ' at Rows(0) and skip this block.
            If drEmployeeDetails.RowState = DataRowState.Detached Then
                dtEmployeeDetails.Rows.Add(drEmployeeDetails)
                UpdateDataSet(strQueryEmpDetails, dtEmployeeDetails)
            End If
            UpdateDataSet(strQueryDeductions, dtChapVIADeductions)

            i = i + 1
        Loop
' Both the normal end of the loop and the error path finish here.
L40:
        Exit Sub
L41:
        ' Shows the error text and resumes at L40, which ends the method. Records not yet
        ' processed are skipped, and rows already written by earlier deletes and saves stay as
        ' they are.
        MsgBox("Error at frmForm16TRACESFY1819 : Import16PARTBNewComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L40
    End Sub

End Class
