' Rebuilds the Form 16A certificate records for one assessee, assessment year and quarter that are
' marked as coming from the non-resident TDS computation. It reads the year's non-resident
' transaction table and the challan table TDS_ComputationChallan.
' GenerateFromNonResidentTDSComputation first deletes the old records from TDS_Form16A and its
' three child tables, keeping copies for the error handler, and numbers the new certificates after
' the highest CertificateID still in use. It makes one certificate per distinct PAN, then one per
' deductee name among rows whose PAN is blank or a placeholder token. Along the way it fills
' in-memory tables for the certificate header, the payment summary and two deposit annexures, and
' saves all four only after both passes finish. Every query is built as text, with EscapeSqlText
' escaping text values for SQL Server or MySQL as blnIsMySql selects.
Imports System.Data.SqlClient
Imports AldeTix.Connect
Imports MySql.Data.MySqlClient
Partial Public Class frmForm131_16A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All input comes from the form's controls (assessee label, AY, quarter, period dates,
    ''' certificate number, place, date, receipt number) and from one prompt asking for the original
    ''' or revised return. Results are written straight to the database; nothing is returned, and
    ''' success or failure is reported by message box.
    ''' </summary>
    Private Sub GenerateFromNonResidentTDSComputation()
        Dim strPANKeyN As String = ""
        ' PAN of the certificate opened last in the PAN pass; a following batch row with this PAN
        ' is skipped, so a PAN listed under two names still gets one certificate.
        Dim strPANKey As String = ""
        ' CertificateID of the certificate opened last; set to -1 on the first row of each pass,
        ' so the first row always differs from it and opens a certificate.
        Dim lngCertificateID As Double = -1
        Dim strSQL As String
        Dim strSQLMain As String
        Dim strSQLDetails As String
        Dim strSQLPayments As String
        Dim strSQLDepositAnnex As String
        Dim strSQLDeduction As String
        Dim strSQLDeposit As String
        Dim dtMain As DataTable
        Dim dtDetails As DataTable
        Dim drMain As DataRow
        Dim drDetails As DataRow
        Dim rsMainLocal As DataTable
        Dim rsDetailLocal_DepositAnnex As DataTable
        Dim rsPayments As DataTable
        Dim strResidentialStatus As String
        Dim strPANStatus As String
        Dim rsTemp As DataTable
        Dim strRemark As String
        Dim strPAN As String
        Dim strSection As String
        Dim strDeducteeName As String
        Dim strDeducteeOldName As String = ""
        Dim lngDeducteeCounter As Long
        Dim strUpdationMode As String
        Dim strAddress As String
        Dim rsBatch As DataTable
        Dim drBatch As DataRow
        Dim arr As Object
        Dim iResidentialStatus As Object
        ' Highest CertificateID in use, read after the deletes and raised by one for each new
        ' certificate, so the IDs of both passes form one unbroken run after the existing ones.
        Dim lngLastCertificateNo As Double = 0
        Dim blnIsRevisedReturn As Boolean = False
        Dim iRev As Integer
        Dim lngAutoCertificateNo As Double = 0
        Dim strReturnType As String
        ' Counts only the certificates of this run, starting from 1, so AutoCertificateNumber is
        ' assigned afresh whatever IDs already exist.
        Dim lngNextAutoCertificateNumber As Double = 0
        Dim strAddress1 As String
        Dim strAYText As String
        Dim strQuarterText As String
        Dim strQuarterNo As String
        Dim strPANFilter As String
        ' The rows each delete below removes, kept so that the error handler can put them back when
        ' no new certificates were saved.
        Dim dtOldSummary, dtOldAnnexureI, dtOldAnnexureII, dtOld16A As DataTable
        ' Errors in the setup below, up to and including the year-table check, are passed over and
        ' execution goes on with the next statement; the error handler is armed only after the
        ' table is known to exist.
        On Error Resume Next
        strSQL = ""
        ' Holds the address of each 27Q deductee of this assessee; the PAN pass looks it up by
        ' upper-cased PAN to build DeducteeAddress.
        Dim dt As DataTable = New DataTable()
        CheckDatabaseConnection()
        ' PAN is upper-cased into PAN1, and the lookup upper-cases the PAN it searches for, so the
        ' match holds whatever case the PAN was stored in.
        strSQL = "Select Address1, Address2, Address3, Pin,Upper(PAN) as PAN1  from TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo ='27Q' "
        dt = GetTable(strSQL)

        ' The return's year table: 001's Form 144, or 006's 27Q form, which names it with the year as
        ' shown (the file is linked into 006).
        Dim tblYear As String = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text, "TDSForm144_NonResidentTDSTransaction_" & TaxPro_TDS.strTaxYear)
        ' SQL Server quotes the table name with brackets and MySQL with backticks, so the name
        ' built from the year text is read as one identifier however that text is formed.
        If blnIsMySql = False Then
            strSQLDeduction = "[" & tblYear & "]"
        Else
            strSQLDeduction = "`" & tblYear & "`"
        End If
        ' The challan table is shared by both providers; each join below narrows it by AssesseeNo
        ' and ReturnType before matching on ChallanID.
        strSQLDeposit = "TDS_ComputationChallan"

        ' Trim with these characters strips only the enclosing brackets or backticks, so "[TDS_X]"
        ' becomes "TDS_X" for the existence check. When the table is missing the method ends
        ' before anything is deleted.
        If CheckTableExist(strSQLDeduction.Trim("["c, "]"c, "`"c)) = False Then
            MsgBox("TDS Data Not Present for the Selected Quarter of the AY", vbInformation)
            Exit Sub
        End If
        ' From here on, any error jumps to err_Renamed, which shows the message and hands the kept
        ' rows to RestoreDeletedCertificates.
        On Error GoTo err_Renamed
        ' Answering No skips the whole body, so nothing is deleted or generated.
        If MsgBox("This will delete all the existing certificate generated from NonSalary TDS Computation for Quarter - " & cboQuarter.Text & vbNewLine & " of F.Y. " & frmAssesseeIndex.cboFY.Text & " And assign the Auto Certificate No. Freshly Do you want to continue ? (Yes/No)", vbYesNo + vbInformation) = vbYes Then

            ' Escaped once here and reused in every query. The quarter number is the last
            ' character of the combo text, so a text ending in "3" becomes 'Quarter-3' in the
            ' certificate tables, while the computation table is matched on the full combo text.
            strAYText = EscapeSqlText(txtAY.Text)
            strQuarterText = EscapeSqlText(cboQuarter.Text)
            strQuarterNo = EscapeSqlText(Strings.Right(cboQuarter.Text, 1))
            ' The three child tables are cleared before TDS_Form16A because each delete picks its
            ' CertificateIDs through a subquery on the TDS_Form16A rows marked
            ' NonResidenceComputation; once those rows were gone, the subqueries would match
            ' nothing. Only certificates of this assessee, AY and quarter from this source are
            ' touched.
            strSQL = "Delete From TDS_Form16A_PaymentSummary  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYText & "' And Quarter = 'Quarter-" & strQuarterNo & "' And CertificateID IN (Select CertificateID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYText & "' And Quarter = 'Quarter-" & strQuarterNo & "' And CertificateGeneratedFrom = 'NonResidenceComputation' )"
            ' Replace with start 1 and count 1 turns only the leading "Delete From" into "Select *
            ' From" and leaves the subquery alone, so the kept copy holds exactly the rows the
            ' delete then removes.
            dtOldSummary = GetTable(Replace(strSQL, "Delete From", "Select * From", 1, 1))
            RunSql(strSQL)
            strSQL = "Delete From TDS_Form16A_AnnexureI  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYText & "' And Quarter = 'Quarter-" & strQuarterNo & "' And CertificateID IN (Select CertificateID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYText & "' And Quarter = 'Quarter-" & strQuarterNo & "' And CertificateGeneratedFrom = 'NonResidenceComputation' )"
            dtOldAnnexureI = GetTable(Replace(strSQL, "Delete From", "Select * From", 1, 1))
            RunSql(strSQL)
            strSQL = "Delete From TDS_Form16A_AnnexureII  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYText & "' And Quarter = 'Quarter-" & strQuarterNo & "' And CertificateID IN (Select CertificateID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYText & "' And Quarter = 'Quarter-" & strQuarterNo & "' And CertificateGeneratedFrom = 'NonResidenceComputation' )"
            dtOldAnnexureII = GetTable(Replace(strSQL, "Delete From", "Select * From", 1, 1))
            RunSql(strSQL)
            strSQL = "Delete From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYText & "' And Quarter = 'Quarter-" & strQuarterNo & "' And CertificateGeneratedFrom = 'NonResidenceComputation'"
            ' The header rows are copied last, just before their own delete; this copy is cleared
            ' once the new certificates are saved.
            dtOld16A = GetTable(Replace(strSQL, "Delete From", "Select * From", 1, 1))
            RunSql(strSQL)


            ' Taken over all quarters and sources of the AY, after the deletes, so new IDs follow
            ' the highest ID still in use. If the largest remaining ID is 40, the first new
            ' certificate is 41; with no rows the MAX is NULL, read as 0, and numbering starts at
            ' 1.
            strSQL = "Select Max(CertificateID)as MaxID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY = '" & strAYText & "'"

            ' Both branches read the one MAX row the same way; only the reader type differs by
            ' provider.
            If blnIsMySql = False Then
                Dim rsTemp1 As SqlDataReader
                rsTemp1 = GetReader(strSQL)
                If rsTemp1.Read Then
                    lngLastCertificateNo = Val(IIf(IsDBNull(rsTemp1("MaxID")), 0, rsTemp1("MaxID")))
                Else : lngLastCertificateNo = 0
                End If
                rsTemp1.Close()
            Else
                Dim rsTemp3 As MySqlDataReader
                rsTemp3 = GetReaderMysql(strSQL)
                If rsTemp3.Read Then
                    lngLastCertificateNo = Val(IIf(IsDBNull(rsTemp3("MaxID")), 0, rsTemp3("MaxID")))
                Else : lngLastCertificateNo = 0
                End If
                rsTemp3.Close()
            End If

            ' Read after the deletes, so for this source and quarter it normally returns no rows;
            ' it mainly gives NewRow the TDS_Form16A schema and is saved back with the same query.
            dtMain = New DataTable
            strSQLMain = "Select * From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYText & "' And Quarter = 'Quarter-" & strQuarterNo & "' And CertificateGeneratedFrom = 'NonResidenceComputation'"
            CheckDatabaseConnection()
            dtMain = GetTable(strSQLMain)

            rsPayments = New DataTable
            ' Unlike the header query, this one and the two annexure queries load every row of the
            ' quarter, whatever certificate it belongs to; new rows are added alongside them and
            ' saved together.
            strSQLPayments = "Select * From TDS_Form16A_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYText & "' And Quarter = 'Quarter-" & strQuarterNo & "'"
            rsPayments = GetTable(strSQLPayments)

            dtDetails = New DataTable
            strSQLDetails = "Select * From TDS_Form16A_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYText & "' And Quarter = 'Quarter-" & strQuarterNo & "'"
            dtDetails = GetTable(strSQLDetails)

            rsDetailLocal_DepositAnnex = New DataTable
            strSQLDepositAnnex = "Select * From TDS_Form16A_AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAYText & "' And Quarter = 'Quarter-" & strQuarterNo & "'"
            rsDetailLocal_DepositAnnex = GetTable(strSQLDepositAnnex)

            ' Val turns the reply into a number and CInt rounds it. Only a value of 2 selects
            ' Revised; "1", "5", an empty reply or Cancel (all read as 0 for the empty cases)
            ' select Original.
            iRev = CInt(Val(InputBox("Enter 1 for generating Certificate from Original Return and Enter 2 for Generating Certificate from Revised Return", "TaxPro")))
            If iRev = 2 Then
                blnIsRevisedReturn = True
            Else
                blnIsRevisedReturn = False
            End If

            ' One row per distinct name and PAN of this quarter and return type, leaving out blank
            ' and placeholder PANs and rows marked Delete. Sorting by PAN puts all names of one
            ' PAN next to each other, which the skip below relies on; SQL Server uses isnull and
            ' MySQL ifnull for the same test.
            If blnIsMySql = False Then
                strSQL = "Select Distinct DeducteeName, PAN " &
                        "From " & strSQLDeduction & "  " &
                        "Where AssesseeNo = " & lblAssesseeNo.Text & "  " &
                        "AND PAN Not IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')  And isnull(UpdationMode,'') Not IN ('Delete') " &
                        " And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'" &
                        " And Quarter ='" & strQuarterText & "'" &
                        " Order By PAN"

            Else
                strSQL = "Select Distinct DeducteeName, PAN " &
                       "From " & strSQLDeduction & "  " &
                       "Where AssesseeNo = " & lblAssesseeNo.Text & "  " &
                       "AND PAN Not IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')  And ifnull(UpdationMode,'') Not IN ('Delete') " &
                       " And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'" &
                       " And Quarter ='" & strQuarterText & "'" &
                       " Order By PAN"
            End If

            CheckDatabaseConnection()
            rsBatch = New DataTable
            rsBatch = GetTable(strSQL)
            ' Marks the first batch row; it is only ever compared with 1.
            lngDeducteeCounter = 1

            For lngBatchRecordCounter As Long = 0 To rsBatch.Rows.Count - 1
                drBatch = rsBatch.Rows(lngBatchRecordCounter)
                ' Lets the form repaint and handle input during a long run.
                System.Windows.Forms.Application.DoEvents()

                ' Trimmed, so a PAN stored with spaces is still compared and looked up as its ten
                ' characters.
                strDeducteeName = Trim(IIf(IsDBNull(drBatch.Item("DeducteeName")), "", drBatch.Item("DeducteeName")))
                strPAN = Trim(IIf(IsDBNull(drBatch.Item("PAN")), "", drBatch.Item("PAN")))

                ' Rows with the PAN just handled are skipped: ("A", P1), ("B", P1) give one
                ' certificate under the name "A". The totals, payments and challan queries below
                ' select by PAN alone, so they already take in both names' rows.
                If strPANKey = strPAN Then Continue For

                ' Each new PAN advances the ID. With 40 as the last ID, rows (A, P1), (B, P1), (C,
                ' P2) give ID 41 for P1, skip the second row, and give ID 42 for P2, with
                ' AutoCertificateNumber 1 and 2.
                If strPANKey <> strPAN Then
                    lngLastCertificateNo = lngLastCertificateNo + 1
                    ' On the first row, -1 makes sure no value left from earlier can equal the new
                    ' ID.
                    If lngDeducteeCounter = 1 Then
                        lngCertificateID = -1
                    End If
                End If

                ' Records the new ID, name and PAN that following rows are compared against, then
                ' builds the header row in memory.
                If lngLastCertificateNo <> lngCertificateID Then
                    lngCertificateID = lngLastCertificateNo
                    strDeducteeOldName = strDeducteeName
                    strPANKey = strPAN

                    drMain = dtMain.NewRow
                    ' Val of the label text gives the numeric AssesseeNo, or 0 if the text is not
                    ' numeric.
                    drMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drMain("AY") = txtAY.Text
                    drMain("CertificateID") = lngLastCertificateNo
                    lngNextAutoCertificateNumber = lngNextAutoCertificateNumber + 1
                    drMain("AutoCertificateNumber") = lngNextAutoCertificateNumber
                    ' Every certificate of the run gets the same certificate number from the text
                    ' box; the per-certificate number is AutoCertificateNumber.
                    drMain("CertificateNumber") = txtCertificateNo.Text
                    drMain("CertificateStatus") = "Prepared"
                    ' The deletes at the start and the header query select on this marker, so the
                    ' next run replaces only rows that carry it.
                    drMain("CertificateGeneratedFrom") = "NonResidenceComputation"
                    drMain("GenerationType") = "Bulk"
                    drMain("MonthlyCertificate") = 0

                    drMain("AsPerName") = 0
                    drMain("AsPerPAN") = 0

                    drMain("DeducteeName") = strDeducteeName

                    strAddress = ""
                    ' The placeholder tokens are themselves ten characters long, so the length
                    ' test alone would not keep them out. Address parts are joined with ", ",
                    ' skipping empty ones, and the pin goes last as "Pin: ", or as "Pin : " when
                    ' it is the only part. "Main St", an empty Address2, "Town" and pin "123456"
                    ' give "Main St, Town, Pin: 123456".
                    If Len(strPAN) = 10 And UCase(strPAN) <> "PANAPPLIED" And UCase(strPAN) <> "PANINVALID" And UCase(strPAN) <> "PANNOTAVBL" Then
                        ' Quotes are doubled because the PAN is placed inside a DataTable.Select
                        ' filter string.
                        strPANFilter = Replace(UCase(Trim(strPAN)), "'", "''")
                        ' Only the first matching address row is used when the PAN appears more
                        ' than once among the 27Q deductees.
                        If dt.Select("PAN1 = '" & strPANFilter & "'").Length > 0 Then
                            If IIf(IsDBNull(dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address1")), "", dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address1")) <> "" Then
                                strAddress = IIf(IsDBNull(dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address1")), "", dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address1"))
                            End If
                            If IIf(IsDBNull(dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address2")), "", dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address2")) <> "" Then
                                If strAddress = "" Then
                                    strAddress = IIf(IsDBNull(dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address2")), "", dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address2"))
                                Else
                                    strAddress = strAddress + ", " & IIf(IsDBNull(dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address2")), "", dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address2"))
                                End If
                            End If
                            If IIf(IsDBNull(dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address3")), "", dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address3")) <> "" Then
                                If strAddress = "" Then
                                    strAddress = IIf(IsDBNull(dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address3")), "", dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address3"))
                                Else
                                    strAddress = strAddress + ", " & IIf(IsDBNull(dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address3")), "", dt.Select("PAN1 = '" & strPANFilter & "'")(0)("Address3"))
                                End If
                            End If
                            If IIf(IsDBNull(dt.Select("PAN1 = '" & strPANFilter & "'")(0)("PIN")), "", dt.Select("PAN1 = '" & strPANFilter & "'")(0)("PIN")) <> "" Then
                                If strAddress = "" Then
                                    strAddress = "Pin : " & IIf(IsDBNull(dt.Select("PAN1= '" & strPANFilter & "'")(0)("PIN")), "", dt.Select("PAN1 = '" & strPANFilter & "'")(0)("PIN"))
                                Else
                                    strAddress = strAddress + ", Pin: " & IIf(IsDBNull(dt.Select("PAN1 = '" & strPANFilter & "'")(0)("PIN")), "", dt.Select("PAN1 = '" & strPANFilter & "'")(0)("PIN"))
                                End If
                            End If
                        End If

                    Else
                        strAddress = ""
                    End If
                    ' A PAN with no matching 27Q deductee, or one failing the test above, gets an
                    ' empty address.
                    drMain("DeducteeAddress") = strAddress
                    drMain("DeducteePAN") = strPAN
                    drMain("PeriodFrom") = mskPeriodFrom.Text
                    drMain("PeriodTo") = mskPeriodTo.Text
                    ' Written as "Quarter-" plus the last character of the combo text, the same
                    ' form the deletes and the certificate-table queries match on.
                    drMain("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                    drMain("ReceiptNumber") = txtReceiptNumber.Text

                    ' Both totals are the same Sum(TotalTDS) over the non-deleted rows of this PAN
                    ' for the quarter and return type, so deducted and deposited always hold the
                    ' same amount, and AmtToWord gets AmtToWords of that sum. A PAN with no rows
                    ' gives a NULL sum, stored as 0.
                    If blnIsMySql = False Then
                        strSQL = "Select Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strSQLDeduction & "  " &
                                "Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='" & strQuarterText & "' And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'" &
                                " And Isnull(UpdationMode,'') <> 'Delete'" &
                                " And PAN = '" & EscapeSqlText(strPAN) & "'"
                        Dim rsTemp2 As SqlDataReader
                        rsTemp2 = GetReader(strSQL)

                        If rsTemp2.Read Then
                            drMain("TotalTaxDeducted") = Val(IIf(IsDBNull(rsTemp2("TotalTaxDeducted")), 0, rsTemp2("TotalTaxDeducted")))
                            drMain("TotalTaxDeposited") = Val(IIf(IsDBNull(rsTemp2("TotalTaxDeposited")), 0, rsTemp2("TotalTaxDeposited")))
                            drMain("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(rsTemp2("TotalTaxDeducted")), 0, rsTemp2("TotalTaxDeducted"))))
                        End If
                        rsTemp2.Close()
                    Else
                        strSQL = "Select Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strSQLDeduction & "  " &
                               "Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='" & strQuarterText & "' And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'" &
                               " And Ifnull(UpdationMode,'') <> 'Delete'" &
                               " And PAN = '" & EscapeSqlText(strPAN) & "'"
                        Dim rsTemp2 As MySqlDataReader
                        rsTemp2 = GetReaderMysql(strSQL)

                        If rsTemp2.Read Then
                            drMain("TotalTaxDeducted") = Val(IIf(IsDBNull(rsTemp2("TotalTaxDeducted")), 0, rsTemp2("TotalTaxDeducted")))
                            drMain("TotalTaxDeposited") = Val(IIf(IsDBNull(rsTemp2("TotalTaxDeposited")), 0, rsTemp2("TotalTaxDeposited")))
                            drMain("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(rsTemp2("TotalTaxDeducted")), 0, rsTemp2("TotalTaxDeducted"))))
                        End If
                        rsTemp2.Close()
                    End If

                    ' Place and date come from the form and are the same on every certificate of
                    ' the run.
                    drMain("FormPlace") = txtPlace.Text
                    drMain("FormDate") = mskDate.Text
                    ' Added only in memory; nothing reaches the database until the four saves
                    ' after both passes.
                    dtMain.Rows.Add(drMain)

                End If
                ' Builds one payment-summary row for each non-deleted computation row of this PAN,
                ' without grouping, each tied to the current CertificateID.
                If blnIsMySql = False Then
                    strSQL = "Select A.AmountPaid, A.ReturnSecCode, A.PaymentDate " &
                            "From " & strSQLDeduction & " A " &
                            "Left Join  " &
                            "(Select AssesseeNo, ReturnType, Quarter,ChallanID From " & strSQLDeposit & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'  ) B on " &
                            "A.AssesseeNo = B.AssesseeNo And A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "' " &
                            "And A.Quarter ='" & strQuarterText & "' And PAN = '" & EscapeSqlText(strPAN) & "' And isnull(A.UpdationMode,'') Not IN ('Delete') "
                    Dim rsTemp22 As SqlDataReader
                    rsTemp22 = GetReader(strSQL)
                    Do While rsTemp22.Read
                        System.Windows.Forms.Application.DoEvents()
                        drMain = rsPayments.NewRow
                        drMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drMain("AY") = txtAY.Text
                        drMain("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                        drMain("CertificateID") = lngLastCertificateNo
                        drMain("AmountPaid") = Val(IIf(IsDBNull(rsTemp22("AmountPaid")), 0, rsTemp22("AmountPaid")))

                        strRemark = ""
                        ' SectionDescription is given the first three characters of ReturnSecCode,
                        ' and a NULL code is passed as an empty string.
                        strRemark = SectionDescription(Strings.Left(IIf(IsDBNull(rsTemp22("ReturnSecCode")), "", rsTemp22("ReturnSecCode")), 3))

                        ' Only the part before the first "-" of the description is kept as
                        ' SectionCode; a description without "-" is kept whole. NatureOfPayment is
                        ' then SectionDescription of that kept part.
                        If strRemark <> "" Then
                            arr = Split(strRemark, "-")
                            strRemark = Trim(arr(0))
                        End If

                        drMain("SectionCode") = strRemark
                        drMain("NatureOfPayment") = SectionDescription(strRemark)
                        ' A missing payment date is stored as an empty string.
                        drMain("DateOfPayment") = IIf(IsDBNull(rsTemp22("PaymentDate")), "", rsTemp22("PaymentDate"))
                        rsPayments.Rows.Add(drMain)
                    Loop
                    rsTemp22.Close()
                Else
                    strSQL = "Select A.AmountPaid, A.ReturnSecCode, A.PaymentDate " &
                           "From " & strSQLDeduction & " A " &
                           "Left Join  " &
                           "(Select AssesseeNo, ReturnType, Quarter,ChallanID From " & strSQLDeposit & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'  ) B on " &
                           "A.AssesseeNo = B.AssesseeNo And A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'" &
                           " And A.Quarter ='" & strQuarterText & "' And PAN = '" & EscapeSqlText(strPAN) & "' And ifnull(A.UpdationMode,'') Not IN ('Delete') "
                    Dim rsTemp22 As MySqlDataReader
                    rsTemp22 = GetReaderMysql(strSQL)
                    Do While rsTemp22.Read
                        System.Windows.Forms.Application.DoEvents()
                        drMain = rsPayments.NewRow
                        drMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drMain("AY") = txtAY.Text
                        drMain("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                        drMain("CertificateID") = lngLastCertificateNo
                        drMain("AmountPaid") = Val(IIf(IsDBNull(rsTemp22("AmountPaid")), 0, rsTemp22("AmountPaid")))

                        strRemark = ""
                        strRemark = SectionDescription(Strings.Left(IIf(IsDBNull(rsTemp22("ReturnSecCode")), "", rsTemp22("ReturnSecCode")), 3))

                        If strRemark <> "" Then
                            arr = Split(strRemark, "-")
                            strRemark = Trim(arr(0))
                        End If

                        drMain("SectionCode") = strRemark
                        drMain("NatureOfPayment") = SectionDescription(strRemark)
                        drMain("DateOfPayment") = IIf(IsDBNull(rsTemp22("PaymentDate")), "", rsTemp22("PaymentDate"))
                        rsPayments.Rows.Add(drMain)
                    Loop
                    rsTemp22.Close()
                End If

                If blnIsMySql = False Then
                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  " &
                       "From " & strSQLDeduction & " A " &
                       "Left Join  " &
                       "(Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strSQLDeposit & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'" &
                       "  And Upper( Left(ModeOfDeposite,1) ) = 'B' ) B " &
                       "on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And isnull( A.UpdationMode,'') Not IN ('Delete') " &
                       " And A.ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "' " &
                       " And A.Quarter ='" & strQuarterText & "' And PAN = '" & EscapeSqlText(strPAN) & "'" &
                       " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"

                    Dim rsDetailLocal As SqlDataReader
                    rsDetailLocal = GetReader(strSQL)
                    Do While rsDetailLocal.Read
                        If IIf(IsDBNull(rsDetailLocal("DateOfDeposit")), "", rsDetailLocal("DateOfDeposit")) <> "" Then
                            drMain = dtDetails.NewRow
                            drMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drMain("AY") = txtAY.Text
                            drMain("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                            drMain("CertificateID") = lngLastCertificateNo
                            drMain("TotalTaxDeposited") = Val(IIf(IsDBNull(rsDetailLocal("TotalTaxDeposited")), 0, rsDetailLocal("TotalTaxDeposited")))
                            ' In this table the challan's BSRCode is kept in ReceiptNoOf24G and
                            ' its ChallanNo in DDOSequenceNo.
                            drMain("ReceiptNoOf24G") = IIf(IsDBNull(rsDetailLocal("BSRCode")), "", rsDetailLocal("BSRCode"))
                            drMain("DDOSequenceNo") = IIf(IsDBNull(rsDetailLocal("ChallanNo")), "", rsDetailLocal("ChallanNo"))
                            drMain("DateOfDeposit") = IIf(IsDBNull(rsDetailLocal("DateOfDeposit")), "__/__/____", rsDetailLocal("DateOfDeposit"))
                            dtDetails.Rows.Add(drMain)
                        End If
                    Loop
                    rsDetailLocal.Close()
                Else
                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  " &
                       "From " & strSQLDeduction & " A " &
                       "Left Join  " &
                       "(Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strSQLDeposit & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'" &
                       "  And Upper( Left(ModeOfDeposite,1) ) = 'B' ) B " &
                       "on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And ifnull( A.UpdationMode,'') Not IN ('Delete') " &
                       " And A.ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "' " &
                       " And A.Quarter ='" & strQuarterText & "' And PAN = '" & EscapeSqlText(strPAN) & "'" &
                       " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"

                    Dim rsDetailLocal As MySqlDataReader
                    rsDetailLocal = GetReaderMysql(strSQL)
                    Do While rsDetailLocal.Read
                        If IIf(IsDBNull(rsDetailLocal("DateOfDeposit")), "", rsDetailLocal("DateOfDeposit")) <> "" Then
                            drMain = dtDetails.NewRow
                            drMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drMain("AY") = txtAY.Text
                            drMain("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                            drMain("CertificateID") = lngLastCertificateNo
                            drMain("TotalTaxDeposited") = Val(IIf(IsDBNull(rsDetailLocal("TotalTaxDeposited")), 0, rsDetailLocal("TotalTaxDeposited")))
                            drMain("ReceiptNoOf24G") = IIf(IsDBNull(rsDetailLocal("BSRCode")), "", rsDetailLocal("BSRCode"))
                            drMain("DDOSequenceNo") = IIf(IsDBNull(rsDetailLocal("ChallanNo")), "", rsDetailLocal("ChallanNo"))
                            drMain("DateOfDeposit") = IIf(IsDBNull(rsDetailLocal("DateOfDeposit")), "__/__/____", rsDetailLocal("DateOfDeposit"))
                            dtDetails.Rows.Add(drMain)
                        End If
                    Loop
                    rsDetailLocal.Close()
                End If


                ' Annexure II rows are built the same way from challans whose ModeOfDeposite
                ' starts with "C", is NULL or is empty, so a challan with no mode set lands here
                ' rather than in Annexure I.
                If blnIsMySql = False Then
                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  " &
                            "From " & strSQLDeduction & " A Left Join  " &
                            "(Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strSQLDeposit & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "' " &
                            "  AND ( Upper(Left(ModeOfDeposite,1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                            "on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And isnull(A.UpdationMode,'') Not IN ('Delete') " &
                            " And A.ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "' " &
                            " And A.Quarter='" & strQuarterText & "' And PAN = '" & EscapeSqlText(strPAN) & "' " &
                            "Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  " &
                            "From " & strSQLDeduction & " A Left Join  " &
                            "(Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strSQLDeposit & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "' " &
                            "  AND ( Upper(Left(ModeOfDeposite,1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                            "on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                            " And A.ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "' " &
                            " And A.Quarter='" & strQuarterText & "' And PAN = '" & EscapeSqlText(strPAN) & "' " &
                            "Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If


                ' Runs the Annexure II query just built; as before, groups without a matching
                ' challan have no date and add no row.
                If blnIsMySql = False Then
                    Dim rsTemp4 As SqlDataReader
                    rsTemp4 = GetReader(strSQL)
                    Do While rsTemp4.Read
                        If IIf(IsDBNull(rsTemp4("DateOfDeposit")), "", rsTemp4("DateOfDeposit")) <> "" Then

                            drDetails = rsDetailLocal_DepositAnnex.NewRow
                            drDetails("AssesseeNo") = lblAssesseeNo.Text
                            drDetails("AY") = txtAY.Text
                            drDetails("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                            drDetails("CertificateID") = lngLastCertificateNo
                            drDetails("TotalTaxDeposited") = Val(IIf(IsDBNull(rsTemp4("TotalTaxDeposited")), 0, rsTemp4("TotalTaxDeposited")))
                            ' Here BSRCode goes to BankBranchCode and ChallanNo to
                            ' ChallanSerialNo.
                            drDetails("BankBranchCode") = IIf(IsDBNull(rsTemp4("BSRCode")), "", rsTemp4("BSRCode"))
                            drDetails("DateOfDeposit") = IIf(IsDBNull(rsTemp4("DateOfDeposit")), "", rsTemp4("DateOfDeposit"))
                            drDetails("ChallanSerialNo") = IIf(IsDBNull(rsTemp4("ChallanNo")), "", rsTemp4("ChallanNo"))

                            rsDetailLocal_DepositAnnex.Rows.Add(drDetails)
                        End If
                    Loop
                    rsTemp4.Close()
                Else
                    Dim rsTemp4 As MySqlDataReader
                    rsTemp4 = GetReaderMysql(strSQL)
                    Do While rsTemp4.Read
                        If IIf(IsDBNull(rsTemp4("DateOfDeposit")), "", rsTemp4("DateOfDeposit")) <> "" Then

                            drDetails = rsDetailLocal_DepositAnnex.NewRow
                            drDetails("AssesseeNo") = lblAssesseeNo.Text
                            drDetails("AY") = txtAY.Text
                            drDetails("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                            drDetails("CertificateID") = lngLastCertificateNo
                            drDetails("TotalTaxDeposited") = Val(IIf(IsDBNull(rsTemp4("TotalTaxDeposited")), 0, rsTemp4("TotalTaxDeposited")))
                            drDetails("BankBranchCode") = IIf(IsDBNull(rsTemp4("BSRCode")), "", rsTemp4("BSRCode"))
                            drDetails("DateOfDeposit") = IIf(IsDBNull(rsTemp4("DateOfDeposit")), "", rsTemp4("DateOfDeposit"))
                            drDetails("ChallanSerialNo") = IIf(IsDBNull(rsTemp4("ChallanNo")), "", rsTemp4("ChallanNo"))

                            rsDetailLocal_DepositAnnex.Rows.Add(drDetails)
                        End If
                    Loop
                    rsTemp4.Close()
                End If

                ' Counted only for rows that were not skipped; its sole use is the first-row test.
                lngDeducteeCounter = lngDeducteeCounter + 1
            Next

            ' The second pass covers rows whose PAN is blank or one of the placeholder tokens,
            ' ordered by name so that rows of one name sit together. A NULL PAN matches neither
            ' this list nor the NOT IN list of the first pass, so such rows get no certificate in
            ' either pass.
            If blnIsMySql = False Then
                strSQL = "Select Distinct DeducteeName, PAN " &
                        "From " & strSQLDeduction & "  " &
                        "Where AssesseeNo = " & lblAssesseeNo.Text & "  " &
                        "And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'" &
                        " And Quarter ='" & strQuarterText & "' And isnull(UpdationMode,'') Not IN ('Delete') " &
                        " AND PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Order By DeducteeName"
            Else
                strSQL = "Select Distinct DeducteeName, PAN " &
                       "From " & strSQLDeduction & "  " &
                       "Where AssesseeNo = " & lblAssesseeNo.Text & "  " &
                       "And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'" &
                       " And Quarter ='" & strQuarterText & "' And ifnull(UpdationMode,'') Not IN ('Delete') " &
                       " AND PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Order By DeducteeName"
            End If


            rsBatch = New DataTable
            CheckDatabaseConnection()
            rsBatch = GetTable(strSQL)
            ' Reset so that the first name of this pass always opens a certificate, whatever name
            ' the PAN pass ended on.
            lngDeducteeCounter = 1

            For lngBatchRecordCounter As Long = 0 To rsBatch.Rows.Count - 1
                drBatch = rsBatch.Rows(lngBatchRecordCounter)

                ' Names here are taken as stored, without trimming, and compared exactly with the
                ' previous one.
                strDeducteeName = IIf(IsDBNull(drBatch.Item("DeducteeName")), "", drBatch.Item("DeducteeName"))
                strPAN = IIf(IsDBNull(drBatch.Item("PAN")), "", drBatch.Item("PAN"))

                ' A new name advances the ID; the same name seen again with another placeholder
                ' PAN does not, and the check below then skips it. With 42 as the last ID, rows
                ' ("A", ""), ("A", "PANAPPLIED"), ("B", "PANNOTAVBL") give ID 43 for A, skip the
                ' second row, and give ID 44 for B.
                If strDeducteeName <> strDeducteeOldName Or lngDeducteeCounter = 1 Then
                    lngLastCertificateNo = lngLastCertificateNo + 1

                    If lngDeducteeCounter = 1 Then
                        lngCertificateID = -1
                    End If
                End If

                ' Skipped rows never reach the payment or challan queries, which select by name
                ' across all placeholder PANs and so already cover them.
                If lngLastCertificateNo = lngCertificateID Then Continue For

                If lngLastCertificateNo <> lngCertificateID Then

                    lngCertificateID = lngLastCertificateNo
                    strDeducteeOldName = strDeducteeName
                    ' The certificate carries the placeholder PAN of the first row read for this
                    ' name.
                    strPANKey = strPAN

                    drMain = dtMain.NewRow
                    drMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drMain("AY") = txtAY.Text
                    drMain("CertificateID") = lngLastCertificateNo
                    lngNextAutoCertificateNumber = lngNextAutoCertificateNumber + 1
                    drMain("AutoCertificateNumber") = lngNextAutoCertificateNumber
                    drMain("CertificateNumber") = txtCertificateNo.Text
                    drMain("CertificateStatus") = "Prepared"
                    drMain("CertificateGeneratedFrom") = "NonResidenceComputation"
                    drMain("GenerationType") = "Bulk"
                    drMain("MonthlyCertificate") = 0

                    drMain("AsPerName") = 0
                    drMain("AsPerPAN") = 0

                    drMain("DeducteeName") = strDeducteeName

                    ' No address is looked up for these deductees, since the address table is
                    ' keyed by PAN.
                    strAddress = ""
                    drMain("DeducteeAddress") = strAddress
                    drMain("DeducteePAN") = strPAN
                    drMain("PeriodFrom") = mskPeriodFrom.Text
                    drMain("PeriodTo") = mskPeriodTo.Text
                    drMain("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                    drMain("ReceiptNumber") = txtReceiptNumber.Text


                    ' Totals cover every non-deleted row of this name whose PAN is blank or a
                    ' placeholder, so one certificate sums them across all tokens. Both fields
                    ' again hold the same Sum(TotalTDS).
                    If blnIsMySql = False Then
                        strSQL = "Select Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strSQLDeduction & " " &
                                " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter ='" & strQuarterText & "' And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'" &
                                " And isnull(UpdationMode,'') <> 'Delete'" &
                                " And DeducteeName = '" & EscapeSqlText(strDeducteeName) & "' And PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')"
                        Dim rsTemp2 As SqlDataReader
                        rsTemp2 = GetReader(strSQL)

                        If rsTemp2.Read Then
                            drMain("TotalTaxDeducted") = Val(IIf(IsDBNull(rsTemp2("TotalTaxDeducted")), 0, rsTemp2("TotalTaxDeducted")))
                            drMain("TotalTaxDeposited") = Val(IIf(IsDBNull(rsTemp2("TotalTaxDeposited")), 0, rsTemp2("TotalTaxDeposited")))
                            drMain("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(rsTemp2("TotalTaxDeducted")), 0, rsTemp2("TotalTaxDeducted"))))
                        End If
                        rsTemp2.Close()
                    Else
                        strSQL = "Select Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strSQLDeduction & " " &
                               " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter ='" & strQuarterText & "' And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'" &
                               " And ifnull(UpdationMode,'') <> 'Delete'" &
                               " And DeducteeName = '" & EscapeSqlText(strDeducteeName) & "' And PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')"
                        Dim rsTemp2 As MySqlDataReader
                        rsTemp2 = GetReaderMysql(strSQL)

                        If rsTemp2.Read Then
                            drMain("TotalTaxDeducted") = Val(IIf(IsDBNull(rsTemp2("TotalTaxDeducted")), 0, rsTemp2("TotalTaxDeducted")))
                            drMain("TotalTaxDeposited") = Val(IIf(IsDBNull(rsTemp2("TotalTaxDeposited")), 0, rsTemp2("TotalTaxDeposited")))
                            drMain("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(rsTemp2("TotalTaxDeducted")), 0, rsTemp2("TotalTaxDeducted"))))
                        End If
                        rsTemp2.Close()
                    End If

                    drMain("FormPlace") = txtPlace.Text
                    drMain("FormDate") = mskDate.Text
                    dtMain.Rows.Add(drMain)

                End If

                ' The same payment-summary build as in the PAN pass, selected by exact name over
                ' the placeholder PANs; here the section column is aliased SectionCode.
                If blnIsMySql = False Then
                    strSQL = "Select A.AmountPaid, A.ReturnSecCode as SectionCode, A.PaymentDate " &
                            "From " & strSQLDeduction & " A Left Join  " &
                            "(Select AssesseeNo, ReturnType, ChallanID From " & strSQLDeposit & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'  ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "' And A.Quarter='" & strQuarterText & "' And DeducteeName = '" & EscapeSqlText(strDeducteeName) & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') And isnull(A.UpdationMode,'') Not IN ('Delete') "
                    Dim rsTemp22 As SqlDataReader
                    rsTemp22 = GetReader(strSQL)
                    Do While rsTemp22.Read
                        drMain = rsPayments.NewRow
                        drMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drMain("AY") = txtAY.Text
                        drMain("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                        drMain("CertificateID") = lngLastCertificateNo
                        drMain("AmountPaid") = Val(IIf(IsDBNull(rsTemp22("AmountPaid")), 0, rsTemp22("AmountPaid")))

                        strRemark = ""
                        strRemark = SectionDescription(Strings.Left(IIf(IsDBNull(rsTemp22("SectionCode")), "", rsTemp22("SectionCode")), 3))

                        If strRemark <> "" Then
                            arr = Split(strRemark, "-")
                            strRemark = Trim(arr(0))
                        End If

                        drMain("SectionCode") = strRemark
                        drMain("NatureOfPayment") = SectionDescription(strRemark)
                        drMain("DateOfPayment") = IIf(IsDBNull(rsTemp22("PaymentDate")), "", rsTemp22("PaymentDate"))
                        rsPayments.Rows.Add(drMain)
                    Loop
                    rsTemp22.Close()
                Else
                    strSQL = "Select A.AmountPaid, A.ReturnSecCode as SectionCode, A.PaymentDate " &
                           "From " & strSQLDeduction & " A Left Join  " &
                           "(Select AssesseeNo, ReturnType, ChallanID From " & strSQLDeposit & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'  ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "' And A.Quarter='" & strQuarterText & "' And DeducteeName = '" & EscapeSqlText(strDeducteeName) & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') And ifnull(A.UpdationMode,'') Not IN ('Delete') "
                    Dim rsTemp22 As MySqlDataReader
                    rsTemp22 = GetReaderMysql(strSQL)
                    Do While rsTemp22.Read
                        drMain = rsPayments.NewRow
                        drMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drMain("AY") = txtAY.Text
                        drMain("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                        drMain("CertificateID") = lngLastCertificateNo
                        drMain("AmountPaid") = Val(IIf(IsDBNull(rsTemp22("AmountPaid")), 0, rsTemp22("AmountPaid")))

                        strRemark = ""
                        strRemark = SectionDescription(Strings.Left(IIf(IsDBNull(rsTemp22("SectionCode")), "", rsTemp22("SectionCode")), 3))

                        If strRemark <> "" Then
                            arr = Split(strRemark, "-")
                            strRemark = Trim(arr(0))
                        End If

                        drMain("SectionCode") = strRemark
                        drMain("NatureOfPayment") = SectionDescription(strRemark)
                        drMain("DateOfPayment") = IIf(IsDBNull(rsTemp22("PaymentDate")), "", rsTemp22("PaymentDate"))
                        rsPayments.Rows.Add(drMain)
                    Loop
                    rsTemp22.Close()
                End If

                If blnIsMySql = False Then
                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  " &
                            "From " & strSQLDeduction & " A " &
                            "Left Join  " &
                            "(Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strSQLDeposit & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "' " &
                            " And Upper( Left(ModeOfDeposite,1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo And  A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And  isnull(A.UpdationMode,'') Not IN ('Delete') " &
                            " And A.ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'  And A.Quarter ='" & strQuarterText & "' And RTrim(LTrim(DeducteeName)) = '" & EscapeSqlText(strDeducteeName) & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') " &
                            "Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  " &
                           "From " & strSQLDeduction & " A " &
                           "Left Join  " &
                           "(Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strSQLDeposit & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "' " &
                           " And Upper( Left(ModeOfDeposite,1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo And  A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And  ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                           " And A.ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'  And A.Quarter ='" & strQuarterText & "' And RTrim(LTrim(DeducteeName)) = '" & EscapeSqlText(strDeducteeName) & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') " &
                           "Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If

                If blnIsMySql = False Then
                    Dim rsDetailLocal As SqlDataReader
                    rsDetailLocal = GetReader(strSQL)
                    Do While rsDetailLocal.Read
                        If IIf(IsDBNull(rsDetailLocal("DateOfDeposit")), "", rsDetailLocal("DateOfDeposit")) <> "" Then
                            drDetails = dtDetails.NewRow
                            drDetails("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drDetails("AY") = txtAY.Text
                            drDetails("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                            drDetails("CertificateID") = lngLastCertificateNo
                            drDetails("TotalTaxDeposited") = Val(IIf(IsDBNull(rsDetailLocal("TotalTaxDeposited")), 0, rsDetailLocal("TotalTaxDeposited")))
                            drDetails("ReceiptNoOf24G") = IIf(IsDBNull(rsDetailLocal("BSRCode")), "", rsDetailLocal("BSRCode"))
                            drDetails("DDOSequenceNo") = IIf(IsDBNull(rsDetailLocal("ChallanNo")), "", rsDetailLocal("ChallanNo"))
                            drDetails("DateOfDeposit") = IIf(IsDBNull(rsDetailLocal("DateOfDeposit")), "__/__/____", rsDetailLocal("DateOfDeposit"))
                            dtDetails.Rows.Add(drDetails)
                        End If
                    Loop
                    rsDetailLocal.Close()
                Else
                    Dim rsDetailLocal As MySqlDataReader
                    rsDetailLocal = GetReaderMysql(strSQL)
                    Do While rsDetailLocal.Read
                        If IIf(IsDBNull(rsDetailLocal("DateOfDeposit")), "", rsDetailLocal("DateOfDeposit")) <> "" Then
                            drDetails = dtDetails.NewRow
                            drDetails("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drDetails("AY") = txtAY.Text
                            drDetails("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                            drDetails("CertificateID") = lngLastCertificateNo
                            drDetails("TotalTaxDeposited") = Val(IIf(IsDBNull(rsDetailLocal("TotalTaxDeposited")), 0, rsDetailLocal("TotalTaxDeposited")))
                            drDetails("ReceiptNoOf24G") = IIf(IsDBNull(rsDetailLocal("BSRCode")), "", rsDetailLocal("BSRCode"))
                            drDetails("DDOSequenceNo") = IIf(IsDBNull(rsDetailLocal("ChallanNo")), "", rsDetailLocal("ChallanNo"))
                            drDetails("DateOfDeposit") = IIf(IsDBNull(rsDetailLocal("DateOfDeposit")), "__/__/____", rsDetailLocal("DateOfDeposit"))
                            dtDetails.Rows.Add(drDetails)
                        End If
                    Loop
                    rsDetailLocal.Close()
                End If


                ' Annexure II for the name pass, with the same rule of a "C", NULL or empty
                ' ModeOfDeposite.
                If blnIsMySql = False Then
                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  " &
                            "From " & strSQLDeduction & " A " &
                            "Left Join  " &
                            "(Select AssesseeNo, BSRCode, DateOfDeposit, ChallanID,ReturnType, ChallanNo From " & strSQLDeposit & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "' " &
                            " And ( Upper( Left(ModeOfDeposite,1) ) = 'C' Or ModeOfDeposite IS NULL or Upper( ModeOfDeposite ) = ''  )) B on A.AssesseeNo = B.AssesseeNo and  A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And isnull(A.UpdationMode,'') Not IN ('Delete') " &
                            " And A.ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'  And A.Quarter ='" & strQuarterText & "'  And RTrim(LTrim(DeducteeName)) = '" & EscapeSqlText(strDeducteeName) & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') " &
                            "Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  " &
                           "From " & strSQLDeduction & " A " &
                           "Left Join  " &
                           "(Select AssesseeNo, BSRCode, DateOfDeposit, ChallanID,ReturnType, ChallanNo From " & strSQLDeposit & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "' " &
                           " And ( Upper( Left(ModeOfDeposite,1) ) = 'C' Or ModeOfDeposite IS NULL or Upper( ModeOfDeposite ) = ''  )) B on A.AssesseeNo = B.AssesseeNo and  A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                           " And A.ReturnType = '" & IIf(blnIsRevisedReturn = True, "Revised", "Original") & "'  And A.Quarter ='" & strQuarterText & "'  And RTrim(LTrim(DeducteeName)) = '" & EscapeSqlText(strDeducteeName) & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') " &
                           "Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
                ' Rows without a challan date are dropped here too, exactly as in the PAN pass.
                If blnIsMySql = False Then
                    Dim rsTemp4 As SqlDataReader
                    rsTemp4 = GetReader(strSQL)
                    Do While rsTemp4.Read
                        If IIf(IsDBNull(rsTemp4("DateOfDeposit")), "", rsTemp4("DateOfDeposit")) <> "" Then

                            drDetails = rsDetailLocal_DepositAnnex.NewRow
                            drDetails("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drDetails("AY") = txtAY.Text
                            drDetails("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                            drDetails("CertificateID") = lngLastCertificateNo
                            drDetails("TotalTaxDeposited") = Val(IIf(IsDBNull(rsTemp4("TotalTaxDeposited")), 0, rsTemp4("TotalTaxDeposited")))
                            drDetails("BankBranchCode") = IIf(IsDBNull(rsTemp4("BSRCode")), "", rsTemp4("BSRCode"))
                            drDetails("DateOfDeposit") = IIf(IsDBNull(rsTemp4("DateOfDeposit")), "", rsTemp4("DateOfDeposit"))
                            drDetails("ChallanSerialNo") = IIf(IsDBNull(rsTemp4("ChallanNo")), "", rsTemp4("ChallanNo"))
                            rsDetailLocal_DepositAnnex.Rows.Add(drDetails)

                        End If
                    Loop
                    rsTemp4.Close()
                Else
                    Dim rsTemp4 As MySqlDataReader
                    rsTemp4 = GetReaderMysql(strSQL)
                    Do While rsTemp4.Read
                        If IIf(IsDBNull(rsTemp4("DateOfDeposit")), "", rsTemp4("DateOfDeposit")) <> "" Then

                            drDetails = rsDetailLocal_DepositAnnex.NewRow
                            drDetails("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drDetails("AY") = txtAY.Text
                            drDetails("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                            drDetails("CertificateID") = lngLastCertificateNo
                            drDetails("TotalTaxDeposited") = Val(IIf(IsDBNull(rsTemp4("TotalTaxDeposited")), 0, rsTemp4("TotalTaxDeposited")))
                            drDetails("BankBranchCode") = IIf(IsDBNull(rsTemp4("BSRCode")), "", rsTemp4("BSRCode"))
                            drDetails("DateOfDeposit") = IIf(IsDBNull(rsTemp4("DateOfDeposit")), "", rsTemp4("DateOfDeposit"))
                            drDetails("ChallanSerialNo") = IIf(IsDBNull(rsTemp4("ChallanNo")), "", rsTemp4("ChallanNo"))
                            rsDetailLocal_DepositAnnex.Rows.Add(drDetails)

                        End If
                    Loop
                    rsTemp4.Close()
                End If

                ' As in the PAN pass, this is incremented only for rows that were not skipped.
                lngDeducteeCounter = lngDeducteeCounter + 1
            Next

            ' Saved in this order: certificate headers first, then the payment summary and the two
            ' annexures, each table passed with the query that loaded it. An error in any save
            ' jumps to the handler, which restores the deleted rows.
            UpdateDataSet(strSQLMain, dtMain)
            UpdateDataSet(strSQLPayments, rsPayments)
            UpdateDataSet(strSQLDetails, dtDetails)
            UpdateDataSet(strSQLDepositAnnex, rsDetailLocal_DepositAnnex)
            ' Cleared once all four saves have returned; an error in the message or the list
            ' reload below then passes Nothing for the TDS_Form16A copy, while the three child
            ' copies are still passed.
            dtOld16A = Nothing

            MsgBox("Certificate Generated Successfully", vbInformation)
            ' LoadSavedList is called only after a run in which every save returned.
            Call LoadSavedList()
        End If
ExitProcedure:
        Exit Sub
err_Renamed:
        ' Reached by any error after the handler was armed, including a failed save. The copies
        ' taken before each delete are handed on, and any copy not yet read at the time of the
        ' error is Nothing.
        MsgBox("Error at frmForm131_16A : GenerateFromNonResidentTDSComputation " & vbNewLine & Err.Description, vbInformation)
        ' The certificates deleted above are put back, as the new ones were not saved.
        RestoreDeletedCertificates(dtOldSummary, dtOldAnnexureI, dtOldAnnexureII, dtOld16A)
        ' Resume clears the error state and leaves through ExitProcedure.
        Resume ExitProcedure
    End Sub

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal; the caller supplies the quotes
    ''' around it. Single quotes are doubled for both providers, so "A'B\C" becomes "A''B\C" on SQL
    ''' Server.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        Dim strValue As String = Replace(value, "'", "''")
        ' MySQL reads a backslash in a string literal as an escape by default, so backslashes are
        ' doubled there as well, turning "A'B\C" into "A''B\\C".
        If blnIsMySql Then
            strValue = Replace(strValue, "\", "\\")
        End If
        Return strValue
    End Function
End Class
