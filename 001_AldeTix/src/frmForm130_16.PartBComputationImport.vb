' Builds the Form 16 Part B records for one employee certificate from the year's annual salary
' computation tables, for the assessee in lblAssesseeNo and the year in txtAY.
' Import16PARTBNewComputation first deletes the certificate's Part B, chapter VI-A and section 10
' rows. It reads each table back with the same filter, which gives an empty table carrying the
' column layout. It fills that table from the computation row and saves it through
' Connect.UpdateDataSet. The employee is matched by PAN, or by name when the PAN is a placeholder,
' and a Revised return is taken in preference to the Original. SqlText escapes the PAN, name,
' certificate number and year before they go into SQL text, and blnIsMySql picks the SQL dialect
' throughout.
Imports System.Data.SqlClient
Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form


#Region "variable"

    ''' <summary>
    ''' strPAN, strEmployeeName and strCertNo select the employee and the certificate.
    ''' dblTDSDeducted is written as the current employer's TDS and feeds TotalTDS and
    ''' BalanceRefund; no current-employer TDS is read from the computation row.
    ''' </summary>
    Private Sub Import16PARTBNewComputation(ByVal strPAN As String, ByVal strEmployeeName As String, ByVal strCertNo As String, ByVal dblTDSDeducted As Double)
        ' Any runtime error, including a column missing from a queried table, jumps to L41. L41
        ' shows the message and resumes at L40 to leave. Deletes and saves already run before the
        ' error are not undone here.
        On Error GoTo L41
        Dim blnRevflag As Boolean
        Dim strSQL, UpdateSQL, StrType, StrChapVIAType, StrOtherDed10Type, CompTableName As String
        Dim dtTraces_Form_16PartBDetails, dtComputationdetails As DataTable
        Dim drdr16 As DataRow
        Dim i, DeducteeId As Long
        Dim OtherDedChapVIA As Double = 0
        Dim AssessmentYear As String
        Dim sqlPAN, sqlEmployeeName, sqlCertNo, sqlAY As String
        ' The escaped copies are used only inside SQL strings. The DataRow fields below take the
        ' raw strPAN and strCertNo.
        sqlPAN = SqlText(strPAN)
        sqlEmployeeName = SqlText(strEmployeeName)
        sqlCertNo = SqlText(strCertNo)
        ' The AY filter uses only the first four characters of txtAY: "2026-2027" gives "2026".
        ' Every row written below stores the same four characters in AY.
        sqlAY = SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4))
        CompTableName = ""
        ' txtAY holds the year chosen in the client list (Load), the year the computation tables
        ' are named by: "2026-2027" reads TDS_AnnualSalaryTDSTransactionNew_2026_2027.
        AssessmentYear = txtAY.Text
        CompTableName = "TDS_AnnualSalaryTDSTransactionNew_" & Replace(AssessmentYear, "-", "_")
        ' If the year's computation table is absent, the method stops before any delete runs, so
        ' the certificate's existing Part B data is left as it was.
        If Not GalreRen_TDS.CheckTableExist(CompTableName) Then
            MsgBox("No data found for Annual Salary Transaction - Quarter-4 in " &
                   "Computation Module for AY present in Form 16", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' The certificate's Part B row is deleted and then selected again with the same filter.
        ' The table read next is therefore normally empty but has the schema NewRow needs, so the
        ' import replaces rather than merges. FormType '16New-Corporate' appears in every filter
        ' and every row written, and must match everywhere for the delete, select and save to line
        ' up.
        strSQL = "Delete From TDS_TRACES_Form_16New_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & sqlAY & "' And CertificateNo='" & sqlCertNo & "'  And  FormType='16New-Corporate' "
        Call DataGateway.CheckDatabaseConnection()
        Connect.RunSql(strSQL)
        ' StrType is kept because the same select is passed to UpdateDataSet after the loop to
        ' save this table.
        StrType = "Select * From TDS_TRACES_Form_16New_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & sqlAY & "' And CertificateNo='" & sqlCertNo & "'  And  FormType='16New-Corporate' "
        dtTraces_Form_16PartBDetails = New DataTable
        dtTraces_Form_16PartBDetails = Connect.GetTable(StrType)
        ' PANAPPLIED, PANINVALID, PANNOTAVBL or a blank PAN cannot identify the employee, so the
        ' computation row is matched on the trimmed EmployeeName instead. Otherwise it is matched
        ' on the trimmed PAN. The same test is repeated below for the fetch.
        If Trim(strPAN) = "PANAPPLIED" Or Trim(strPAN) = "PANINVALID" Or Trim(strPAN) = "PANNOTAVBL" Or Trim(strPAN) = "" Then
            If Not blnIsMySql Then
                ' This probe only asks whether a Revised row exists. Its filter drops rows whose
                ' UpdationMode is 'Delete' or empty, and a null mode counts as empty through
                ' Isnull/Ifnull. A Revised row with no UpdationMode therefore does not set
                ' blnRevflag.
                UpdateSQL = "Select * From [" & CompTableName & "]  where AssesseeNo = " & lblAssesseeNo.Text & " And Isnull(UpdationMode,'') Not IN ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(EmployeeName))='" & sqlEmployeeName & "'"
            Else
                ' MySQL variant: the table name is not bracket-quoted and Ifnull stands in for
                ' Isnull; the filter is otherwise the same as the SQL Server text.
                UpdateSQL = "Select * From " & CompTableName & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Ifnull(UpdationMode,'') Not IN ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(EmployeeName))='" & sqlEmployeeName & "'"
            End If
        Else
            ' The column is trimmed in SQL but strPAN is not, so a PAN passed with surrounding
            ' spaces will not match any row.
            If Not blnIsMySql Then
                UpdateSQL = "Select * From [" & CompTableName & "]  where AssesseeNo = " & lblAssesseeNo.Text & " And Isnull(UpdationMode,'') Not IN ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(PAN))='" & sqlPAN & "'"
            Else
                UpdateSQL = "Select * From " & CompTableName & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Ifnull(UpdationMode,'') Not IN ('Delete','')   And ReturnType = 'Revised' And LTRIM(RTRIM(PAN))='" & sqlPAN & "'"
            End If
        End If


        ' Only HasRows is used from the reader, so it is closed without reading any row.
        If Not blnIsMySql Then
            Dim dtr As SqlDataReader
            dtr = Connect.GetReader(UpdateSQL)
            If dtr.HasRows Then
                blnRevflag = True
            Else
                blnRevflag = False
            End If
            dtr.Close()
        Else
            Dim dtr As MySql.Data.MySqlClient.MySqlDataReader
            dtr = Connect.GetReaderMysql(UpdateSQL)
            If dtr.HasRows Then
                blnRevflag = True
            Else
                blnRevflag = False
            End If
            dtr.Close()
        End If

        dtComputationdetails = New DataTable
        i = 0
        DeducteeId = 0
        ' The fetch filter differs from the probe: it excludes only 'Delete', so rows with an
        ' empty or null UpdationMode are kept. Example: a Revised row with UpdationMode 'Insert'
        ' sets blnRevflag, and then only Revised rows are fetched. With no such row, Original rows
        ' are fetched, including those with a null mode.
        If Trim(strPAN) = "PANAPPLIED" Or Trim(strPAN) = "PANINVALID" Or Trim(strPAN) = "PANNOTAVBL" Or Trim(strPAN) = "" Then
            If Not blnIsMySql Then
                UpdateSQL = "Select * From [" & CompTableName & "]  where AssesseeNo = " & lblAssesseeNo.Text & " And isnull(UpdationMode,'') Not IN ('Delete')   And ReturnType = '" & IIf(blnRevflag = True, "Revised", "Original") & "' And LTRIM(RTRIM(EmployeeName)) ='" & sqlEmployeeName & "'"
            Else
                UpdateSQL = "Select * From " & CompTableName & "  where AssesseeNo = " & lblAssesseeNo.Text & " And ifnull(UpdationMode,'') Not IN ('Delete')   And ReturnType = '" & IIf(blnRevflag = True, "Revised", "Original") & "' And LTRIM(RTRIM(EmployeeName)) ='" & sqlEmployeeName & "'"
            End If
        Else
            If Not blnIsMySql Then
                UpdateSQL = "Select * From [" & CompTableName & "]  where AssesseeNo = " & lblAssesseeNo.Text & " And Isnull(UpdationMode,'') Not IN ('Delete')   And ReturnType = '" & IIf(blnRevflag = True, "Revised", "Original") & "' And LTRIM(RTRIM(PAN)) ='" & sqlPAN & "'"
            Else
                UpdateSQL = "Select * From " & CompTableName & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Ifnull(UpdationMode,'') Not IN ('Delete')   And ReturnType = '" & IIf(blnRevflag = True, "Revised", "Original") & "' And LTRIM(RTRIM(PAN)) ='" & sqlPAN & "'"
            End If
        End If

        ' Each fetched row is processed in turn, and every row found writes into the same Part B
        ' record.
        dtComputationdetails = Connect.GetTable(UpdateSQL)
        Dim DrComputation As DataRow
        For i = 0 To dtComputationdetails.Rows.Count - 1
            DrComputation = dtComputationdetails.Rows(i)

            Dim dAmount, mComm, DeductibleTotal, QualifyingTotal As Double
            dAmount = 0
            mComm = 0
            DeductibleTotal = 0
            QualifyingTotal = 0

            ' The table starts empty after the delete, so the first pass creates a new row. Later
            ' passes get Rows(0), which is the row added at the end of the first pass, and
            ' overwrite its fields. A certificate therefore ends with a single Part B row, whose
            ' fields hold the values of the last pass that set them.
            If (dtTraces_Form_16PartBDetails.Rows.Count = 0) Then
                drdr16 = dtTraces_Form_16PartBDetails.NewRow
            Else
                drdr16 = dtTraces_Form_16PartBDetails.Rows(0)
            End If

            ' The computation row's ID is the SalaryID key for the chapter VI-A and section 10
            ' lookups below. Val stops at the first non-numeric character, so a null or
            ' non-numeric ID gives 0 and looks up SalaryID 0.
            DeducteeId = CLng(Microsoft.VisualBasic.Val(DrComputation("ID").ToString))
            drdr16("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            drdr16("AssesseeNo") = Microsoft.VisualBasic.Val(lblAssesseeNo.Text)
            drdr16("FormType") = "16New-Corporate"
            drdr16("CertificateNo") = strCertNo
            ' OptedNewRegime is copied only when both the computation table and the Part B table
            ' have the column. Years whose tables lack it skip the field instead of failing.
            If dtComputationdetails.Columns.Contains("OptedNewRegime") And dtTraces_Form_16PartBDetails.Columns.Contains("OptedNewRegime") Then
                ' This is a string comparison. It orders correctly because the years share the
                ' fixed "YYYY-YYYY" form: "2025-2026" >= "2024-2025" is true. From that year on
                ' the flag is written inverted: "N" becomes "Y", and any other value, including
                ' empty, becomes "N". Earlier years copy it unchanged.
                If txtAY.Text >= "2024-2025" Then
                    If DrComputation("OptedNewRegime").ToString = "N" Then
                        drdr16("OptedNewRegime") = "Y"
                    Else
                        drdr16("OptedNewRegime") = "N"
                    End If
                Else
                    drdr16("OptedNewRegime") = DrComputation("OptedNewRegime").ToString
                End If
            End If
            ' A null PAN becomes empty, and a longer value is cut to its first ten characters.
            drdr16("EmployeePAN") = Microsoft.VisualBasic.Left(CStr(IIf(IsDBNull(DrComputation("PAN")), "", DrComputation("PAN"))), 10)
            ' Every amount below follows one pattern: a null column becomes 0, and Val turns the
            ' value into a Double. IIf evaluates both arguments, so the column is always read. A
            ' column missing from the table raises an error and ends the import through L41.
            drdr16("SalaryA") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("SalaryAndAllow")), 0, DrComputation("SalaryAndAllow")))
            drdr16("SalaryB") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Perquisites")), 0, DrComputation("Perquisites")))
            drdr16("SalaryC") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("ProfitInLieu")), 0, DrComputation("ProfitInLieu")))
            ' TotalGrossSalary is CurrEmplrTaxableAmt alone. PrevEmplrTaxableAmt goes to its own
            ' field and is not added into any total here.
            drdr16("TotalGrossSalary") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("CurrEmplrTaxableAmt")), 0, DrComputation("CurrEmplrTaxableAmt")))

            drdr16("PreviousEmployerTaxableSal") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("PrevEmplrTaxableAmt")), 0, DrComputation("PrevEmplrTaxableAmt")))
            drdr16("TravelConcession10Of5") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("TravelConcession10Of5")), 0, DrComputation("TravelConcession10Of5")))
            drdr16("Gratuity10of10") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Gratuity10of10")), 0, DrComputation("Gratuity10of10")))
            drdr16("CommutedPension10of10A") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("CommutedPension10of10A")), 0, DrComputation("CommutedPension10of10A")))
            drdr16("LeaveEncashment10Of10AA") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("LeaveEncashment10Of10AA")), 0, DrComputation("LeaveEncashment10Of10AA")))
            drdr16("HRA10of13A") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("HRA10of13A")), 0, DrComputation("HRA10of13A")))
            drdr16("OtherSplAllow10of14") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherSplAllow10of14")), 0, DrComputation("OtherSplAllow10of14")))
            drdr16("OtherSection10Exempt") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherSection10Exempt")), 0, DrComputation("OtherSection10Exempt")))
            drdr16("Deduction10") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Allow10")), 0, DrComputation("Allow10")))
            ' Salary after section 10 is derived here rather than read. Example:
            ' CurrEmplrTaxableAmt 800000 less Allow10 50000 gives 750000. Allow10 is also the
            ' value stored in Deduction10.
            drdr16("CurrEmployerSalaryAfterUnderSec10Ded") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("CurrEmplrTaxableAmt")), 0, DrComputation("CurrEmplrTaxableAmt"))) - Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Allow10")), 0, DrComputation("Allow10")))
            drdr16("StandardDeduction") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("StandDeduction16ia")), 0, DrComputation("StandDeduction16ia")))
            drdr16("EntertainmentAllowance") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("EntertainmentTax")), 0, DrComputation("EntertainmentTax")))
            drdr16("ProfTax") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("ProfTax")), 0, DrComputation("ProfTax")))
            ' Total16Deduction is the sum of the three fields set just above. Example:
            ' EntertainmentTax 0 + ProfTax 2500 + StandDeduction16ia 50000 = 52500.
            ' IncomeChargeableToSalary is not derived from it but read from TotalSalaryIncome.
            drdr16("Total16Deduction") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("EntertainmentTax")), 0, DrComputation("EntertainmentTax"))) + Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("ProfTax")), 0, DrComputation("ProfTax"))) + Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("StandDeduction16ia")), 0, DrComputation("StandDeduction16ia")))
            drdr16("IncomeChargeableToSalary") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("TotalSalaryIncome")), 0, DrComputation("TotalSalaryIncome")))
            drdr16("TotalHPIncome") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("HPIncome")), 0, DrComputation("HPIncome")))

            drdr16("TotalOtherIncome") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherIncome")), 0, DrComputation("OtherIncome")))
            ' TotalOtherSourceIncome adds house property to other income. Example: HPIncome -20000
            ' and OtherIncome 15000 give -5000, so a house property loss lowers it.
            drdr16("TotalOtherSourceIncome") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("HPIncome")), 0, DrComputation("HPIncome"))) + Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherIncome")), 0, DrComputation("OtherIncome")))

            ' GrossTotalIncome is read from the computation row, not summed from the fields above.
            drdr16("GrossTotalIncome") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("GrossTotalIncome")), 0, DrComputation("GrossTotalIncome")))

            ' The certificate's chapter VI-A rows are deleted and reread on every pass, so each
            ' pass starts from an empty table. With several computation rows, only the detail rows
            ' of the last pass remain saved.
            strSQL = "Delete From TDS_TRACES_Form16New_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & sqlAY & "'  And FormType ='16New-Corporate' And CertificateNo='" & sqlCertNo & "'"
            Call Connect.RunSql(strSQL)
            ' StrChapVIAType is reused as the select that UpdateDataSet saves this table through
            ' at the end of the pass.
            StrChapVIAType = "Select * From TDS_TRACES_Form16New_ChapVIA_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & sqlAY & "'  And FormType ='16New-Corporate' And CertificateNo='" & sqlCertNo & "'"
            Dim dtTraces_16PartBChapVIADetails As New DataTable
            dtTraces_16PartBChapVIADetails = Connect.GetTable(StrChapVIAType)

            Dim ComputationChapVIDetails, Query As String
            Dim drChapVIA As DataRow
            ' The per-section breakdown is in a table named by year like the computation table:
            ' "2026-2027" gives TDS_ComputationChapVIDetails_2026_2027.
            ComputationChapVIDetails = "TDS_ComputationChapVIDetails_" & Replace(AssessmentYear, "-", "_")
            ' Without that table, the breakdown falls back to the totals on the computation row.
            ' Ded80CCE fills both the 80C and 80CCE gross and deductible fields. OtherDedChapVIA
            ' becomes one detail row with SectionID OTHERS, whose gross, qualifying and deductible
            ' amounts are all that same value.
            If Not GalreRen_TDS.CheckTableExist(ComputationChapVIDetails) Then
                drdr16("80CGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Ded80CCE")), 0, DrComputation("Ded80CCE")))
                drdr16("80CDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Ded80CCE")), 0, DrComputation("Ded80CCE")))
                drdr16("80CCEGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Ded80CCE")), 0, DrComputation("Ded80CCE")))
                drdr16("80CCEDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Ded80CCE")), 0, DrComputation("Ded80CCE")))
                ' The OTHERS row takes the raw strPAN, so DeducteePAN holds the placeholder text,
                ' such as PANNOTAVBL, when that was passed.
                drChapVIA = dtTraces_16PartBChapVIADetails.NewRow()
                drChapVIA("AssesseeNo") = Microsoft.VisualBasic.Val(lblAssesseeNo.Text)
                drChapVIA("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                drChapVIA("FormType") = "16New-Corporate"
                drChapVIA("DeducteePAN") = strPAN
                drChapVIA("CertificateNo") = strCertNo
                drChapVIA("Description") = "Other Deduction under Chapter VIA"
                drChapVIA("SectionID") = "OTHERS"
                drChapVIA("GrossAmount") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))
                drChapVIA("QualifyingAmt") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))
                drChapVIA("DeductibleAmt") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))
                dtTraces_16PartBChapVIADetails.Rows.Add(drChapVIA)

                ' The Part B other chapter VI-A fields repeat the same OtherDedChapVIA figure, so
                ' they agree with the single OTHERS detail row.
                drdr16("OtherChapVIAGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))
                drdr16("OtherChapVIAQualifying") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))
                drdr16("OtherChapVIADeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))

            Else
                ' Only sections with a positive gross or deductible amount are fetched, so
                ' all-zero rows neither fill fields nor create detail rows.
                If Not blnIsMySql Then
                    Query = "select * from " & ComputationChapVIDetails & "  where AssesseeNo = " & lblAssesseeNo.Text & " And  SalaryID = " & DeducteeId.ToString() & " And (Isnull(GrossAmount,0) > 0  Or Isnull(DeductibleAmount,0) > 0)"
                Else
                    Query = "select * from " & ComputationChapVIDetails & "  where AssesseeNo = " & lblAssesseeNo.Text & " And  SalaryID = " & DeducteeId.ToString() & " And (Ifnull(GrossAmount,0) > 0  Or Ifnull(DeductibleAmount,0) > 0)"
                End If

                If Not blnIsMySql Then
                    Dim dtr As SqlDataReader
                    dtr = Connect.GetReader(Query)

                    ' If no positive section row exists for this SalaryID, the same fallback as a
                    ' missing table applies, built from Ded80CCE and OtherDedChapVIA.
                    If Not dtr.HasRows Then
                        drdr16("80CGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Ded80CCE")), 0, DrComputation("Ded80CCE")))
                        drdr16("80CDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Ded80CCE")), 0, DrComputation("Ded80CCE")))
                        drdr16("80CCEGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Ded80CCE")), 0, DrComputation("Ded80CCE")))
                        drdr16("80CCEDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Ded80CCE")), 0, DrComputation("Ded80CCE")))
                        drChapVIA = dtTraces_16PartBChapVIADetails.NewRow()
                        drChapVIA("AssesseeNo") = Microsoft.VisualBasic.Val(lblAssesseeNo.Text)
                        drChapVIA("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        drChapVIA("FormType") = "16New-Corporate"
                        drChapVIA("DeducteePAN") = strPAN
                        drChapVIA("CertificateNo") = strCertNo
                        drChapVIA("Description") = "Other Deduction under Chapter VIA"
                        drChapVIA("SectionID") = "OTHERS"
                        drChapVIA("GrossAmount") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))
                        drChapVIA("QualifyingAmt") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))
                        drChapVIA("DeductibleAmt") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))

                        dtTraces_16PartBChapVIADetails.Rows.Add(drChapVIA)

                        drdr16("OtherChapVIAGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))
                        drdr16("OtherChapVIAQualifying") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))
                        drdr16("OtherChapVIADeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))

                    Else
                        ' The sums for the 80CCE aggregate, and for sections without their own
                        ' Part B fields, start at zero for each computation row.
                        Dim dOtherChapVIAGross, dOtherChapVIAQualifying, dOtherChapVIADeductible As Double
                        Dim d80CCEGross, d80CCEDeductible As Double
                        dOtherChapVIAGross = 0
                        dOtherChapVIAQualifying = 0
                        dOtherChapVIADeductible = 0
                        d80CCEGross = 0
                        d80CCEDeductible = 0
                        Dim sectionId As String
                        ' The query has no ORDER BY, so rows arrive in whatever order the database
                        ' returns them.
                        While dtr.Read
                            ' SectionID is trimmed and upper-cased before matching, so " 80c " is
                            ' handled as "80C". A null section becomes empty and falls to Case
                            ' Else.
                            sectionId = IIf(IsDBNull(dtr("SectionID")), "", dtr("SectionID")).ToString.Trim.ToUpper
                            Select Case sectionId
                                ' 80C, 80CCC and 80CCD(1) each set their own fields and also add
                                ' into the 80CCE sums. Example: 80C gross 150000, 80CCC 20000 and
                                ' 80CCD(1) 10000 give 80CCEGross 180000. If a section appears
                                ' twice, its own fields keep the last row's amounts while the
                                ' 80CCE sums include both rows.
                                Case "80C"
                                    drdr16("80CGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80CDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                    d80CCEGross += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    d80CCEDeductible += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case "80CCC"
                                    drdr16("80CCCGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80CCCDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                    d80CCEGross += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    d80CCEDeductible += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case "80CCD(1)"
                                    drdr16("80CCD1Gross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80CCD1Deductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                    d80CCEGross += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    d80CCEDeductible += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                ' A row labelled 80CCE does nothing. The 80CCE fields come only
                                ' from the three sums, so a stored aggregate is not added on top
                                ' of them.
                                Case "80CCE"
                                ' 80CCD(1B) and the sections after it fill only their own fields
                                ' and stay outside the 80CCE sums. Among the named sections, only
                                ' 80G and 80TTA carry a qualifying amount into Part B.
                                Case "80CCD(1B)"
                                    drdr16("80CCD1BGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80CCD1BDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case "80CCD(2)"
                                    drdr16("80CCD2Gross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80CCD2Deductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case "80D"
                                    drdr16("80DGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80DDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case "80E"
                                    drdr16("80EGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80EDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case "80G"
                                    drdr16("80GGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80GQualifying") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("QualifyingAmount")), 0, dtr("QualifyingAmount")))
                                    drdr16("80GDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case "80TTA"
                                    drdr16("80TTAGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80TTAQualifying") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("QualifyingAmount")), 0, dtr("QualifyingAmount")))
                                    drdr16("80TTADeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                ' Any other section is added to the other chapter VI-A sums. It is
                                ' also written as its own detail row, with SectionID as stored
                                ' (untrimmed) and DeductionFor as the description. Example: 80DD
                                ' 75000 and 80U 125000 give OtherChapVIAGross 200000 and two
                                ' detail rows.
                                Case Else
                                    dOtherChapVIAGross += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    dOtherChapVIAQualifying += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("QualifyingAmount")), 0, dtr("QualifyingAmount")))
                                    dOtherChapVIADeductible += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                    drChapVIA = dtTraces_16PartBChapVIADetails.NewRow()
                                    drChapVIA("AssesseeNo") = Microsoft.VisualBasic.Val(lblAssesseeNo.Text)
                                    drChapVIA("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                                    drChapVIA("FormType") = "16New-Corporate"
                                    drChapVIA("DeducteePAN") = strPAN
                                    drChapVIA("CertificateNo") = strCertNo
                                    drChapVIA("Description") = IIf(IsDBNull(dtr("DeductionFor")), "", dtr("DeductionFor"))
                                    drChapVIA("SectionID") = IIf(IsDBNull(dtr("SectionID")), "", dtr("SectionID"))
                                    drChapVIA("GrossAmount") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drChapVIA("QualifyingAmt") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("QualifyingAmount")), 0, dtr("QualifyingAmount")))
                                    drChapVIA("DeductibleAmt") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                    dtTraces_16PartBChapVIADetails.Rows.Add(drChapVIA)
                            End Select
                        End While
                        ' The sums are rounded to two decimals only when written; each row's
                        ' amount is added unrounded. If no 80C, 80CCC or 80CCD(1) row was read,
                        ' 80CCEGross and 80CCEDeductible are written as 0.
                        drdr16("OtherChapVIAGross") = Math.Round(dOtherChapVIAGross, 2)
                        drdr16("OtherChapVIAQualifying") = Math.Round(dOtherChapVIAQualifying, 2)
                        drdr16("OtherChapVIADeductible") = Math.Round(dOtherChapVIADeductible, 2)
                        drdr16("80CCEGross") = Math.Round(d80CCEGross, 2)
                        drdr16("80CCEDeductible") = Math.Round(d80CCEDeductible, 2)
                    End If
                    dtr.Close()
                Else
                    ' MySQL path: the same handling as the SQL Server branch above, through a
                    ' MySqlDataReader. Any change to one branch needs the same change in the
                    ' other.
                    Dim dtr As MySql.Data.MySqlClient.MySqlDataReader
                    dtr = Connect.GetReaderMysql(Query)

                    If Not dtr.HasRows Then
                        drdr16("80CGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Ded80CCE")), 0, DrComputation("Ded80CCE")))
                        drdr16("80CDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Ded80CCE")), 0, DrComputation("Ded80CCE")))
                        drdr16("80CCEGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Ded80CCE")), 0, DrComputation("Ded80CCE")))
                        drdr16("80CCEDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Ded80CCE")), 0, DrComputation("Ded80CCE")))
                        drChapVIA = dtTraces_16PartBChapVIADetails.NewRow()
                        drChapVIA("AssesseeNo") = Microsoft.VisualBasic.Val(lblAssesseeNo.Text)
                        drChapVIA("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        drChapVIA("FormType") = "16New-Corporate"
                        drChapVIA("DeducteePAN") = strPAN
                        drChapVIA("CertificateNo") = strCertNo
                        drChapVIA("Description") = "Other Deduction under Chapter VIA"
                        drChapVIA("SectionID") = "OTHERS"
                        drChapVIA("GrossAmount") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))
                        drChapVIA("QualifyingAmt") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))
                        drChapVIA("DeductibleAmt") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))

                        dtTraces_16PartBChapVIADetails.Rows.Add(drChapVIA)

                        drdr16("OtherChapVIAGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))
                        drdr16("OtherChapVIAQualifying") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))
                        drdr16("OtherChapVIADeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherDedChapVIA")), 0, DrComputation("OtherDedChapVIA")))

                    Else
                        Dim dOtherChapVIAGross, dOtherChapVIAQualifying, dOtherChapVIADeductible As Double
                        Dim d80CCEGross, d80CCEDeductible As Double
                        dOtherChapVIAGross = 0
                        dOtherChapVIAQualifying = 0
                        dOtherChapVIADeductible = 0
                        d80CCEGross = 0
                        d80CCEDeductible = 0
                        Dim sectionId As String
                        While dtr.Read
                            sectionId = IIf(IsDBNull(dtr("SectionID")), "", dtr("SectionID")).ToString.Trim.ToUpper
                            Select Case sectionId
                                Case "80C"
                                    drdr16("80CGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80CDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                    d80CCEGross += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    d80CCEDeductible += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case "80CCC"
                                    drdr16("80CCCGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80CCCDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                    d80CCEGross += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    d80CCEDeductible += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case "80CCD(1)"
                                    drdr16("80CCD1Gross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80CCD1Deductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                    d80CCEGross += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    d80CCEDeductible += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case "80CCE"
                                Case "80CCD(1B)"
                                    drdr16("80CCD1BGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80CCD1BDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case "80CCD(2)"
                                    drdr16("80CCD2Gross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80CCD2Deductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case "80D"
                                    drdr16("80DGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80DDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case "80E"
                                    drdr16("80EGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80EDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case "80G"
                                    drdr16("80GGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80GQualifying") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("QualifyingAmount")), 0, dtr("QualifyingAmount")))
                                    drdr16("80GDeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case "80TTA"
                                    drdr16("80TTAGross") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drdr16("80TTAQualifying") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("QualifyingAmount")), 0, dtr("QualifyingAmount")))
                                    drdr16("80TTADeductible") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                Case Else
                                    dOtherChapVIAGross += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    dOtherChapVIAQualifying += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("QualifyingAmount")), 0, dtr("QualifyingAmount")))
                                    dOtherChapVIADeductible += Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                    drChapVIA = dtTraces_16PartBChapVIADetails.NewRow()
                                    drChapVIA("AssesseeNo") = Microsoft.VisualBasic.Val(lblAssesseeNo.Text)
                                    drChapVIA("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                                    drChapVIA("FormType") = "16New-Corporate"
                                    drChapVIA("DeducteePAN") = strPAN
                                    drChapVIA("CertificateNo") = strCertNo
                                    drChapVIA("Description") = IIf(IsDBNull(dtr("DeductionFor")), "", dtr("DeductionFor"))
                                    drChapVIA("SectionID") = IIf(IsDBNull(dtr("SectionID")), "", dtr("SectionID"))
                                    drChapVIA("GrossAmount") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("GrossAmount")), 0, dtr("GrossAmount")))
                                    drChapVIA("QualifyingAmt") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("QualifyingAmount")), 0, dtr("QualifyingAmount")))
                                    drChapVIA("DeductibleAmt") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("DeductibleAmount")), 0, dtr("DeductibleAmount")))
                                    dtTraces_16PartBChapVIADetails.Rows.Add(drChapVIA)
                            End Select
                        End While
                        drdr16("OtherChapVIAGross") = Math.Round(dOtherChapVIAGross, 2)
                        drdr16("OtherChapVIAQualifying") = Math.Round(dOtherChapVIAQualifying, 2)
                        drdr16("OtherChapVIADeductible") = Math.Round(dOtherChapVIADeductible, 2)
                        drdr16("80CCEGross") = Math.Round(d80CCEGross, 2)
                        drdr16("80CCEDeductible") = Math.Round(d80CCEDeductible, 2)
                    End If
                    dtr.Close()
                End If

            End If

            ' The aggregate chapter VI-A deduction is read from TotalChapVIADeduction, not summed
            ' from the section fields above, so the two come from separate sources.
            drdr16("AggregateChapVIADeduction") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("TotalChapVIADeduction")), 0, DrComputation("TotalChapVIADeduction")))
            drdr16("TotalTaxableIncome") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("TotalTaxableIncome")), 0, DrComputation("TotalTaxableIncome")))
            drdr16("TaxOnTotalIncome") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("TaxOnIncome")), 0, DrComputation("TaxOnIncome")))
            drdr16("Rebate87A") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Rebate87A")), 0, DrComputation("Rebate87A")))
            drdr16("Surcharge") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Surcharge")), 0, DrComputation("Surcharge")))
            drdr16("EduCess") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("EduCess")), 0, DrComputation("EduCess")))
            ' TaxPayable is derived as TaxOnIncome less Rebate87A plus Surcharge plus EduCess.
            ' Example: 60000 - 0 + 0 + 2400 = 62400. BalanceTaxPayable below is read from
            ' TotalTaxPayable instead, and Relief89 is not subtracted anywhere in this method.
            drdr16("TaxPayable") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("TaxOnIncome")), 0, DrComputation("TaxOnIncome"))) - Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Rebate87A")), 0, DrComputation("Rebate87A"))) + Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Surcharge")), 0, DrComputation("Surcharge"))) + Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("EduCess")), 0, DrComputation("EduCess")))
            drdr16("Relief89") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("Relief89")), 0, DrComputation("Relief89")))
            drdr16("BalanceTaxPayable") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("TotalTaxPayable")), 0, DrComputation("TotalTaxPayable")))
            ' The current employer's TDS is the caller's dblTDSDeducted; the previous employer's
            ' TDS comes from the computation row.
            drdr16("TDSCurrEmployer") = dblTDSDeducted
            drdr16("TDSPrevEmployer") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("TDSPrevEmployer")), 0, DrComputation("TDSPrevEmployer")))
            ' TotalTDS = dblTDSDeducted + TDSPrevEmployer. Example: 50000 + 10000 = 60000.
            drdr16("TotalTDS") = dblTDSDeducted + Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("TDSPrevEmployer")), 0, DrComputation("TDSPrevEmployer")))
            ' BalanceRefund is TotalTaxPayable less TotalTDS. Example: 62400 - 60000 = 2400. A
            ' negative result means more tax was deducted than is payable.
            drdr16("BalanceRefund") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("TotalTaxPayable")), 0, DrComputation("TotalTaxPayable"))) - (dblTDSDeducted + Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("TDSPrevEmployer")), 0, DrComputation("TDSPrevEmployer"))))

            ' Place and date are copied as text from the form's controls, so the date is stored
            ' exactly as mskDate shows it.
            drdr16("FormPlace") = txtPlace.Text
            drdr16("FormDate") = mskDate.Text

            Dim dtTraces_Form16PartBSchesule80GDetails As New DataTable

            ' The certificate's section 10 detail rows are deleted and reread on each pass, like
            ' the chapter VI-A rows, and saved at the end of the pass.
            strSQL = "Delete From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & sqlAY & "'  And FormType ='16New-Corporate' And CertificateNo='" & sqlCertNo & "'"
            Call Connect.RunSql(strSQL)
            StrOtherDed10Type = "Select * From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & sqlAY & "'  And FormType ='16New-Corporate' And CertificateNo='" & sqlCertNo & "'"
            dtTraces_Form16PartBSchesule80GDetails = Connect.GetTable(StrOtherDed10Type)

            Dim Section10DeductionDetails As String
            ' The year's section 10 breakdown table is named like the others: "2026-2027" gives
            ' TDS_ComputationUnderSection10Details_2026_2027.
            Section10DeductionDetails = "TDS_ComputationUnderSection10Details_" & Replace(AssessmentYear, "-", "_")

            Dim dr10 As DataRow

            If GalreRen_TDS.CheckTableExist(Section10DeductionDetails) Then
                ' Every row for this SalaryID is taken, with no amount filter, unlike the chapter
                ' VI-A query.
                strSQL = "SELECT * FROM " & Section10DeductionDetails & " WHERE  AssesseeNo=" & lblAssesseeNo.Text & " And SalaryID =" & DeducteeId.ToString()
                If Not blnIsMySql Then
                    Dim dtr As SqlDataReader
                    dtr = Connect.GetReader(strSQL)
                    ' Each stored row becomes one detail row with its Section, DeductionFor and
                    ' Amount. If there are no rows, one row described "Other Exempt u/s 10"
                    ' carries OtherSection10Exempt and leaves SectionID unset.
                    If dtr.HasRows Then
                        While dtr.Read()
                            dr10 = dtTraces_Form16PartBSchesule80GDetails.NewRow
                            dr10("AssesseeNo") = Microsoft.VisualBasic.Val(lblAssesseeNo.Text)
                            dr10("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                            dr10("FormType") = "16New-Corporate"
                            dr10("CertificateNo") = strCertNo
                            dr10("DeducteePAN") = strPAN
                            dr10("SectionID") = IIf(IsDBNull(dtr("Section")), "", dtr("Section"))
                            dr10("Description") = IIf(IsDBNull(dtr("DeductionFor")), "", dtr("DeductionFor"))
                            dr10("Amount") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("Amount")), 0, dtr("Amount")))
                            dtTraces_Form16PartBSchesule80GDetails.Rows.Add(dr10)
                        End While
                    Else
                        dr10 = dtTraces_Form16PartBSchesule80GDetails.NewRow
                        dr10("AssesseeNo") = Microsoft.VisualBasic.Val(lblAssesseeNo.Text)
                        dr10("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        dr10("FormType") = "16New-Corporate"
                        dr10("CertificateNo") = strCertNo
                        dr10("DeducteePAN") = strPAN
                        dr10("Description") = "Other Exempt u/s 10"
                        dr10("Amount") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherSection10Exempt")), 0, DrComputation("OtherSection10Exempt")))
                        dtTraces_Form16PartBSchesule80GDetails.Rows.Add(dr10)
                    End If
                    dtr.Close()
                    If dtr IsNot Nothing Then
                        dtr.Close()
                    End If
                Else
                    ' MySQL path: it builds the same rows as the SQL Server branch above.
                    Dim dtr As MySql.Data.MySqlClient.MySqlDataReader
                    dtr = Connect.GetReaderMysql(strSQL)
                    If dtr.HasRows Then
                        While dtr.Read()
                            dr10 = dtTraces_Form16PartBSchesule80GDetails.NewRow
                            dr10("AssesseeNo") = Microsoft.VisualBasic.Val(lblAssesseeNo.Text)
                            dr10("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                            dr10("FormType") = "16New-Corporate"
                            dr10("CertificateNo") = strCertNo
                            dr10("DeducteePAN") = strPAN
                            dr10("SectionID") = IIf(IsDBNull(dtr("Section")), "", dtr("Section"))
                            dr10("Description") = IIf(IsDBNull(dtr("DeductionFor")), "", dtr("DeductionFor"))
                            dr10("Amount") = Microsoft.VisualBasic.Val(IIf(IsDBNull(dtr("Amount")), 0, dtr("Amount")))
                            dtTraces_Form16PartBSchesule80GDetails.Rows.Add(dr10)
                        End While
                    Else
                        dr10 = dtTraces_Form16PartBSchesule80GDetails.NewRow
                        dr10("AssesseeNo") = Microsoft.VisualBasic.Val(lblAssesseeNo.Text)
                        dr10("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        dr10("FormType") = "16New-Corporate"
                        dr10("CertificateNo") = strCertNo
                        dr10("DeducteePAN") = strPAN
                        dr10("Description") = "Other Exempt u/s 10"
                        dr10("Amount") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherSection10Exempt")), 0, DrComputation("OtherSection10Exempt")))
                        dtTraces_Form16PartBSchesule80GDetails.Rows.Add(dr10)
                    End If
                    dtr.Close()
                    If dtr IsNot Nothing Then
                        dtr.Close()
                    End If
                End If
            Else
                ' With no year table, the single "Other Exempt u/s 10" row is built from
                ' OtherSection10Exempt, as in the no-rows case.
                dr10 = dtTraces_Form16PartBSchesule80GDetails.NewRow
                dr10("AssesseeNo") = Microsoft.VisualBasic.Val(lblAssesseeNo.Text)
                dr10("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                dr10("FormType") = "16New-Corporate"
                dr10("CertificateNo") = strCertNo
                dr10("DeducteePAN") = strPAN
                dr10("Description") = "Other Exempt u/s 10"
                dr10("Amount") = Microsoft.VisualBasic.Val(IIf(IsDBNull(DrComputation("OtherSection10Exempt")), 0, DrComputation("OtherSection10Exempt")))
                dtTraces_Form16PartBSchesule80GDetails.Rows.Add(dr10)
            End If
            ' The save order is section 10 details first, then the chapter VI-A rows; the part B
            ' row is saved after the loop.
            Connect.UpdateDataSet(StrOtherDed10Type, dtTraces_Form16PartBSchesule80GDetails)

            ' The part B row is added to the table only after every field has been set. A later
            ' pass finds it already in the table; it is saved once, after the last pass.
            If drdr16.RowState = DataRowState.Detached Then
                dtTraces_Form_16PartBDetails.Rows.Add(drdr16)
            End If
            Connect.UpdateDataSet(StrChapVIAType, dtTraces_16PartBChapVIADetails)
        Next
        ' The Part B table is saved once, after all passes. If a later pass fails, the old Part B
        ' row stays deleted and no new one is saved, while the detail rows of finished passes
        ' remain.
        Connect.UpdateDataSet(StrType, dtTraces_Form_16PartBDetails)
' L40 is the normal exit and also where the error handler resumes.
L40:
        Exit Sub
L41:
        ' The error is shown to the user and not raised, so the caller returns normally either
        ' way.
        MsgBox("Error at frmForm130_16 : Import16PARTBNewComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L40
    End Sub

    ''' <summary>
    ''' Escapes a value for a single-quoted SQL literal, turning each ' into ''. On MySQL each
    ''' backslash is doubled first, because MySQL treats backslash as an escape character in string
    ''' literals by default. Example: O'Neil\x becomes O''Neil\\x on MySQL and O''Neil\x on SQL
    ''' Server.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Dim text As String = value
        If blnIsMySql Then
            text = Replace(text, "\", "\\")
        End If
        Return Replace(text, "'", "''")
    End Function

#End Region
End Class
