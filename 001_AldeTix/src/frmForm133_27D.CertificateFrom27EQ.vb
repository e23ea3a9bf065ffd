' Rebuilds the certificates of one assessee, assessment year and quarter from the Form 27EQ
' collection data. It first deletes the certificates earlier generated from 27EQ for that quarter,
' then creates one certificate per party from the quarter's TCS table, each with payment rows and
' with challan rows split into two annexure tables by deposit mode. Parties with a usable PAN are
' grouped by PAN in a first pass, and parties whose PAN is blank or a placeholder are grouped by
' name in a second pass. At every lookup, blnIsMySql chooses between a SQL Server reader and a
' MySQL reader, and both branches build the same rows. New rows collect in four DataTables that
' are written back together at the end, after which the saved list is reloaded.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class frmForm133_27D
    Inherits Form

    ''' <summary>
    ''' Works from the form's current state: lblAssesseeNo, txtAY, cboQuarter, strTaxYear and
    ''' blnIsMySql must already be set, and the period, place, date, receipt and certificate number
    ''' boxes are copied unchanged into every certificate built here.
    ''' </summary>
    Private Sub GenerateFrom27EQNew()
        Dim strQuery As String
        Dim strNewPartyName As String
        Dim strNewPartyPAN As String
        Dim strAddress As String
        Dim strOldPartyName As String = ""
        Dim strOldPartyPAN As String = ""
        ' Starts at -1 so the first certificate ID worked out below, which is at least 1, always
        ' differs from it and creates a certificate.
        Dim lngOldcertificateID As Double = -1
        ' Counts the certificates created in this run across both passes, so AutoCertificateNumber
        ' restarts at 1 on every regeneration, whatever the CertificateIDs are.
        Dim lngCertificateNo As Double = 0
        ' Seeded with the highest stored CertificateID for the assessee and year, then raised by
        ' one for each new party, so new IDs continue above the existing ones.
        Dim lngCertificateID As Double
        Dim strChallanTable, strTCSTable As String
        Dim strCertificateQuery, strPaymentQuery, strChallanQuery, strTCSQuery As String
        ' Picks which ReturnType rows ('Revised' or 'Original') every TCS and challan query below
        ' reads.
        Dim blnRevisedFlag As Boolean
        Dim RSet As DataTable
        Dim intResponse As Integer
        Dim rsChallan, rsChallan1 As DataTable
        Dim rsPayments As DataTable

        ' Failures are skipped from here until the handler switches to L2 below, so the address
        ' lookup and the table check cannot raise the error message.
        On Error Resume Next

        Dim dtdata = New DataTable
        DataGateway.CheckDatabaseConnection()
        ' Loads the addresses of all 27EQ deductees of this assessee once. The PAN is upper-cased
        ' as PAN1 so that the later in-memory lookups, which also upper-case the party PAN, match
        ' regardless of stored case.
        strQuery = "Select Address1, Address2, Address3, Pin,Upper(PAN) as PAN1  from TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo ='27EQ' "
        dtdata = Connect.GetTable(strQuery)


        ' Each tax year and quarter has its own pair of tables. For example, with tax year Y and
        ' quarter text Q the names become TDS_Form143_27EQChallan_Y_Q and TDS_Form143_27EQTCS_Y_Q.
        strChallanTable = "TDS_Form143_27EQChallan_" & strTaxYear & "_" & cboQuarter.Text
        strTCSTable = "TDS_Form143_27EQTCS_" & strTaxYear & "_" & cboQuarter.Text

        ' The party list, the totals and the payment rows all come from the TCS table, so nothing
        ' can be generated for a quarter without it.
        If CheckTableExist(strTCSTable) = False Then
            MsgBox("TDS Data Not Present for the Selected Quarter of the AY", vbInformation)
            Exit Sub
        End If

        On Error GoTo L2
        ' Any answer other than Yes leaves before anything is deleted.
        If MsgBox("This will delete all the existing certificate generated from 27EQ for Quarter - " & cboQuarter.Text & vbNewLine & " of F.Y. " & frmAssesseeIndex.cboFY.Text & " And assign the Auto Certificate No. Freshly Do you want to continue ? (Yes/No)", vbInformation + vbYesNo) <> vbYes Then
            Exit Sub
        End If

        'Delete the 27EQ certificates

        strQuery = "Delete From TDS_Form27D_PaymentSummary  Where AssesseeNo =" & lblAssesseeNo.Text & " And " & "Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'" & " And CertificateID IN (Select CertificateID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = '27EQ' )"
        ' The child rows are deleted before TDS_Form27D because each child delete finds its rows
        ' through a subquery on TDS_Form27D. If the parent rows went first, that subquery would
        ' match nothing and the children would stay. The quarter text becomes, for example,
        ' 'Quarter-3' from a combo value ending in 3.
        Connect.RunSql(strQuery)
        strQuery = "Delete From TDS_Form27D_AnnexureI  Where AssesseeNo =" & lblAssesseeNo.Text & " And " & "Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'" & " And CertificateID IN (Select CertificateID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = '27EQ' )"
        Connect.RunSql(strQuery)
        strQuery = "Delete From TDS_Form27D_AnnexureII  Where AssesseeNo =" & lblAssesseeNo.Text & " And " & "Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'" & " And CertificateID IN (Select CertificateID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = '27EQ' )"
        Connect.RunSql(strQuery)
        ' Only the certificates generated from 27EQ for this assessee, year and quarter are
        ' removed. Certificates from other sources or other quarters stay.
        strQuery = "Delete From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And " & "AY ='" & txtAY.Text & "'" & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = '27EQ'"
        Connect.RunSql(strQuery)
        'Get the last Certificate Master No

        strQuery = "Select Max(CertificateID)as MaxID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And " & "AY = '" & txtAY.Text & "'"

        ' The maximum is taken over every quarter and source for the assessee and year, not only
        ' 27EQ. For example, if the highest remaining ID is 40 the first new certificate gets 41.
        ' When no rows remain, MAX returns NULL, which becomes 0, so numbering starts at 1.
        If blnIsMySql = False Then
            Dim readerMaxChallan As SqlDataReader = Connect.GetReader(strQuery)

            If readerMaxChallan.Read Then
                lngCertificateID = Val(IIf(IsDBNull(readerMaxChallan("MaxID")), 0, readerMaxChallan("MaxID")))
            Else
                lngCertificateID = 0
            End If

            readerMaxChallan.Close()

        Else
            ' Same lookup through the MySQL reader. Any change to the SQL Server branch above has
            ' to be repeated here, as with every paired branch below.
            Dim readerMaxChallanMy As MySqlDataReader = Connect.GetReaderMysql(strQuery)

            If readerMaxChallanMy.Read Then
                lngCertificateID = Val(IIf(IsDBNull(readerMaxChallanMy("MaxID")), 0, readerMaxChallanMy("MaxID")))
            Else
                lngCertificateID = 0
            End If

            readerMaxChallanMy.Close()

        End If

        'Get the previous Entry Rows

        RSet = New DataTable
        ' This selects exactly the 27EQ certificates just deleted, so RSet loads empty but carries
        ' the column layout NewRow needs. The query string is kept because the final UpdateDataSet
        ' call for this table uses it.
        strCertificateQuery = "Select * From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And " & "AY ='" & txtAY.Text & "'" & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = '27EQ'"
        RSet = Connect.GetTable(strCertificateQuery)

        rsPayments = New DataTable
        ' The payment summary and both annexure queries are not limited to 27EQ, so they load the
        ' quarter's remaining rows from other sources, and the new rows are appended alongside
        ' them.
        strPaymentQuery = "Select * From TDS_Form27D_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And " & "AY ='" & txtAY.Text & "'" & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'"
        rsPayments = Connect.GetTable(strPaymentQuery)

        rsChallan = New DataTable
        strChallanQuery = "Select * From TDS_Form27D_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And " & "AY ='" & txtAY.Text & "'" & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'"
        rsChallan = Connect.GetTable(strChallanQuery)

        rsChallan1 = New DataTable
        strTCSQuery = "Select * From TDS_Form27D_AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And " & "AY ='" & txtAY.Text & "'" & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'"
        rsChallan1 = Connect.GetTable(strTCSQuery)


        ' Val turns the reply into a number, and only 2 selects the revised return. Any other
        ' input, including a blank or cancelled box (Val of "" is 0), falls back to the original
        ' return.
        intResponse = Val(InputBox("Enter 1 for generating Certificate from Original Return and Enter 2 for Generating Certificate from Revised Return", "TaxPro", , -1, -1))

        If intResponse = 2 Then
            blnRevisedFlag = True
        Else
            blnRevisedFlag = False
        End If

        ' The first pass lists distinct name and PAN pairs whose PAN is neither blank nor a
        ' placeholder. Ordering by PAN puts the pairs of one PAN next to each other, which the
        ' change test in the loop depends on.
        strQuery = "Select Distinct PartyName, PartyPAN  From " & strTCSTable & " " & " Where AssesseeNo = " & lblAssesseeNo.Text & " " & " And ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "' And UpdationMode Not IN ('Delete') " & " AND PartyPAN Not IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Order By PartyPAN "
        DataGateway.CheckDatabaseConnection()
        Dim rsTemp As DataTable
        Dim intCounter As Long
        Dim lngI As Long
        rsTemp = New DataTable

        rsTemp = Connect.GetTable(strQuery)
        ' Counts rows read in this pass, so the first row can be told apart from the rest.
        intCounter = 1

        For lngI = 0 To rsTemp.Rows.Count - 1
            Dim rowTemp As DataRow = rsTemp.Rows(lngI)
            ' Lets the form repaint and handle input while a long party list is processed.
            Application.DoEvents()

            ' Name and PAN are trimmed here, before they are compared with the previous row and
            ' stored on the certificate.
            strNewPartyName = Trim(IIf(IsDBNull(rowTemp("PartyName")), "", rowTemp("PartyName")))
            strNewPartyPAN = Trim(IIf(IsDBNull(rowTemp("PartyPAN")), "", rowTemp("PartyPAN")))

            ' A new ID is taken only when the PAN changes. For example, with a highest stored ID
            ' of 40, the rows (A, P1), (B, P1), (C, P2) give IDs 41, 41, 42. Only the first row of
            ' each ID passes the test below, so name B gets no certificate of its own and is
            ' covered by the P1 certificate under name A.
            If strOldPartyPAN <> strNewPartyPAN Then
                lngCertificateID = lngCertificateID + 1

                ' On the first row the previous ID is forced to -1 so that the first party always
                ' produces a certificate.
                If intCounter = 1 Then
                    lngOldcertificateID = -1

                End If

            End If

            ' Skips rows whose PAN matched the previous row. Their amounts are already counted,
            ' because the totals and detail queries below select by PAN, not by name.
            If lngCertificateID <> lngOldcertificateID Then

                lngOldcertificateID = lngCertificateID
                strOldPartyName = strNewPartyName
                strOldPartyPAN = strNewPartyPAN

                ' NewRow only builds the row against RSet's columns. It is added to the table
                ' after all its fields, including the totals, are set.
                Dim rowCert As DataRow = RSet.NewRow

                rowCert("AssesseeNo") = Val(lblAssesseeNo.Text)
                rowCert("AY") = txtAY.Text
                rowCert("CertificateID") = lngCertificateID

                ' Every certificate created in either pass takes the next number, so
                ' AutoCertificateNumber runs 1, 2, 3 across the whole run.
                lngCertificateNo = lngCertificateNo + 1

                rowCert("AutoCertificateNumber") = lngCertificateNo
                rowCert("CertificateNumber") = txtCertificateNo.Text
                rowCert("CertificateStatus") = "Prepared"
                rowCert("CertificateGeneratedFrom") = "27EQ"
                rowCert("GenerationType") = "Bulk"
                rowCert("MonthlyCertificate") = 0
                rowCert("AsPerName") = 0
                rowCert("AsPerPAN") = 0
                rowCert("DeducteeName") = strNewPartyName

                strAddress = ""

                ' Each placeholder value is exactly ten characters long, like a real PAN, so the
                ' length test alone would let them through. That is why they are excluded by name
                ' as well.
                If Len(strNewPartyPAN) = 10 And UCase(strNewPartyPAN) <> "PANAPPLIED" And UCase(strNewPartyPAN) <> "PANINVALID" And UCase(strNewPartyPAN) <> "PANNOTAVBL" Then


                    ' The address comes from the first deductee row with this PAN. Non-empty
                    ' Address1, Address2 and Address3 are joined with ", " and the pin is
                    ' appended. For example, lines X, empty and Y with pin 123456 give "X, Y, Pin:
                    ' 123456". A PAN with no deductee row keeps an empty address.
                    If dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'").Length > 0 Then
                        If CStr(IIf(IsDBNull(dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address1")), "", dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address1"))) <> "" Then
                            strAddress = IIf(IsDBNull(dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address1")), "", dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address1"))
                        End If
                        If CStr(IIf(IsDBNull(dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address2")), "", dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address2"))) <> "" Then
                            If strAddress = "" Then
                                strAddress = IIf(IsDBNull(dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address2")), "", dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address2"))
                            Else
                                strAddress = strAddress & ", " & CStr(IIf(IsDBNull(dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address2")), "", dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address2")))
                            End If
                        End If
                        If CStr(IIf(IsDBNull(dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address3")), "", dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address3"))) <> "" Then
                            If strAddress = "" Then
                                strAddress = IIf(IsDBNull(dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address3")), "", dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address3"))
                            Else
                                strAddress = strAddress & ", " & CStr(IIf(IsDBNull(dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address3")), "", dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("Address3")))
                            End If
                        End If
                        If CStr(IIf(IsDBNull(dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("PIN")), "", dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("PIN"))) <> "" Then
                            If strAddress = "" Then
                                ' When every address line is empty, the pin stands alone, for
                                ' example "Pin : 123456".
                                strAddress = "Pin : " & CStr(IIf(IsDBNull(dtdata.Select("PAN1= '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("PIN")), "", dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("PIN")))
                            Else
                                strAddress = strAddress & ", Pin: " & CStr(IIf(IsDBNull(dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("PIN")), "", dtdata.Select("PAN1 = '" & UCase(Trim(strNewPartyPAN)) & "'")(0)("PIN")))
                            End If
                        End If
                    End If


                Else
                    ' A PAN that fails the format test gets no address.
                    strAddress = ""
                End If


                rowCert("DeducteeAddress") = strAddress
                rowCert("DeducteePAN") = strNewPartyPAN
                rowCert("PeriodFrom") = mskPeriodFrom.Text
                rowCert("PeriodTo") = mskPeriodTo.Text
                rowCert("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                rowCert("ReceiptNumber") = txtReceiptNumber.Text

                ' Sums the party's collected and deposited tax over all live rows of this PAN.
                ' Doubling single quotes keeps a quote inside the PAN from ending the SQL literal.
                ' If no row matches, SUM returns NULL, which is stored as 0.
                strQuery = "Select Sum(TotalTaxCollected)as TotalTaxCollected, sum(TotalTaxDeposited) As TotalTaxDeposited From " & strTCSTable & " " & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "' And UpdationMode <> 'Delete'" & " And PartyPAN = '" & Replace(strNewPartyPAN, "'", "''") & "'"

                If blnIsMySql = False Then
                    Dim readerChallan As SqlDataReader = Connect.GetReader(strQuery)

                    If readerChallan.Read Then
                        ' The collected total is stored in the certificate's TotalTaxDeducted
                        ' column, and the same amount is spelled out by AmtToWords for AmtToWord.
                        rowCert("TotalTaxDeducted") = Val(IIf(IsDBNull(readerChallan("TotalTaxCollected")), 0, readerChallan("TotalTaxCollected")))
                        rowCert("TotalTaxDeposited") = Val(IIf(IsDBNull(readerChallan("TotalTaxDeposited")), 0, readerChallan("TotalTaxDeposited")))
                        rowCert("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(readerChallan("TotalTaxCollected")), 0, readerChallan("TotalTaxCollected"))))
                    End If

                    readerChallan.Close()

                Else
                    Dim readerChallanMy As MySqlDataReader = Connect.GetReaderMysql(strQuery)

                    If readerChallanMy.Read Then
                        rowCert("TotalTaxDeducted") = Val(IIf(IsDBNull(readerChallanMy("TotalTaxCollected")), 0, readerChallanMy("TotalTaxCollected")))
                        rowCert("TotalTaxDeposited") = Val(IIf(IsDBNull(readerChallanMy("TotalTaxDeposited")), 0, readerChallanMy("TotalTaxDeposited")))
                        rowCert("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(readerChallanMy("TotalTaxCollected")), 0, readerChallanMy("TotalTaxCollected"))))
                    End If

                    readerChallanMy.Close()
                End If


                ' Place and date come from the form, so every certificate in a run shares them.
                rowCert("FormPlace") = txtPlace.Text
                rowCert("FormDate") = mskDate.Text

                ' The certificate row is only added in memory. The payment and challan rows built
                ' next carry the same CertificateID, and all of them are saved together at the
                ' end.
                RSet.Rows.Add(rowCert)

                ''Get the Payment Details
                strQuery = "Select A.AmountOfPayment, A.CollectionCode, A.DateOfDebit From " & strTCSTable & " A" & " Left Join " & " (Select AssesseeNo,  ReturnType, SrNo From " & strChallanTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "'  ) B" & " on A.AssesseeNo = B.AssesseeNo  and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo" & " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "'" & " And PartyPAN = '" & Replace(strNewPartyPAN, "'", "''") & "'" & " And A.UpdationMode Not IN ('Delete') "

                ' One payment row is made per live TCS row of this PAN. The left join adds no
                ' selected columns and does not drop TCS rows, so the challan table does not limit
                ' which payments appear.
                If blnIsMySql = False Then
                    Dim readerPayments As SqlDataReader = Connect.GetReader(strQuery)

                    Do While readerPayments.Read

                        ' A TCS row without a debit date produces no payment row, because DBNull
                        ' is turned into "" before the comparison.
                        If IIf(IsDBNull(readerPayments("DateOfDebit")), "", readerPayments("DateOfDebit")) <> "" Then

                            Dim rowPayment As DataRow
                            Application.DoEvents()

                            rowPayment = rsPayments.NewRow

                            rowPayment("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowPayment("AY") = txtAY.Text
                            rowPayment("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            rowPayment("CertificateID") = lngCertificateID
                            rowPayment("AmountPaid") = Val(IIf(IsDBNull(readerPayments("AmountOfPayment")), 0, readerPayments("AmountOfPayment")))
                            ' The section code is the first four characters of the collection
                            ' code, for example "ABCD" from "ABCDE1". Its description is looked up
                            ' through SectionDescription from that same code.
                            rowPayment("NatureOfPayment") = SectionDescription(Microsoft.VisualBasic.Left(IIf(IsDBNull(readerPayments("CollectionCode")), "", readerPayments("CollectionCode")), 4))
                            rowPayment("SectionCode") = Microsoft.VisualBasic.Left(IIf(IsDBNull(readerPayments("CollectionCode")), "", readerPayments("CollectionCode")), 4)
                            rowPayment("DateOfPayment") = IIf(IsDBNull(readerPayments("DateOfDebit")), "", readerPayments("DateOfDebit"))

                            rsPayments.Rows.Add(rowPayment)

                        End If

                    Loop

                    readerPayments.Close()

                Else
                    Dim readerPaymentsMy As MySqlDataReader = Connect.GetReaderMysql(strQuery)

                    Do While readerPaymentsMy.Read

                        If IIf(IsDBNull(readerPaymentsMy("DateOfDebit")), "", readerPaymentsMy("DateOfDebit")) <> "" Then

                            Dim rowPayment As DataRow
                            Application.DoEvents()

                            rowPayment = rsPayments.NewRow

                            rowPayment("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowPayment("AY") = txtAY.Text
                            rowPayment("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            rowPayment("CertificateID") = lngCertificateID
                            rowPayment("AmountPaid") = Val(IIf(IsDBNull(readerPaymentsMy("AmountOfPayment")), 0, readerPaymentsMy("AmountOfPayment")))
                            rowPayment("NatureOfPayment") = SectionDescription(Microsoft.VisualBasic.Left(IIf(IsDBNull(readerPaymentsMy("CollectionCode")), "", readerPaymentsMy("CollectionCode")), 4))
                            rowPayment("SectionCode") = Microsoft.VisualBasic.Left(IIf(IsDBNull(readerPaymentsMy("CollectionCode")), "", readerPaymentsMy("CollectionCode")), 4)
                            rowPayment("DateOfPayment") = IIf(IsDBNull(readerPaymentsMy("DateOfDebit")), "", readerPaymentsMy("DateOfDebit"))

                            rsPayments.Rows.Add(rowPayment)

                        End If

                    Loop

                    readerPaymentsMy.Close()
                End If

                'Get the Challan Details
                strQuery = "Select A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited  From " & strTCSTable & " A" & " Left Join " & " (Select AssesseeNo,  ReturnType, SrNo, BankBranchCode, DateOfChallan, ChallanNo From " & strChallanTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "'  And Upper(Left(ModeOfDeposit,1)) = 'B'  )" & " B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo" & " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.UpdationMode Not IN ('Delete') " & " And A.ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "'" & " And PartyPAN = '" & Replace(strNewPartyPAN, "'", "''") & "'" & " Group By A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo"

                If blnIsMySql = False Then
                    Dim ReaderChallan1 As SqlDataReader = Connect.GetReader(strQuery)

                    Do While ReaderChallan1.Read
                        If IIf(IsDBNull(ReaderChallan1("DateOfChallan")), "", ReaderChallan1("DateOfChallan")) <> "" Then

                            Dim RowChallan As DataRow = rsChallan.NewRow

                            RowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            RowChallan("AY") = txtAY.Text
                            RowChallan("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            RowChallan("CertificateID") = lngCertificateID
                            RowChallan("TotalTaxDeposited") = Val(IIf(IsDBNull(ReaderChallan1("TotalTaxDeposited")), 0, ReaderChallan1("TotalTaxDeposited")))
                            ' For these rows the bank branch code is stored as ReceiptNoOf24G and
                            ' the challan number as DDOSequenceNo.
                            RowChallan("ReceiptNoOf24G") = IIf(IsDBNull(ReaderChallan1("BankBranchCode")), "", ReaderChallan1("BankBranchCode"))
                            RowChallan("DDOSequenceNo") = IIf(IsDBNull(ReaderChallan1("ChallanNo")), "", ReaderChallan1("ChallanNo"))
                            RowChallan("DateOfDeposit") = IIf(IsDBNull(ReaderChallan1("DateOfChallan")), "__/__/____", ReaderChallan1("DateOfChallan"))

                            rsChallan.Rows.Add(RowChallan)

                        End If
                    Loop

                    ReaderChallan1.Close()

                Else
                    Dim ReaderChallan1My As MySqlDataReader = Connect.GetReaderMysql(strQuery)

                    Do While ReaderChallan1My.Read
                        If IIf(IsDBNull(ReaderChallan1My("DateOfChallan")), "", ReaderChallan1My("DateOfChallan")) <> "" Then

                            Dim RowChallan As DataRow = rsChallan.NewRow

                            RowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            RowChallan("AY") = txtAY.Text
                            RowChallan("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            RowChallan("CertificateID") = lngCertificateID
                            RowChallan("TotalTaxDeposited") = Val(IIf(IsDBNull(ReaderChallan1My("TotalTaxDeposited")), 0, ReaderChallan1My("TotalTaxDeposited")))
                            RowChallan("ReceiptNoOf24G") = IIf(IsDBNull(ReaderChallan1My("BankBranchCode")), "", ReaderChallan1My("BankBranchCode"))
                            RowChallan("DDOSequenceNo") = IIf(IsDBNull(ReaderChallan1My("ChallanNo")), "", ReaderChallan1My("ChallanNo"))
                            RowChallan("DateOfDeposit") = IIf(IsDBNull(ReaderChallan1My("DateOfChallan")), "__/__/____", ReaderChallan1My("DateOfChallan"))

                            rsChallan.Rows.Add(RowChallan)

                        End If
                    Loop

                    ReaderChallan1My.Close()
                End If


                'Get the Challan Details
                strQuery = "Select A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited  From " & strTCSTable & " A" & " Left Join " & " (Select AssesseeNo, ReturnType, SrNo, BankBranchCode, DateOfChallan, ChallanNo From " & strChallanTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "'  And (Upper(Left(ModeOfDeposit,1)) = 'C' or ModeOfDeposit IS NULL or Upper(ModeOfDeposit) = '' ) )" & " B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo" & " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.UpdationMode Not IN ('Delete') " & " And A.ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "'" & " And PartyPAN = '" & Replace(strNewPartyPAN, "'", "''") & "'" & " Group By A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo"

                ' The same grouping for challans whose mode starts with C, is NULL or is empty.
                ' These go into Annexure II, so each challan row lands in at most one of the two
                ' annexures.
                If blnIsMySql = False Then
                    Dim ReaderChallan1 As SqlDataReader = Connect.GetReader(strQuery)

                    Do While ReaderChallan1.Read
                        If IIf(IsDBNull(ReaderChallan1("DateOfChallan")), "", ReaderChallan1("DateOfChallan")) <> "" Then

                            Dim RowChallan As DataRow = rsChallan1.NewRow

                            RowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            RowChallan("AY") = txtAY.Text
                            RowChallan("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            RowChallan("CertificateID") = lngCertificateID
                            RowChallan("TotalTaxDeposited") = Val(IIf(IsDBNull(ReaderChallan1("TotalTaxDeposited")), 0, ReaderChallan1("TotalTaxDeposited")))
                            ' Annexure II keeps the branch code, the challan date and the challan
                            ' number in their own columns.
                            RowChallan("BankBranchCode") = IIf(IsDBNull(ReaderChallan1("BankBranchCode")), "", ReaderChallan1("BankBranchCode"))
                            RowChallan("DateOfDeposit") = IIf(IsDBNull(ReaderChallan1("DateOfChallan")), "", ReaderChallan1("DateOfChallan"))
                            RowChallan("ChallanSerialNo") = IIf(IsDBNull(ReaderChallan1("ChallanNo")), "", ReaderChallan1("ChallanNo"))

                            rsChallan1.Rows.Add(RowChallan)

                        End If
                    Loop

                    ReaderChallan1.Close()

                Else
                    Dim ReaderChallan1My As MySqlDataReader = Connect.GetReaderMysql(strQuery)

                    Do While ReaderChallan1My.Read
                        If IIf(IsDBNull(ReaderChallan1My("DateOfChallan")), "", ReaderChallan1My("DateOfChallan")) <> "" Then

                            Dim RowChallan As DataRow = rsChallan1.NewRow

                            RowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            RowChallan("AY") = txtAY.Text
                            RowChallan("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            RowChallan("CertificateID") = lngCertificateID
                            RowChallan("TotalTaxDeposited") = Val(IIf(IsDBNull(ReaderChallan1My("TotalTaxDeposited")), 0, ReaderChallan1My("TotalTaxDeposited")))
                            RowChallan("BankBranchCode") = IIf(IsDBNull(ReaderChallan1My("BankBranchCode")), "", ReaderChallan1My("BankBranchCode"))
                            RowChallan("DateOfDeposit") = IIf(IsDBNull(ReaderChallan1My("DateOfChallan")), "", ReaderChallan1My("DateOfChallan"))
                            RowChallan("ChallanSerialNo") = IIf(IsDBNull(ReaderChallan1My("ChallanNo")), "", ReaderChallan1My("ChallanNo"))

                            rsChallan1.Rows.Add(RowChallan)

                        End If
                    Loop

                    ReaderChallan1My.Close()

                End If

            End If

            ' The counter rises for every row read, including rows that were skipped, so only the
            ' very first row sees the value 1.
            intCounter = intCounter + 1

        Next lngI
        'Check of the 27EQ Return has any Zero Party PAN
        strQuery = "Select Distinct PartyName, PartyPAN From " & strTCSTable & " " & " Where AssesseeNo = " & lblAssesseeNo.Text & " " & " And ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "' And UpdationMode Not IN ('Delete') " _
        & " AND PartyPAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Order By PartyName"

        ' The second pass handles parties whose PAN is blank or a placeholder. With no usable PAN
        ' to group on, they are ordered and grouped by name, and IDs and certificate numbers carry
        ' on from the first pass.
        Dim rsTemp1 As New DataTable
        DataGateway.CheckDatabaseConnection()
        rsTemp1 = Connect.GetTable(strQuery)

        ' Reset so the first row of this pass is recognised. strOldPartyName still holds the last
        ' name from the first pass.
        intCounter = 1

        For lngI = 0 To rsTemp1.Rows.Count - 1
            Dim rowTemp As DataRow = rsTemp1.Rows(lngI)

            ' Unlike the first pass, name and PAN are not trimmed here, and the untrimmed name is
            ' used in the name-based queries below.
            strNewPartyName = IIf(IsDBNull(rowTemp("PartyName")), "", rowTemp("PartyName"))
            strNewPartyPAN = IIf(IsDBNull(rowTemp("PartyPAN")), "", rowTemp("PartyPAN"))

            ' The intCounter test forces a new ID on the first row even when its name equals the
            ' last name from the first pass. Without it, that party would reuse the previous
            ' certificate's ID and be skipped.
            If strOldPartyName <> strNewPartyName Or intCounter = 1 Then
                lngCertificateID = lngCertificateID + 1

                If intCounter = 1 Then
                    lngOldcertificateID = -1

                End If

            End If

            ' Rows with the same name as the previous row are skipped. For example, a name listed
            ' once with "" and once with PANAPPLIED yields one certificate, and the name-based
            ' totals below cover both rows. The certificate's DeducteePAN is taken from whichever
            ' of the two rows came first.
            If lngCertificateID <> lngOldcertificateID Then

                lngOldcertificateID = lngCertificateID
                strOldPartyName = strNewPartyName
                strOldPartyPAN = strNewPartyPAN

                Dim rowCert As DataRow = RSet.NewRow

                rowCert("AssesseeNo") = Val(lblAssesseeNo.Text)
                rowCert("AY") = txtAY.Text
                rowCert("CertificateID") = lngCertificateID

                lngCertificateNo = lngCertificateNo + 1

                rowCert("AutoCertificateNumber") = lngCertificateNo
                rowCert("CertificateNumber") = txtCertificateNo.Text
                rowCert("CertificateStatus") = "Prepared"
                rowCert("CertificateGeneratedFrom") = "27EQ"
                rowCert("GenerationType") = "Bulk"
                rowCert("MonthlyCertificate") = 0
                rowCert("AsPerName") = 0
                rowCert("AsPerPAN") = 0

                rowCert("DeducteeName") = strNewPartyName

                strAddress = ""

                ' No address lookup is made in this pass, because the deductee addresses are
                ' matched by PAN.
                rowCert("DeducteeAddress") = strAddress

                rowCert("DeducteePAN") = strNewPartyPAN
                rowCert("PeriodFrom") = mskPeriodFrom.Text
                rowCert("PeriodTo") = mskPeriodTo.Text
                rowCert("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                rowCert("ReceiptNumber") = txtReceiptNumber.Text

                ' Totals are matched by name, limited to the blank and placeholder PANs, so a
                ' party with the same name and a real PAN is not counted twice.
                strQuery = "Select Sum(TotalTaxCollected)as TotalTaxCollected, sum(TotalTaxDeposited) As TotalTaxDeposited From " & strTCSTable & " " & " Where AssesseeNo = " & lblAssesseeNo.Text & " " & " And ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "' And UpdationMode <> 'Delete'" & " And PartyName = '" & Replace(strNewPartyName, "'", "''") & "'" & " AND PartyPAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')"

                If blnIsMySql = False Then
                    Dim readerChallan As SqlDataReader = Connect.GetReader(strQuery)
                    If readerChallan.Read Then
                        rowCert("TotalTaxDeducted") = Val(IIf(IsDBNull(readerChallan("TotalTaxCollected")), 0, readerChallan("TotalTaxCollected")))
                        rowCert("TotalTaxDeposited") = Val(IIf(IsDBNull(readerChallan("TotalTaxDeposited")), 0, readerChallan("TotalTaxDeposited")))
                        rowCert("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(readerChallan("TotalTaxCollected")), 0, readerChallan("TotalTaxCollected"))))
                    End If

                    readerChallan.Close()

                Else
                    Dim readerChallanMy As MySqlDataReader = Connect.GetReaderMysql(strQuery)

                    If readerChallanMy.Read Then
                        rowCert("TotalTaxDeducted") = Val(IIf(IsDBNull(readerChallanMy("TotalTaxCollected")), 0, readerChallanMy("TotalTaxCollected")))
                        rowCert("TotalTaxDeposited") = Val(IIf(IsDBNull(readerChallanMy("TotalTaxDeposited")), 0, readerChallanMy("TotalTaxDeposited")))
                        rowCert("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(readerChallanMy("TotalTaxCollected")), 0, readerChallanMy("TotalTaxCollected"))))
                    End If

                    readerChallanMy.Close()
                End If

                rowCert("FormPlace") = txtPlace.Text
                rowCert("FormDate") = mskDate.Text

                RSet.Rows.Add(rowCert)

                ''Get the Payment Details

                strQuery = "Select A.AmountOfPayment, A.CollectionCode, A.DateOfDebit From " & strTCSTable & " A" & " Left Join " & " (Select AssesseeNo, ReturnType, SrNo From " & strChallanTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "'  ) B" & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo" & " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "'" & " And PartyName = '" & Replace(strNewPartyName, "'", "''") & "'" & " AND PartyPAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & " And A.UpdationMode Not IN ('Delete') "

                ' Unlike the first pass, every matched TCS row becomes a payment row, including
                ' rows without a debit date, and the form is not refreshed between rows.
                If blnIsMySql = False Then
                    Dim readerPayments As SqlDataReader = Connect.GetReader(strQuery)

                    Do While readerPayments.Read
                        Dim rowPayment As DataRow

                        rowPayment = rsPayments.NewRow

                        rowPayment("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowPayment("AY") = txtAY.Text
                        rowPayment("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                        rowPayment("CertificateID") = lngCertificateID
                        rowPayment("AmountPaid") = Val(IIf(IsDBNull(readerPayments("AmountOfPayment")), 0, readerPayments("AmountOfPayment")))
                        rowPayment("NatureOfPayment") = SectionDescription(Microsoft.VisualBasic.Left(IIf(IsDBNull(readerPayments("CollectionCode")), "", readerPayments("CollectionCode")), 4))
                        rowPayment("SectionCode") = Microsoft.VisualBasic.Left(IIf(IsDBNull(readerPayments("CollectionCode")), "", readerPayments("CollectionCode")), 4)
                        rowPayment("DateOfPayment") = IIf(IsDBNull(readerPayments("DateOfDebit")), "", readerPayments("DateOfDebit"))

                        rsPayments.Rows.Add(rowPayment)

                    Loop

                    readerPayments.Close()

                Else
                    Dim readerPaymentsMy As MySqlDataReader = Connect.GetReaderMysql(strQuery)

                    Do While readerPaymentsMy.Read
                        Dim rowPayment As DataRow

                        rowPayment = rsPayments.NewRow

                        rowPayment("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowPayment("AY") = txtAY.Text
                        rowPayment("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                        rowPayment("CertificateID") = lngCertificateID
                        rowPayment("AmountPaid") = Val(IIf(IsDBNull(readerPaymentsMy("AmountOfPayment")), 0, readerPaymentsMy("AmountOfPayment")))
                        rowPayment("NatureOfPayment") = SectionDescription(Microsoft.VisualBasic.Left(IIf(IsDBNull(readerPaymentsMy("CollectionCode")), "", readerPaymentsMy("CollectionCode")), 4))
                        rowPayment("SectionCode") = Microsoft.VisualBasic.Left(IIf(IsDBNull(readerPaymentsMy("CollectionCode")), "", readerPaymentsMy("CollectionCode")), 4)
                        rowPayment("DateOfPayment") = IIf(IsDBNull(readerPaymentsMy("DateOfDebit")), "", readerPaymentsMy("DateOfDebit"))

                        rsPayments.Rows.Add(rowPayment)

                    Loop

                    readerPaymentsMy.Close()
                End If

                'Get the Challan Details
                strQuery = "Select A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited  From " & strTCSTable & " A" & " Left Join " & " (Select AssesseeNo, ReturnType, BankBranchCode,SrNo, DateOfChallan, ChallanNo From " & strChallanTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "'  And Upper(Left(ModeOfDeposit,1)) = 'B'  )" & " B on A.AssesseeNo = B.AssesseeNo  and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo" & " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.UpdationMode Not IN ('Delete') " & " And A.ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "'" & " And PartyName = '" & Replace(strNewPartyName, "'", "''") & "'" & " AND PartyPAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & " Group By A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo"
                ' Mode B challans for the name-based parties go into Annexure I. Here the branch
                ' code and challan number fill the BankBranchCode and ChallanSerialNo columns, not
                ' the ReceiptNoOf24G and DDOSequenceNo columns that the first pass fills.
                If blnIsMySql = False Then

                    Dim ReaderChallan1 As SqlDataReader = Connect.GetReader(strQuery)

                    Do While ReaderChallan1.Read
                        If IIf(IsDBNull(ReaderChallan1("DateOfChallan")), "", ReaderChallan1("DateOfChallan")) <> "" Then
                            Dim RowChallan As DataRow = rsChallan.NewRow

                            RowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            RowChallan("AY") = txtAY.Text
                            RowChallan("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            RowChallan("CertificateID") = lngCertificateID
                            RowChallan("TotalTaxDeposited") = Val(IIf(IsDBNull(ReaderChallan1("TotalTaxDeposited")), 0, ReaderChallan1("TotalTaxDeposited")))
                            RowChallan("BankBranchCode") = IIf(IsDBNull(ReaderChallan1("BankBranchCode")), "", ReaderChallan1("BankBranchCode"))
                            ' As in the first pass, rows without a matching mode B challan have a
                            ' null date and are filtered out by the test above.
                            RowChallan("DateOfDeposit") = IIf(IsDBNull(ReaderChallan1("DateOfChallan")), "", ReaderChallan1("DateOfChallan"))
                            RowChallan("ChallanSerialNo") = IIf(IsDBNull(ReaderChallan1("ChallanNo")), "", ReaderChallan1("ChallanNo"))

                            rsChallan.Rows.Add(RowChallan)
                        End If

                    Loop

                    ReaderChallan1.Close()

                Else

                    Dim ReaderChallan1My As MySqlDataReader = Connect.GetReaderMysql(strQuery)

                    Do While ReaderChallan1My.Read
                        If IIf(IsDBNull(ReaderChallan1My("DateOfChallan")), "", ReaderChallan1My("DateOfChallan")) <> "" Then
                            Dim RowChallan As DataRow = rsChallan.NewRow

                            RowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            RowChallan("AY") = txtAY.Text
                            RowChallan("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            RowChallan("CertificateID") = lngCertificateID
                            RowChallan("TotalTaxDeposited") = Val(IIf(IsDBNull(ReaderChallan1My("TotalTaxDeposited")), 0, ReaderChallan1My("TotalTaxDeposited")))
                            RowChallan("BankBranchCode") = IIf(IsDBNull(ReaderChallan1My("BankBranchCode")), "", ReaderChallan1My("BankBranchCode"))
                            RowChallan("DateOfDeposit") = IIf(IsDBNull(ReaderChallan1My("DateOfChallan")), "", ReaderChallan1My("DateOfChallan"))
                            RowChallan("ChallanSerialNo") = IIf(IsDBNull(ReaderChallan1My("ChallanNo")), "", ReaderChallan1My("ChallanNo"))

                            rsChallan.Rows.Add(RowChallan)
                        End If

                    Loop

                    ReaderChallan1My.Close()
                End If

                'Get the Challan Details
                strQuery = "Select A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited  From " & strTCSTable & " A" & " Left Join " & " (Select AssesseeNo, ReturnType, BankBranchCode, SrNo, DateOfChallan, ChallanNo From " & strChallanTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "'  And (Upper(Left(ModeOfDeposit,1)) = 'C' or ModeOfDeposit IS NULL or Upper(ModeOfDeposit) = '' ) )" & " B on A.AssesseeNo = B.AssesseeNo  and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo" & " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.UpdationMode Not IN ('Delete') " & " And A.ReturnType = '" & IIf(blnRevisedFlag, "Revised", "Original") & "'" & " And PartyName = '" & Replace(strNewPartyName, "'", "''") & "'" & " AND PartyPAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & " Group By A.ChallanRowNo ,  B.BankBranchCode, B.DateOfChallan , B.ChallanNo"

                ' Challans with mode C, NULL or empty for the name-based parties go into Annexure
                ' II, the same as in the first pass.
                If blnIsMySql = False Then

                    Dim ReaderChallan1 As SqlDataReader = Connect.GetReader(strQuery)

                    Do While ReaderChallan1.Read
                        If IIf(IsDBNull(ReaderChallan1("DateOfChallan")), "", ReaderChallan1("DateOfChallan")) <> "" Then

                            Dim RowChallan As DataRow = rsChallan1.NewRow

                            RowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            RowChallan("AY") = txtAY.Text
                            RowChallan("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            RowChallan("CertificateID") = lngCertificateID
                            RowChallan("TotalTaxDeposited") = Val(IIf(IsDBNull(ReaderChallan1("TotalTaxDeposited")), 0, ReaderChallan1("TotalTaxDeposited")))
                            RowChallan("BankBranchCode") = IIf(IsDBNull(ReaderChallan1("BankBranchCode")), "", ReaderChallan1("BankBranchCode"))
                            RowChallan("DateOfDeposit") = IIf(IsDBNull(ReaderChallan1("DateOfChallan")), "", ReaderChallan1("DateOfChallan"))
                            RowChallan("ChallanSerialNo") = IIf(IsDBNull(ReaderChallan1("ChallanNo")), "", ReaderChallan1("ChallanNo"))

                            rsChallan1.Rows.Add(RowChallan)

                        End If
                    Loop

                    ReaderChallan1.Close()
                Else
                    Dim ReaderChallan1My As MySqlDataReader = Connect.GetReaderMysql(strQuery)

                    Do While ReaderChallan1My.Read
                        If IIf(IsDBNull(ReaderChallan1My("DateOfChallan")), "", ReaderChallan1My("DateOfChallan")) <> "" Then

                            Dim RowChallan As DataRow = rsChallan1.NewRow

                            RowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                            RowChallan("AY") = txtAY.Text
                            RowChallan("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            RowChallan("CertificateID") = lngCertificateID
                            RowChallan("TotalTaxDeposited") = Val(IIf(IsDBNull(ReaderChallan1My("TotalTaxDeposited")), 0, ReaderChallan1My("TotalTaxDeposited")))
                            RowChallan("BankBranchCode") = IIf(IsDBNull(ReaderChallan1My("BankBranchCode")), "", ReaderChallan1My("BankBranchCode"))
                            RowChallan("DateOfDeposit") = IIf(IsDBNull(ReaderChallan1My("DateOfChallan")), "", ReaderChallan1My("DateOfChallan"))
                            RowChallan("ChallanSerialNo") = IIf(IsDBNull(ReaderChallan1My("ChallanNo")), "", ReaderChallan1My("ChallanNo"))

                            rsChallan1.Rows.Add(RowChallan)

                        End If
                    Loop

                    ReaderChallan1My.Close()

                End If

            End If

            ' Counted for every row, so only the first row of this pass forces a new ID.
            intCounter = intCounter + 1

        Next lngI

        ' Each table is written back with the query that loaded it. Nothing generated above
        ' reaches the database before these calls. An error caught earlier jumps to L2 after the
        ' deletes have already run, so none of the new rows are saved. Certificates are saved
        ' before their child rows, the reverse of the delete order.
        Connect.UpdateDataSet(strCertificateQuery, RSet)
        Connect.UpdateDataSet(strPaymentQuery, rsPayments)
        Connect.UpdateDataSet(strChallanQuery, rsChallan)
        Connect.UpdateDataSet(strTCSQuery, rsChallan1)

        MsgBox("Certificate Generated Successfully", vbInformation)

        ' Reloads the form's list so the regenerated certificates appear.
        LoadSavedList()

' Common exit for both the normal path and the error path.
L0:
        Exit Sub

' Any error after the confirmation lands here. The message shows Err.Description, and Resume L0
' clears the error and leaves the routine.
L2:
        MsgBox("Error at frmForm133_27D : GenerateFrom27EQ " & vbNewLine & Err.Description, vbInformation)
        Resume L0

    End Sub
End Class
