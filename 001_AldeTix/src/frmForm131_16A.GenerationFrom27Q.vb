Imports System.Data.SqlClient
Imports System.Net.Mail
Imports VB = Microsoft.VisualBasic
Imports MySql.Data.MySqlClient
Imports FarPoint.Win
Imports System.ComponentModel

Partial Public Class frmForm131_16A
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the assessee number from lblAssesseeNo, the year from txtAY and the quarter from
    ''' cboQuarter. It copies txtCertificateNo, txtReceiptNumber, mskPeriodFrom, mskPeriodTo,
    ''' txtPlace and mskDate unchanged into every header row it creates, so these controls must be
    ''' filled before it runs. lblAssesseeNo is placed into the SQL without quotes, so it must hold
    ''' a number. Nothing is deleted or written until the user answers Yes to the confirmation.
    ''' </summary>
    Private Sub GenerateFrom27QNew()

        ' From here on, any runtime error jumps to ErrPart. An error raised before the deletes
        ' reaches the handler with the snapshot tables still Nothing. An error raised inside the
        ' loops reaches it after the old rows are deleted but before any new row is saved.
        On Error GoTo ErrPart

        Dim strSql As String
        ' The rows each delete below removes, kept so that the error handler can put them back when
        ' no new certificates were saved.
        Dim dtOldSummary, dtOldAnnexureI, dtOldAnnexureII, dtOld16A As DataTable
        ' These hold the name and PAN of the last deductee row that started a certificate. The
        ' first pass compares each row's PAN with strPANNumber, and the second compares each row's
        ' name with strDeducteeName, to decide whether a new certificate begins.
        Dim strDeducteeName As String = ""
        Dim strPANNumber As String = ""
        Dim strName, strPAN As String
        ' This is the CertificateID of the certificate being built. It starts at the assessee's
        ' highest CertificateID for the year and rises by one for each new certificate, continuing
        ' across both passes.
        Dim lngCertID As Double
        ' This counts the certificates made in this run and starts again from 1 on every run,
        ' whatever CertificateID the rows get. For example, with an existing maximum ID of 40, the
        ' first three certificates get IDs 41, 42 and 43 and auto numbers 1, 2 and 3.
        Dim lngAutoCertificateNumber As Double = 0
        Dim strSectionDetails As String
        Dim strSection() As String
        Dim strAddress As String

        ' intReturnOption is the number typed at the prompt, and blnIsRevised decides whether rows
        ' with ReturnType 'Revised' or 'Original' are read by every query.
        Dim blnIsRevised As Boolean, intReturnOption As Integer
        ' This remembers the CertificateID whose rows were last built. While lngCertID still
        ' equals it, the current deductee row belongs to the certificate just made and adds
        ' nothing. It is set back to -1 on the first row of each pass so that row does not match.
        Dim lngChallanNoToGen As Double = -1

        Dim drowTdsSumm, drowTdsSumm1, drowTdsAnnI1, drowTdsAnnI2, drowTdsAnnII As DataRow

        Dim dtTDSAnnI1, dtTDSAnnII As DataTable
        Dim dtFormData, dtDeducteeSumm, dtDeductee As DataTable
        Dim lngCount As Long

        ' Each of these select strings is used twice. It first loads the current rows and the
        ' column schema into the matching DataTable. It is then passed to Connect.UpdateDataSet at
        ' the end, together with that table, to save the rows the loops added.
        Dim strTDSAnnI1, strTDSAnnII As String
        Dim strFormData, strDeducteeSumm As String

        ' Despite their names, these hold parenthesised derived tables that rename the source
        ' columns, so the later queries can alias them as T, A or B.
        Dim strTableName1, strTableName2 As String
        Dim strAY, strQuarter As String

        dtDeductee = New DataTable

        ' The connection is checked before each group of reads: here, before the form tables are
        ' loaded, and before each pass's deductee list.
        DataGateway.CheckDatabaseConnection()

        ' This loads the address and PAN of every 27Q deductee of the assessee once, so each
        ' certificate can find its address in memory with DataTable.Select instead of running a
        ' query per deductee. PAN is upper-cased into PAN1 so the case in which it was stored does
        ' not matter to the lookup.
        strSql = "Select Address1, Address2, Address3, Pin,Upper(PAN) as PAN1  from TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo ='27Q' "

        dtDeductee = Connect.GetTable(strSql)


        ' The 27Q return keeps the quarter's rows in the year's table (001's Form 144, 006's 27Q form,
        ' which names it with the year as shown) and its challans in TDS_ComputationChallan; both
        ' are read under the column names the statements below use.
        Dim strYearTable As String = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonResidentTDSTransaction_" & frmAssesseeIndex.cboFY.Text, "TDSForm144_NonResidentTDSTransaction_" & GalreRen_TDS.strTaxYear)

        ' This exposes the challans under the names the joins use. ChallanID becomes SrNo, which
        ' transaction rows point to through ChallanRowNo. ModeOfDeposite becomes ModeOfDeposit,
        ' whose first letter splits the challans between the two annexures. It has no assessee or
        ' return-type filter of its own; each join adds those.
        strTableName2 = "(Select AssesseeNo, ReturnType, ChallanID As SrNo, BSRCode As BankBranchCode, DateOfDeposit As DateOfChallan, ChallanNo, ModeOfDeposite As ModeOfDeposit From TDS_ComputationChallan) C"

        ' This renames the year table's columns into the names every later query uses, and keeps
        ' only the selected quarter. TotalTDS is read both as TotalTaxDeducted and as
        ' TotalTaxDeposited, so the deducted and deposited totals on a certificate are always
        ' equal. The table name is quoted with backticks for MySQL and square brackets for SQL
        ' Server, since it is built from the year text.
        strTableName1 = "(Select AssesseeNo, ReturnType, UpdationMode, DeducteeName As DudecteeName, PAN As DudecteePAN, TotalTDS As TotalTaxDeducted, TotalTDS As TotalTaxDeposited, AmountPaid As AmountOfPayment, TDSSection As SectionCode, PaymentDate As DateOfCredit, TagedChallanID As ChallanRowNo From " & If(blnIsMySql, "`" & strYearTable & "`", "[" & strYearTable & "]") & " Where Quarter = '" & cboQuarter.Text & "')"

        ' Only these two values are escaped here, because they go into the delete and load
        ' statements as quoted text. strQuarter takes the last character of the quarter text: a
        ' selection ending in 3 gives 'Quarter-3', the same form the new rows store in their
        ' Quarter column.
        strAY = Replace(txtAY.Text, "'", "''")
        strQuarter = "Quarter-" & Replace(Microsoft.VisualBasic.Right(cboQuarter.Text, 1), "'", "''")

        ' The table is checked before the confirmation prompt, so when it is missing nothing is
        ' deleted and the user is not asked anything.
        If GalreRen_TDS.CheckTableExist(strYearTable) = False Then
            MsgBox("TDS Data Not Present for the Selected Quarter of the AY", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Answering No skips the whole block and leaves through ExitPart with every existing
        ' certificate kept.
        If MsgBox("This will delete all the existing certificate generated from 27Q for Quarter - " & cboQuarter.Text & vbCrLf & _
                            " of F.Y. " & frmAssesseeIndex.cboFY.Text & " And assign the Auto Certificate No. Freshly" & _
                            " Do you want to continue ? (Yes/No)", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then

            ' The three child tables are emptied before TDS_Form16A because each of their deletes
            ' finds its CertificateIDs through a subquery on TDS_Form16A. Deleting the headers
            ' first would leave that subquery empty, and the child rows would stay behind.
            strSql = "Delete From TDS_Form16A_PaymentSummary  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = '" & strQuarter & "' And CertificateID IN (Select CertificateID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = '" & strQuarter & "' And CertificateGeneratedFrom = '27Q' )"

            ' The same statement, with its first 'Delete From' turned into 'Select * From', reads
            ' exactly the rows about to be removed, so the snapshot and the delete share one Where
            ' clause. The read must come before RunSql, or the snapshot would be empty.
            dtOldSummary = GetTable(Replace(strSql, "Delete From", "Select * From", 1, 1))
            Connect.RunSql(strSql)

            strSql = "Delete From TDS_Form16A_AnnexureI  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = '" & strQuarter & "' And CertificateID IN (Select CertificateID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = '" & strQuarter & "' And CertificateGeneratedFrom = '27Q' )"

            dtOldAnnexureI = GetTable(Replace(strSql, "Delete From", "Select * From", 1, 1))
            Connect.RunSql(strSql)

            strSql = "Delete From TDS_Form16A_AnnexureII  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = '" & strQuarter & "' And CertificateID IN (Select CertificateID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = '" & strQuarter & "' And CertificateGeneratedFrom = '27Q' )"

            dtOldAnnexureII = GetTable(Replace(strSql, "Delete From", "Select * From", 1, 1))
            Connect.RunSql(strSql)


            ' Only headers generated from 27Q for this quarter are removed; certificates from any
            ' other source keep their rows and their IDs.
            strSql = "Delete From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = '" & strQuarter & "' And CertificateGeneratedFrom = '27Q'"

            ' The headers go last, once no child delete needs them in its subquery. This snapshot
            ' is also the one cleared after a successful save.
            dtOld16A = GetTable(Replace(strSql, "Delete From", "Select * From", 1, 1))
            Connect.RunSql(strSql)


            ' The maximum is taken after the deletes and over the whole year, not just the
            ' quarter, so new IDs follow every certificate the assessee still has that year. If
            ' the deleted 27Q certificates held the highest IDs, those numbers are handed out
            ' again: with remaining IDs up to 37 and deleted ones 38 to 40, numbering restarts at
            ' 38.
            strSql = "Select Max(CertificateID)as MaxID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY = '" & strAY & "'"

            ' SQL Server and MySQL return different reader types, so the same read is written once
            ' per provider. A Max over no rows comes back as NULL and is treated as 0, so the
            ' first certificate of a year gets ID 1.
            If blnIsMySql = False Then
                Dim rsCertID As SqlClient.SqlDataReader
                rsCertID = Connect.GetReader(strSql)

                If rsCertID.Read = True Then
                    lngCertID = Val(IIf(IsDBNull(rsCertID.Item("MaxID")), 0, rsCertID.Item("MaxID")))
                Else
                    lngCertID = 0
                End If
                rsCertID.Close()
            Else
                Dim rsCertID As MySql.Data.MySqlClient.MySqlDataReader
                rsCertID = Connect.GetReaderMysql(strSql)

                If rsCertID.Read = True Then
                    lngCertID = Val(IIf(IsDBNull(rsCertID.Item("MaxID")), 0, rsCertID.Item("MaxID")))
                Else
                    lngCertID = 0
                End If
                rsCertID.Close()
            End If

            ' Only an answer whose numeric value is 2 selects the revised return. A blank answer,
            ' Cancel (which returns an empty string) or any other number falls back to the
            ' original return.
            intReturnOption = Val(InputBox("Enter 1 for generating Certificate from Original Return and Enter 2 for Generating Certificate from Revised Return", "GalreRen"))

            If intReturnOption = 2 Then
                blnIsRevised = True
            Else
                blnIsRevised = False
            End If

            dtFormData = New DataTable

            ' The 27Q headers for this quarter were just deleted, so this normally returns no
            ' rows. It is loaded for its schema, so that NewRow gives rows with the right columns,
            ' and for the select that later saves them.
            strFormData = "Select * From  TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = '" & strQuarter & "' And CertificateGeneratedFrom = '27Q'"

            DataGateway.CheckDatabaseConnection()

            dtFormData = Connect.GetTable(strFormData)

            dtDeducteeSumm = New DataTable

            ' Unlike the header load, this load and the two annexure loads take every row of the
            ' quarter, whatever source its certificate came from. The loops below only append new
            ' rows to these tables.
            strDeducteeSumm = "Select * From TDS_Form16A_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = '" & strQuarter & "'"

            dtDeducteeSumm = Connect.GetTable(strDeducteeSumm)

            dtTDSAnnI1 = New DataTable

            strTDSAnnI1 = "Select * From TDS_Form16A_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = '" & strQuarter & "'"

            dtTDSAnnI1 = Connect.GetTable(strTDSAnnI1)


            dtTDSAnnII = New DataTable

            strTDSAnnII = "Select * From TDS_Form16A_AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = '" & strQuarter & "'"

            dtTDSAnnII = Connect.GetTable(strTDSAnnII)

            Dim dtDist As DataTable

            ' This is the first pass's list: one row per distinct name and PAN among the live
            ' transactions that have a real-looking PAN. It leaves out blank PANs and the three
            ' placeholder values, which the second pass handles. Rows whose UpdationMode is Delete
            ' are left out here and in every query below, while a NULL mode counts as empty and is
            ' kept. Ordering by PAN puts all names sharing one PAN next to each other, and the
            ' loop relies on that.
            If blnIsMySql = False Then
                strSql = "Select Distinct DudecteeName, DudecteePAN From " & strTableName1 & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType ='" & IIf(blnIsRevised = True, "Revised", "Original") & "'" & _
                    " And Isnull(UpdationMode,'') Not In ('" & "Delete" & "')  AND DudecteePAN Not IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & " Order By DudecteePAN"
            Else
                strSql = "Select Distinct DudecteeName, DudecteePAN From " & strTableName1 & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType ='" & IIf(blnIsRevised = True, "Revised", "Original") & "'" & _
                    " And Ifnull(UpdationMode,'') Not In ('" & "Delete" & "')  AND DudecteePAN Not IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & " Order By DudecteePAN"
            End If


            DataGateway.CheckDatabaseConnection()
            dtDist = New DataTable
            dtDist = Connect.GetTable(strSql)

            ' lng is the 1-based position within the current pass. Its only use is to detect the
            ' first row, where the sentinel is reset.
            Dim lng As Long

            lng = 1

            For lngCount = 0 To dtDist.Rows.Count - 1
                With dtDist.Rows(lngCount)
                    ' This lets the form repaint and respond while a long list is processed.
                    Windows.Forms.Application.DoEvents()

                    ' The trimmed name and PAN are what the certificate shows, and what the
                    ' per-deductee queries below match on.
                    strName = Trim(IIf(IsDBNull(.Item("DudecteeName")), "", .Item("DudecteeName")))

                    strPAN = Trim(IIf(IsDBNull(.Item("DudecteePAN")), "", .Item("DudecteePAN")))


                    ' A new certificate starts only when the PAN differs from the last one
                    ' certified. For example, rows (Name1, PAN-X), (Name2, PAN-X) and (Name3,
                    ' PAN-Y) give ID 41 for PAN-X under Name1, skip the Name2 row, and give ID 42
                    ' for PAN-Y. strPANNumber starts as an empty string, a value the query
                    ' excludes.
                    If strPANNumber <> strPAN Then
                        lngCertID = lngCertID + 1
                        ' The sentinel is set back here so that the first row of the pass cannot
                        ' be taken for a row of the certificate just built.
                        If lng = 1 Then
                            lngChallanNoToGen = -1
                        End If
                    End If

                    ' The empty Then branch is the skip. A row whose PAN did not raise the ID adds
                    ' nothing, because the certificate made for the first name already sums every
                    ' transaction with that PAN.
                    If lngCertID = lngChallanNoToGen Then
                    Else
                        lngChallanNoToGen = lngCertID
                        ' The certificate carries the name from the first row for its PAN. Names
                        ' on skipped rows never appear on a certificate, though their amounts are
                        ' included in its totals.
                        strDeducteeName = strName
                        strPANNumber = strPAN

                        ' The header row is filled in full and added to dtFormData before any
                        ' child row. Every child row below carries lngCertID, which ties it to
                        ' this header.
                        drowTdsSumm = dtFormData.NewRow

                        drowTdsSumm.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drowTdsSumm.Item("AY") = txtAY.Text
                        drowTdsSumm.Item("CertificateID") = lngCertID

                        lngAutoCertificateNumber = lngAutoCertificateNumber + 1

                        drowTdsSumm.Item("AutoCertificateNumber") = lngAutoCertificateNumber
                        ' CertificateNumber, the receipt number, the period, the place and the
                        ' date are the same form values for every certificate in the run. Only the
                        ' ID, auto number, name, address, PAN and totals differ between
                        ' certificates.
                        drowTdsSumm.Item("CertificateNumber") = txtCertificateNo.Text
                        drowTdsSumm.Item("CertificateStatus") = "Prepared"
                        ' CertificateGeneratedFrom = '27Q', together with AY and Quarter, is what
                        ' the deletes at the start match on, so these rows are the ones the next
                        ' run replaces.
                        drowTdsSumm.Item("CertificateGeneratedFrom") = "27Q"
                        drowTdsSumm.Item("GenerationType") = "Bulk"
                        drowTdsSumm.Item("MonthlyCertificate") = 0
                        drowTdsSumm.Item("AsPerName") = 0
                        drowTdsSumm.Item("AsPerPAN") = 0
                        drowTdsSumm.Item("DeducteeName") = strName


                        ' The address stays empty unless GalreRen_TDS.CheckPan accepts the PAN and
                        ' the deductee table has a row for it. A PAN that CheckPan rejects still
                        ' gets a certificate, only without an address.
                        strAddress = ""

                        If GalreRen_TDS.CheckPan(strPAN) = True Then

                            Dim strDeducteeFilter As String

                            ' The filter matches the trimmed, upper-cased PAN against PAN1. When
                            ' several deductee rows share the PAN, only the first one returned is
                            ' used.
                            strDeducteeFilter = "PAN1 = '" & UCase(Trim(strPAN)) & "'"

                            If dtDeductee.Select(strDeducteeFilter).Length > 0 Then

                                ' Non-blank parts are joined with ", ", and the PIN is added with
                                ' a label: "Pin : " when it stands alone, ", Pin: " after other
                                ' parts. For example, Address1 "A", Address2 blank, Address3 "C"
                                ' and PIN "123" give "A, C, Pin: 123", while a PIN of "123" on its
                                ' own gives "Pin : 123".
                                If CStr(IIf(IsDBNull(dtDeductee.Select(strDeducteeFilter)(0).Item("Address1")), "", dtDeductee.Select(strDeducteeFilter)(0).Item("Address1"))) <> "" Then

                                    strAddress = IIf(IsDBNull(dtDeductee.Select(strDeducteeFilter)(0).Item("Address1")), "", dtDeductee.Select(strDeducteeFilter)(0).Item("Address1"))

                                End If

                                ' Address2 and Address3 follow the same rule: each starts the text
                                ' when nothing came before it, and is otherwise appended after a
                                ' comma.
                                If CStr(IIf(IsDBNull(dtDeductee.Select(strDeducteeFilter)(0).Item("Address2")), "", dtDeductee.Select(strDeducteeFilter)(0).Item("Address2"))) <> "" Then
                                    If strAddress = "" Then
                                        strAddress = IIf(IsDBNull(dtDeductee.Select(strDeducteeFilter)(0).Item("Address2")), "", dtDeductee.Select(strDeducteeFilter)(0).Item("Address2"))
                                    Else
                                        strAddress = strAddress & ", " & IIf(IsDBNull(dtDeductee.Select(strDeducteeFilter)(0).Item("Address2")), "", dtDeductee.Select(strDeducteeFilter)(0).Item("Address2"))
                                    End If
                                End If

                                If CStr(IIf(IsDBNull(dtDeductee.Select(strDeducteeFilter)(0).Item("Address3")), "", dtDeductee.Select(strDeducteeFilter)(0).Item("Address3"))) <> "" Then
                                    If strAddress = "" Then
                                        strAddress = IIf(IsDBNull(dtDeductee.Select(strDeducteeFilter)(0).Item("Address3")), "", dtDeductee.Select(strDeducteeFilter)(0).Item("Address3"))
                                    Else
                                        strAddress = strAddress & ", " & IIf(IsDBNull(dtDeductee.Select(strDeducteeFilter)(0).Item("Address3")), "", dtDeductee.Select(strDeducteeFilter)(0).Item("Address3"))
                                    End If
                                End If

                                ' The query selected the column as Pin; the lookup by "PIN" still
                                ' finds it because DataRow column lookups fall back to a
                                ' case-insensitive match.
                                If CStr(IIf(IsDBNull(dtDeductee.Select(strDeducteeFilter)(0).Item("PIN")), "", dtDeductee.Select(strDeducteeFilter)(0).Item("PIN"))) <> "" Then
                                    If strAddress = "" Then
                                        strAddress = "Pin : " & IIf(IsDBNull(dtDeductee.Select(strDeducteeFilter)(0).Item("PIN")), "", dtDeductee.Select(strDeducteeFilter)(0).Item("PIN"))
                                    Else
                                        strAddress = strAddress & ", Pin: " & IIf(IsDBNull(dtDeductee.Select(strDeducteeFilter)(0).Item("PIN")), "", dtDeductee.Select(strDeducteeFilter)(0).Item("PIN"))
                                    End If
                                End If

                            End If
                        Else
                            strAddress = ""
                        End If

                        drowTdsSumm.Item("DeducteeAddress") = strAddress

                        drowTdsSumm.Item("DeducteePAN") = strPAN
                        drowTdsSumm.Item("PeriodFrom") = mskPeriodFrom.Text
                        drowTdsSumm.Item("PeriodTo") = mskPeriodTo.Text
                        drowTdsSumm.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                        drowTdsSumm.Item("ReceiptNumber") = txtReceiptNumber.Text

                        If blnIsMySql = False Then
                            ' Totals are summed over every live transaction with this PAN,
                            ' whatever name is on it, so a PAN shared by several names gets one
                            ' certificate with their combined amounts. For example, 1,000 under
                            ' Name1 and 500 under Name2 with the same PAN give 1,500 deducted and
                            ' 1,500 deposited.
                            strSql = "Select Sum(TotalTaxDeducted)as TotalTaxDeducted, sum(TotalTaxDeposited) As TotalTaxDeposited From " & strTableName1 & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "'" & _
                                    " And Isnull(UpdationMode,'') <> '" & "Delete" & "'" & " And DudecteePAN = '" & Replace(strPAN, "'", "''") & "'"

                            Dim rsTDS As SqlDataReader

                            rsTDS = Connect.GetReader(strSql)

                            ' An aggregate without Group By returns one row, with NULL sums when
                            ' nothing matched, and those become 0. AmtToWord is built from the
                            ' deducted total.
                            If rsTDS.Read = True Then
                                drowTdsSumm.Item("TotalTaxDeducted") = Val(IIf(IsDBNull(rsTDS.Item("TotalTaxDeducted")), 0, rsTDS.Item("TotalTaxDeducted")))
                                drowTdsSumm.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsTDS.Item("TotalTaxDeposited")), 0, rsTDS.Item("TotalTaxDeposited")))
                                drowTdsSumm.Item("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(rsTDS.Item("TotalTaxDeducted")), 0, rsTDS.Item("TotalTaxDeducted"))))
                            End If
                            rsTDS.Close()

                        Else
                            strSql = "Select Sum(TotalTaxDeducted)as TotalTaxDeducted, sum(TotalTaxDeposited) As TotalTaxDeposited From " & strTableName1 & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "'" & _
                                " And Ifnull(UpdationMode,'') <> '" & "Delete" & "'" & " And DudecteePAN = '" & Replace(strPAN, "'", "''") & "'"

                            Dim rsTDS As MySqlDataReader

                            rsTDS = Connect.GetReaderMysql(strSql)

                            If rsTDS.Read = True Then
                                drowTdsSumm.Item("TotalTaxDeducted") = Val(IIf(IsDBNull(rsTDS.Item("TotalTaxDeducted")), 0, rsTDS.Item("TotalTaxDeducted")))
                                drowTdsSumm.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsTDS.Item("TotalTaxDeposited")), 0, rsTDS.Item("TotalTaxDeposited")))

                                drowTdsSumm.Item("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(rsTDS.Item("TotalTaxDeducted")), 0, rsTDS.Item("TotalTaxDeducted"))))
                            End If
                            rsTDS.Close()
                        End If


                        drowTdsSumm.Item("FormPlace") = txtPlace.Text
                        drowTdsSumm.Item("FormDate") = mskDate.Text

                        ' The header is added before its payment and annexure rows. All four
                        ' tables are saved only after both passes, so nothing built in the loops
                        ' is written unless they both finish.
                        dtFormData.Rows.Add(drowTdsSumm)

                        If blnIsMySql = False Then
                            ' Payment rows come from this PAN's transactions. The left join to the
                            ' challans adds no selected column and keeps transactions that point
                            ' to no challan; only AmountOfPayment, SectionCode and DateOfCredit
                            ' are used.
                            strSql = "Select A.AmountOfPayment, A.SectionCode, A.DateOfCredit From " & strTableName1 & " A" & _
                          " Left Join " & _
                          " (Select AssesseeNo,  ReturnType, SrNo From " & strTableName2 & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "'  ) B" & _
                          " on A.AssesseeNo = B.AssesseeNo " & _
                                    " and A.ReturnType = B.ReturnType" & _
                                    " And A.ChallanRowNo = B.SrNo" & _
                                    " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                                    " And  Isnull(A.UpdationMode,'') Not IN ('Delete') " & _
                                    " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And DudecteePAN = '" & Replace(strPAN, "'", "''") & "'"

                            Dim rTDS As SqlDataReader

                            rTDS = Connect.GetReader(strSql)


                            While rTDS.Read = True
                                Windows.Forms.Application.DoEvents()
                                ' Each payment row is added to dtDeducteeSumm with the current
                                ' lngCertID, so it belongs to the header just added.
                                drowTdsSumm1 = dtDeducteeSumm.NewRow

                                drowTdsSumm1.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                drowTdsSumm1.Item("AY") = txtAY.Text
                                drowTdsSumm1.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                drowTdsSumm1.Item("CertificateID") = lngCertID
                                drowTdsSumm1.Item("AmountPaid") = Val(IIf(IsDBNull(rTDS.Item("AmountOfPayment")), 0, rTDS.Item("AmountOfPayment")))

                                strSectionDetails = ""
                                strSectionDetails = IIf(IsDBNull(rTDS.Item("SectionCode")), "", rTDS.Item("SectionCode"))

                                ' Only the trimmed text before the first hyphen is kept as the
                                ' section. For example, "X1 - text" becomes "X1", and a code
                                ' without a hyphen is kept whole. A blank code stays an empty
                                ' string and is still passed to SectionDescription.
                                If strSectionDetails <> "" Then
                                    ReDim strSection(2)
                                    strSection = Split(strSectionDetails, "-")
                                    strSectionDetails = Trim(strSection(0))
                                End If

                                drowTdsSumm1.Item("NatureOfPayment") = SectionDescription(strSectionDetails)
                                drowTdsSumm1.Item("SectionCode") = strSectionDetails
                                ' A missing credit date is stored as an empty string, not as NULL.
                                drowTdsSumm1.Item("DateOfPayment") = IIf(IsDBNull(rTDS.Item("DateOfCredit")), "", rTDS.Item("DateOfCredit"))
                                dtDeducteeSumm.Rows.Add(drowTdsSumm1)
                            End While

                            rTDS.Close()

                        Else
                            strSql = "Select A.AmountOfPayment, A.SectionCode, A.DateOfCredit From " & strTableName1 & " A" & _
                          " Left Join " & _
                          " (Select AssesseeNo,  ReturnType, SrNo From " & strTableName2 & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "'  ) B" & _
                          " on A.AssesseeNo = B.AssesseeNo " & _
                                    " and A.ReturnType = B.ReturnType" & _
                                    " And A.ChallanRowNo = B.SrNo" & _
                                    " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                                    " And  Ifnull(A.UpdationMode,'') Not IN ('Delete') " & _
                                    " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And DudecteePAN = '" & Replace(strPAN, "'", "''") & "'"

                            Dim rTDS As MySqlDataReader

                            rTDS = Connect.GetReaderMysql(strSql)


                            While rTDS.Read = True
                                Windows.Forms.Application.DoEvents()
                                drowTdsSumm1 = dtDeducteeSumm.NewRow

                                drowTdsSumm1.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                drowTdsSumm1.Item("AY") = txtAY.Text
                                drowTdsSumm1.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                drowTdsSumm1.Item("CertificateID") = lngCertID
                                drowTdsSumm1.Item("AmountPaid") = Val(IIf(IsDBNull(rTDS.Item("AmountOfPayment")), 0, rTDS.Item("AmountOfPayment")))
                                strSectionDetails = ""
                                strSectionDetails = IIf(IsDBNull(rTDS.Item("SectionCode")), "", rTDS.Item("SectionCode"))

                                If strSectionDetails <> "" Then
                                    ReDim strSection(2)
                                    strSection = Split(strSectionDetails, "-")
                                    strSectionDetails = Trim(strSection(0))
                                End If

                                drowTdsSumm1.Item("NatureOfPayment") = SectionDescription(strSectionDetails)
                                drowTdsSumm1.Item("SectionCode") = strSectionDetails
                                drowTdsSumm1.Item("DateOfPayment") = IIf(IsDBNull(rTDS.Item("DateOfCredit")), "", rTDS.Item("DateOfCredit"))
                                dtDeducteeSumm.Rows.Add(drowTdsSumm1)
                            End While

                            rTDS.Close()
                        End If

                        If blnIsMySql = False Then
                            strSql = "Select A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited " & _
                                " From " & strTableName1 & " A" & _
                                " Left Join  (Select AssesseeNo,  ReturnType, SrNo, BankBranchCode, DateOfChallan, ChallanNo From " & strTableName2 & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                                " And Upper( Left(ModeOfDeposit,1) ) = 'B' " & _
                                " ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo" & _
                                " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And isnull(A.UpdationMode,'') Not IN ('Delete') " & _
                                " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And DudecteePAN = '" & Replace(strPAN, "'", "''") & "'" & _
                                " Group By A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo"

                            Dim rChal As SqlDataReader

                            rChal = Connect.GetReader(strSql)

                            While rChal.Read = True
                                If IIf(IsDBNull(rChal.Item("DateOfChallan")), "", rChal.Item("DateOfChallan")) <> "" Then
                                    drowTdsAnnI1 = dtTDSAnnI1.NewRow

                                    drowTdsAnnI1.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                    drowTdsAnnI1.Item("AY") = txtAY.Text
                                    drowTdsAnnI1.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                    drowTdsAnnI1.Item("CertificateID") = lngCertID
                                    drowTdsAnnI1.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rChal.Item("TotalTaxDeposited")), 0, rChal.Item("TotalTaxDeposited")))
                                    drowTdsAnnI1.Item("ReceiptNoOf24G") = IIf(IsDBNull(rChal.Item("BankBranchCode")), "", rChal.Item("BankBranchCode"))
                                    drowTdsAnnI1.Item("DDOSequenceNo") = IIf(IsDBNull(rChal.Item("ChallanNo")), "", rChal.Item("ChallanNo"))
                                    drowTdsAnnI1.Item("DateOfDeposit") = IIf(IsDBNull(rChal.Item("DateOfChallan")), "__/__/____", rChal.Item("DateOfChallan"))

                                    dtTDSAnnI1.Rows.Add(drowTdsAnnI1)
                                End If
                            End While

                            rChal.Close()
                        Else
                            strSql = "Select A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited " & _
                                " From " & strTableName1 & " A" & _
                                " Left Join  (Select AssesseeNo,  ReturnType, SrNo, BankBranchCode, DateOfChallan, ChallanNo From " & strTableName2 & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                                " And Upper( Left(ModeOfDeposit,1) ) = 'B' " & _
                                " ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo" & _
                                " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And ifnull(A.UpdationMode,'') Not IN ('Delete') " & _
                                " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And DudecteePAN = '" & Replace(strPAN, "'", "''") & "'" & _
                                " Group By A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo"

                            Dim rChal As MySqlDataReader

                            rChal = Connect.GetReaderMysql(strSql)

                            While rChal.Read = True
                                If IIf(IsDBNull(rChal.Item("DateOfChallan")), "", rChal.Item("DateOfChallan")) <> "" Then
                                    drowTdsAnnI1 = dtTDSAnnI1.NewRow

                                    drowTdsAnnI1.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                    drowTdsAnnI1.Item("AY") = txtAY.Text
                                    drowTdsAnnI1.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                    drowTdsAnnI1.Item("CertificateID") = lngCertID
                                    drowTdsAnnI1.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rChal.Item("TotalTaxDeposited")), 0, rChal.Item("TotalTaxDeposited")))
                                    drowTdsAnnI1.Item("ReceiptNoOf24G") = IIf(IsDBNull(rChal.Item("BankBranchCode")), "", rChal.Item("BankBranchCode"))
                                    drowTdsAnnI1.Item("DDOSequenceNo") = IIf(IsDBNull(rChal.Item("ChallanNo")), "", rChal.Item("ChallanNo"))
                                    drowTdsAnnI1.Item("DateOfDeposit") = IIf(IsDBNull(rChal.Item("DateOfChallan")), "__/__/____", rChal.Item("DateOfChallan"))

                                    dtTDSAnnI1.Rows.Add(drowTdsAnnI1)
                                End If
                            End While

                            rChal.Close()
                        End If

                        ' Annexure II takes the challans whose mode starts with C or is NULL or
                        ' empty. A challan whose mode starts with any other letter joins neither
                        ' this query nor the B query, so its amounts appear in no annexure.
                        If blnIsMySql = False Then
                            strSql = "Select A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited " & _
                               " From " & strTableName1 & " A" & _
                               " Left Join  (Select AssesseeNo,  ReturnType, SrNo, BankBranchCode, DateOfChallan, ChallanNo From " & strTableName2 & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                               " And ( Upper( Left(ModeOfDeposit,1) ) = 'C' Or ModeOfDeposit IS NULL or Upper( ModeOfDeposit ) = '' )" & _
                               " ) B on A.AssesseeNo = B.AssesseeNo and  A.ReturnType = B.ReturnType  And A.ChallanRowNo = B.SrNo" & _
                               " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And Isnull(A.UpdationMode,'') Not IN ('Delete') " & _
                               " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And DudecteePAN = '" & Replace(strPAN, "'", "''") & "'" & _
                               " Group By A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo"

                            Dim rChal As SqlDataReader

                            rChal = Connect.GetReader(strSql)

                            While rChal.Read = True
                                ' As with Annexure I, a row survives only when it joined a challan
                                ' that has a date, so each challan's sum appears in at most one
                                ' annexure.
                                If IIf(IsDBNull(rChal.Item("DateOfChallan")), "", rChal.Item("DateOfChallan")) <> "" Then
                                    drowTdsAnnII = dtTDSAnnII.NewRow

                                    drowTdsAnnII.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                    drowTdsAnnII.Item("AY") = txtAY.Text
                                    drowTdsAnnII.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                    drowTdsAnnII.Item("CertificateID") = lngCertID
                                    drowTdsAnnII.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rChal.Item("TotalTaxDeposited")), 0, rChal.Item("TotalTaxDeposited")))
                                    ' Here BankBranchCode keeps its own name, and ChallanNo is
                                    ' stored as ChallanSerialNo.
                                    drowTdsAnnII.Item("BankBranchCode") = IIf(IsDBNull(rChal.Item("BankBranchCode")), "", rChal.Item("BankBranchCode"))
                                    drowTdsAnnII.Item("DateOfDeposit") = IIf(IsDBNull(rChal.Item("DateOfChallan")), "", rChal.Item("DateOfChallan"))
                                    drowTdsAnnII.Item("ChallanSerialNo") = IIf(IsDBNull(rChal.Item("ChallanNo")), "", rChal.Item("ChallanNo"))
                                    dtTDSAnnII.Rows.Add(drowTdsAnnII)
                                End If
                            End While

                            rChal.Close()

                        Else
                            strSql = "Select A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited " & _
                               " From " & strTableName1 & " A" & _
                               " Left Join  (Select AssesseeNo,  ReturnType, SrNo, BankBranchCode, DateOfChallan, ChallanNo From " & strTableName2 & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                               " And ( Upper( Left(ModeOfDeposit,1) ) = 'C' Or ModeOfDeposit IS NULL or Upper( ModeOfDeposit ) = '' )" & _
                               " ) B on A.AssesseeNo = B.AssesseeNo and  A.ReturnType = B.ReturnType  And A.ChallanRowNo = B.SrNo" & _
                               " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And Ifnull(A.UpdationMode,'') Not IN ('Delete') " & _
                               " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And DudecteePAN = '" & Replace(strPAN, "'", "''") & "'" & _
                               " Group By A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo"

                            Dim rChal As MySqlDataReader

                            rChal = Connect.GetReaderMysql(strSql)

                            While rChal.Read = True
                                If IIf(IsDBNull(rChal.Item("DateOfChallan")), "", rChal.Item("DateOfChallan")) <> "" Then
                                    drowTdsAnnII = dtTDSAnnII.NewRow

                                    drowTdsAnnII.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                    drowTdsAnnII.Item("AY") = txtAY.Text
                                    drowTdsAnnII.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                    drowTdsAnnII.Item("CertificateID") = lngCertID
                                    drowTdsAnnII.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rChal.Item("TotalTaxDeposited")), 0, rChal.Item("TotalTaxDeposited")))
                                    drowTdsAnnII.Item("BankBranchCode") = IIf(IsDBNull(rChal.Item("BankBranchCode")), "", rChal.Item("BankBranchCode"))
                                    drowTdsAnnII.Item("DateOfDeposit") = IIf(IsDBNull(rChal.Item("DateOfChallan")), "", rChal.Item("DateOfChallan"))
                                    drowTdsAnnII.Item("ChallanSerialNo") = IIf(IsDBNull(rChal.Item("ChallanNo")), "", rChal.Item("ChallanNo"))
                                    dtTDSAnnII.Rows.Add(drowTdsAnnII)
                                End If
                            End While

                            rChal.Close()
                        End If

                    End If
                    ' lng is counted for every row, including skipped ones, so only the first row
                    ' of a pass sees 1.
                    lng = lng + 1
                End With
            Next

            If blnIsMySql = False Then
                ' This is the second pass's list: deductees whose PAN is blank or one of the
                ' placeholders, ordered by name so that one name with different placeholders comes
                ' out as adjacent rows.
                strSql = "Select Distinct DudecteeName, DudecteePAN From " & strTableName1 & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  " & _
                    " And ReturnType ='" & IIf(blnIsRevised = True, "Revised", "Original") & "'" & _
                    " And Isnull(UpdationMode,'') Not In ('" & "Delete" & "')  AND DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & " Order By DudecteeName"
            Else
                strSql = "Select Distinct DudecteeName, DudecteePAN From " & strTableName1 & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  " & _
                    " And ReturnType ='" & IIf(blnIsRevised = True, "Revised", "Original") & "'" & _
                    " And Ifnull(UpdationMode,'') Not In ('" & "Delete" & "')  AND DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & " Order By DudecteeName"
            End If

            Dim dtDist2 As DataTable
            dtDist2 = New DataTable
            DataGateway.CheckDatabaseConnection()
            dtDist2 = Connect.GetTable(strSql)
            ' lng is reset for the second pass. strDeducteeName still holds the last name of the
            ' first pass, so the lng = 1 test below forces a new certificate even when that name
            ' matches.
            lng = 1
            For lngCount = 0 To dtDist2.Rows.Count - 1
                With dtDist2.Rows(lngCount)

                    strName = Trim(IIf(IsDBNull(.Item("DudecteeName")), "", .Item("DudecteeName")))

                    strPAN = Trim(IIf(IsDBNull(.Item("DudecteePAN")), "", .Item("DudecteePAN")))


                    ' In this pass certificates are keyed by name. For example, (Name1,
                    ' PANAPPLIED) and (Name1, PANINVALID) give a single certificate, whose PAN
                    ' column shows whichever of the two came first. Its totals cover both rows,
                    ' because the queries match the name with any placeholder PAN.
                    If strDeducteeName <> strName Or lng = 1 Then
                        lngCertID = lngCertID + 1
                        If lng = 1 Then
                            lngChallanNoToGen = -1
                        End If
                    End If

                    ' As in the first pass, the empty Then branch skips a row that did not raise
                    ' the ID.
                    If lngCertID = lngChallanNoToGen Then
                    Else
                        lngChallanNoToGen = lngCertID
                        strDeducteeName = strName
                        strPANNumber = strPAN

                        drowTdsSumm = dtFormData.NewRow

                        drowTdsSumm.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drowTdsSumm.Item("AY") = txtAY.Text
                        drowTdsSumm.Item("CertificateID") = lngCertID


                        ' The auto number continues from the first pass, so certificates from both
                        ' passes share one sequence.
                        lngAutoCertificateNumber = lngAutoCertificateNumber + 1
                        drowTdsSumm.Item("AutoCertificateNumber") = lngAutoCertificateNumber
                        drowTdsSumm.Item("CertificateNumber") = txtCertificateNo.Text
                        drowTdsSumm.Item("CertificateStatus") = "Prepared"
                        drowTdsSumm.Item("CertificateGeneratedFrom") = "27Q"
                        drowTdsSumm.Item("GenerationType") = "Bulk"
                        drowTdsSumm.Item("MonthlyCertificate") = 0
                        drowTdsSumm.Item("AsPerName") = 0
                        drowTdsSumm.Item("AsPerPAN") = 0
                        drowTdsSumm.Item("DeducteeName") = strName
                        ' No address lookup is made for these certificates, since the deductee
                        ' table is matched by PAN.
                        drowTdsSumm.Item("DeducteeAddress") = ""
                        drowTdsSumm.Item("DeducteePAN") = strPAN
                        drowTdsSumm.Item("PeriodFrom") = mskPeriodFrom.Text
                        drowTdsSumm.Item("PeriodTo") = mskPeriodTo.Text

                        drowTdsSumm.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                        drowTdsSumm.Item("ReceiptNumber") = txtReceiptNumber.Text

                        If blnIsMySql = False Then
                            ' Totals here match the exact name together with any placeholder PAN.
                            ' The same name with a real PAN, already certified in the first pass,
                            ' is therefore not counted again.
                            strSql = "Select Sum(TotalTaxDeducted)as TotalTaxDeducted, sum(TotalTaxDeposited) As TotalTaxDeposited From " & strTableName1 & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "'" & _
                                    " And Isnull(UpdationMode,'') <> '" & "Delete" & "'" & " And DudecteeName = '" & Replace(strName, "'", "''") & "' And DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')"

                            Dim rsTDS As SqlDataReader

                            rsTDS = Connect.GetReader(strSql)

                            If rsTDS.Read = True Then
                                drowTdsSumm.Item("TotalTaxDeducted") = Val(IIf(IsDBNull(rsTDS.Item("TotalTaxDeducted")), 0, rsTDS.Item("TotalTaxDeducted")))
                                drowTdsSumm.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsTDS.Item("TotalTaxDeposited")), 0, rsTDS.Item("TotalTaxDeposited")))
                                drowTdsSumm.Item("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(rsTDS.Item("TotalTaxDeducted")), 0, rsTDS.Item("TotalTaxDeducted"))))
                            End If
                            rsTDS.Close()

                        Else
                            strSql = "Select Sum(TotalTaxDeducted)as TotalTaxDeducted, sum(TotalTaxDeposited) As TotalTaxDeposited From " & strTableName1 & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "'" & _
                                " And Ifnull(UpdationMode,'') <> '" & "Delete" & "'" & " And DudecteeName = '" & Replace(strName, "'", "''") & "' And DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')"

                            Dim rsTDS As MySqlDataReader

                            rsTDS = Connect.GetReaderMysql(strSql)

                            If rsTDS.Read = True Then
                                drowTdsSumm.Item("TotalTaxDeducted") = Val(IIf(IsDBNull(rsTDS.Item("TotalTaxDeducted")), 0, rsTDS.Item("TotalTaxDeducted")))
                                drowTdsSumm.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsTDS.Item("TotalTaxDeposited")), 0, rsTDS.Item("TotalTaxDeposited")))
                                drowTdsSumm.Item("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(rsTDS.Item("TotalTaxDeducted")), 0, rsTDS.Item("TotalTaxDeducted"))))
                            End If
                            rsTDS.Close()

                        End If

                        drowTdsSumm.Item("FormPlace") = txtPlace.Text
                        drowTdsSumm.Item("FormDate") = mskDate.Text

                        dtFormData.Rows.Add(drowTdsSumm)

                        If blnIsMySql = False Then
                            ' Payment rows for this name under any placeholder PAN, built the same
                            ' way as in the first pass.
                            strSql = "Select A.AmountOfPayment, A.SectionCode, A.DateOfCredit From " & strTableName1 & " A" & _
                                      " Left Join " & _
                                      " (Select AssesseeNo, ReturnType, SrNo From " & strTableName2 & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "'  ) B" & _
                                      " on A.AssesseeNo = B.AssesseeNo" & _
                                                " and A.ReturnType = B.ReturnType " & _
                                                " And A.ChallanRowNo = B.SrNo" & _
                                                " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                                                " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And DudecteeName = '" & Replace(strName, "'", "''") & "' And DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') And Isnull(A.UpdationMode ,'') Not IN ('Delete') "

                            Dim rsTDS As SqlDataReader

                            rsTDS = Connect.GetReader(strSql)

                            While rsTDS.Read = True
                                drowTdsSumm1 = dtDeducteeSumm.NewRow

                                drowTdsSumm1.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                drowTdsSumm1.Item("AY") = txtAY.Text
                                drowTdsSumm1.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                drowTdsSumm1.Item("CertificateID") = lngCertID
                                drowTdsSumm1.Item("AmountPaid") = Val(IIf(IsDBNull(rsTDS.Item("AmountOfPayment")), 0, rsTDS.Item("AmountOfPayment")))
                                strSectionDetails = ""
                                strSectionDetails = IIf(IsDBNull(rsTDS.Item("SectionCode")), "", rsTDS.Item("SectionCode"))

                                If strSectionDetails <> "" Then
                                    ReDim strSection(2)
                                    strSection = Split(strSectionDetails, "-")
                                    strSectionDetails = Trim(strSection(0))
                                End If

                                drowTdsSumm1.Item("NatureOfPayment") = SectionDescription(strSectionDetails)
                                drowTdsSumm1.Item("SectionCode") = strSectionDetails
                                drowTdsSumm1.Item("DateOfPayment") = IIf(IsDBNull(rsTDS.Item("DateOfCredit")), "", rsTDS.Item("DateOfCredit"))
                                dtDeducteeSumm.Rows.Add(drowTdsSumm1)
                            End While
                            rsTDS.Close()

                        Else
                            strSql = "Select A.AmountOfPayment, A.SectionCode, A.DateOfCredit From " & strTableName1 & " A" & _
                                      " Left Join " & _
                                      " (Select AssesseeNo, ReturnType, SrNo From " & strTableName2 & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "'  ) B" & _
                                      " on A.AssesseeNo = B.AssesseeNo" & _
                                                " and A.ReturnType = B.ReturnType " & _
                                                " And A.ChallanRowNo = B.SrNo" & _
                                                " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                                                " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And DudecteeName = '" & Replace(strName, "'", "''") & "' And DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') And Ifnull(A.UpdationMode ,'') Not IN ('Delete') "

                            Dim rsTDS As MySqlDataReader

                            rsTDS = Connect.GetReaderMysql(strSql)

                            While rsTDS.Read = True
                                drowTdsSumm1 = dtDeducteeSumm.NewRow

                                drowTdsSumm1.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                drowTdsSumm1.Item("AY") = txtAY.Text
                                drowTdsSumm1.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                drowTdsSumm1.Item("CertificateID") = lngCertID
                                drowTdsSumm1.Item("AmountPaid") = Val(IIf(IsDBNull(rsTDS.Item("AmountOfPayment")), 0, rsTDS.Item("AmountOfPayment")))
                                strSectionDetails = ""
                                strSectionDetails = IIf(IsDBNull(rsTDS.Item("SectionCode")), "", rsTDS.Item("SectionCode"))

                                If strSectionDetails <> "" Then
                                    ReDim strSection(2)
                                    strSection = Split(strSectionDetails, "-")
                                    strSectionDetails = Trim(strSection(0))
                                End If

                                drowTdsSumm1.Item("NatureOfPayment") = SectionDescription(strSectionDetails)
                                drowTdsSumm1.Item("SectionCode") = strSectionDetails
                                drowTdsSumm1.Item("DateOfPayment") = IIf(IsDBNull(rsTDS.Item("DateOfCredit")), "", rsTDS.Item("DateOfCredit"))
                                dtDeducteeSumm.Rows.Add(drowTdsSumm1)
                            End While
                            rsTDS.Close()
                        End If


                        If blnIsMySql = False Then
                            strSql = "Select A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited " & _
                                " From " & strTableName1 & " A" & _
                                " Left Join  (Select AssesseeNo,  ReturnType,BankBranchCode, SrNo, DateOfChallan, ChallanNo From " & strTableName2 & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                                " And  Upper( Left(ModeOfDeposit,1) ) = 'B'" & _
                                " ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo" & _
                                " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And Isnull(A.UpdationMode,'') Not IN ('Delete') " & _
                                " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And DudecteeName = '" & Replace(strName, "'", "''") & "' And DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & _
                                " Group By A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo"

                            Dim rChal As SqlDataReader

                            rChal = Connect.GetReader(strSql)

                            While rChal.Read = True
                                ' Transactions that did not join a B challan are again dropped
                                ' here by their missing challan date.
                                If IIf(IsDBNull(rChal.Item("DateOfChallan")), "", rChal.Item("DateOfChallan")) <> "" Then
                                    drowTdsAnnI2 = dtTDSAnnI1.NewRow

                                    drowTdsAnnI2.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                    drowTdsAnnI2.Item("AY") = txtAY.Text
                                    drowTdsAnnI2.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                    drowTdsAnnI2.Item("CertificateID") = lngCertID
                                    drowTdsAnnI2.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rChal.Item("TotalTaxDeposited")), 0, rChal.Item("TotalTaxDeposited")))
                                    drowTdsAnnI2.Item("ReceiptNoOf24G") = IIf(IsDBNull(rChal.Item("BankBranchCode")), "", rChal.Item("BankBranchCode"))
                                    drowTdsAnnI2.Item("DDOSequenceNo") = IIf(IsDBNull(rChal.Item("ChallanNo")), "", rChal.Item("ChallanNo"))
                                    drowTdsAnnI2.Item("DateOfDeposit") = IIf(IsDBNull(rChal.Item("DateOfChallan")), "__/__/____", rChal.Item("DateOfChallan"))

                                    dtTDSAnnI1.Rows.Add(drowTdsAnnI2)
                                End If
                            End While
                            rChal.Close()

                        Else
                            strSql = "Select A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited " & _
                                " From " & strTableName1 & " A" & _
                                " Left Join  (Select AssesseeNo,  ReturnType,BankBranchCode, SrNo, DateOfChallan, ChallanNo From " & strTableName2 & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                                " And  Upper( Left(ModeOfDeposit,1) ) = 'B'" & _
                                " ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo" & _
                                " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And Ifnull(A.UpdationMode,'') Not IN ('Delete') " & _
                                " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And DudecteeName = '" & Replace(strName, "'", "''") & "' And DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & _
                                " Group By A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo"

                            Dim rChal As MySqlDataReader

                            rChal = Connect.GetReaderMysql(strSql)

                            While rChal.Read = True
                                If IIf(IsDBNull(rChal.Item("DateOfChallan")), "", rChal.Item("DateOfChallan")) <> "" Then
                                    drowTdsAnnI2 = dtTDSAnnI1.NewRow

                                    drowTdsAnnI2.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                    drowTdsAnnI2.Item("AY") = txtAY.Text
                                    drowTdsAnnI2.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                    drowTdsAnnI2.Item("CertificateID") = lngCertID
                                    drowTdsAnnI2.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rChal.Item("TotalTaxDeposited")), 0, rChal.Item("TotalTaxDeposited")))
                                    drowTdsAnnI2.Item("ReceiptNoOf24G") = IIf(IsDBNull(rChal.Item("BankBranchCode")), "", rChal.Item("BankBranchCode"))
                                    drowTdsAnnI2.Item("DDOSequenceNo") = IIf(IsDBNull(rChal.Item("ChallanNo")), "", rChal.Item("ChallanNo"))
                                    drowTdsAnnI2.Item("DateOfDeposit") = IIf(IsDBNull(rChal.Item("DateOfChallan")), "__/__/____", rChal.Item("DateOfChallan"))

                                    dtTDSAnnI1.Rows.Add(drowTdsAnnI2)
                                End If
                            End While
                            rChal.Close()
                        End If


                        If blnIsMySql = False Then
                            ' Annexure II rows for this name, using the same C, NULL or empty mode
                            ' rule as the first pass.
                            strSql = "Select A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited " & _
                               " From " & strTableName1 & " A" & _
                               " Left Join  (Select AssesseeNo, ReturnType, BankBranchCode,SrNo, DateOfChallan, ChallanNo From " & strTableName2 & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                               " And ( Upper( Left(ModeOfDeposit,1) ) = 'C' Or ModeOfDeposit IS NULL or Upper( ModeOfDeposit ) = '' )" & _
                               ") B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo" & _
                               " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And Isnull(A.UpdationMode,'') Not IN ('Delete') " & _
                               " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And DudecteeName = '" & Replace(strName, "'", "''") & "' And DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & _
                               " Group By A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo"

                            Dim rChal As SqlDataReader

                            rChal = Connect.GetReader(strSql)

                            While rChal.Read = True
                                If IIf(IsDBNull(rChal.Item("DateOfChallan")), "", rChal.Item("DateOfChallan")) <> "" Then
                                    drowTdsAnnII = dtTDSAnnII.NewRow

                                    drowTdsAnnII.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                    drowTdsAnnII.Item("AY") = txtAY.Text
                                    drowTdsAnnII.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                    drowTdsAnnII.Item("CertificateID") = lngCertID
                                    drowTdsAnnII.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rChal.Item("TotalTaxDeposited")), 0, rChal.Item("TotalTaxDeposited")))
                                    drowTdsAnnII.Item("BankBranchCode") = IIf(IsDBNull(rChal.Item("BankBranchCode")), "", rChal.Item("BankBranchCode"))
                                    drowTdsAnnII.Item("DateOfDeposit") = IIf(IsDBNull(rChal.Item("DateOfChallan")), "", rChal.Item("DateOfChallan"))
                                    drowTdsAnnII.Item("ChallanSerialNo") = IIf(IsDBNull(rChal.Item("ChallanNo")), "", rChal.Item("ChallanNo"))
                                    dtTDSAnnII.Rows.Add(drowTdsAnnII)
                                End If
                            End While

                            rChal.Close()

                        Else
                            strSql = "Select A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited " & _
                               " From " & strTableName1 & " A" & _
                               " Left Join  (Select AssesseeNo, ReturnType, BankBranchCode,SrNo, DateOfChallan, ChallanNo From " & strTableName2 & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                               " And ( Upper( Left(ModeOfDeposit,1) ) = 'C' Or ModeOfDeposit IS NULL or Upper( ModeOfDeposit ) = '' )" & _
                               ") B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo" & _
                               " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And Ifnull(A.UpdationMode,'') Not IN ('Delete') " & _
                               " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And DudecteeName = '" & Replace(strName, "'", "''") & "' And DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & _
                               " Group By A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo"

                            Dim rChal As MySqlDataReader

                            rChal = Connect.GetReaderMysql(strSql)

                            While rChal.Read = True
                                If IIf(IsDBNull(rChal.Item("DateOfChallan")), "", rChal.Item("DateOfChallan")) <> "" Then
                                    drowTdsAnnII = dtTDSAnnII.NewRow

                                    drowTdsAnnII.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                    drowTdsAnnII.Item("AY") = txtAY.Text
                                    drowTdsAnnII.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                    drowTdsAnnII.Item("CertificateID") = lngCertID
                                    drowTdsAnnII.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rChal.Item("TotalTaxDeposited")), 0, rChal.Item("TotalTaxDeposited")))
                                    drowTdsAnnII.Item("BankBranchCode") = IIf(IsDBNull(rChal.Item("BankBranchCode")), "", rChal.Item("BankBranchCode"))
                                    drowTdsAnnII.Item("DateOfDeposit") = IIf(IsDBNull(rChal.Item("DateOfChallan")), "", rChal.Item("DateOfChallan"))
                                    drowTdsAnnII.Item("ChallanSerialNo") = IIf(IsDBNull(rChal.Item("ChallanNo")), "", rChal.Item("ChallanNo"))
                                    dtTDSAnnII.Rows.Add(drowTdsAnnII)
                                End If
                            End While

                            rChal.Close()
                        End If



                    End If
                    lng = lng + 1

                End With
            Next

            ' The four tables are saved in turn, headers first, then the payment summary and the
            ' two annexures. Each call uses the select that loaded its table, which now also holds
            ' the new rows.
            Connect.UpdateDataSet(strFormData, dtFormData)
            Connect.UpdateDataSet(strDeducteeSumm, dtDeducteeSumm)
            Connect.UpdateDataSet(strTDSAnnI1, dtTDSAnnI1)
            Connect.UpdateDataSet(strTDSAnnII, dtTDSAnnII)
            ' Once all four saves have returned, the header snapshot is dropped. If the message or
            ' LoadSavedList then fails, the handler passes Nothing for the headers to
            ' RestoreDeletedCertificates.
            dtOld16A = Nothing

            MsgBox("Certificate Generated Successfully", MsgBoxStyle.Information)

            ' LoadSavedList runs last, so the list shows the certificates just saved.
            LoadSavedList()

        End If

' Both the normal path and the error handler leave the routine here.
ExitPart:
        Exit Sub

ErrPart:
        ' The message names the routine and shows Err.Description. The handler can be reached from
        ' any point, including before the deletes, when the snapshot tables are still Nothing.
        MsgBox("Error at frmForm131_16A : GenerateFrom27Q " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' The certificates deleted above are put back, as the new ones were not saved.
        RestoreDeletedCertificates(dtOldSummary, dtOldAnnexureI, dtOldAnnexureII, dtOld16A)
        ' Resume clears the error state before leaving through ExitPart.
        Resume ExitPart

    End Sub

End Class
