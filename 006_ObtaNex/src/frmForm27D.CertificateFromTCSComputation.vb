Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class frmForm27D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything after the confirmation runs on the form's thread. If the user answers No, control
    ''' falls to Exit_Handler and nothing is deleted or written. The deletes run at once through
    ''' Connect.RunSql, while new rows are only collected in memory until the four UpdateDataSet
    ''' calls at the end, so an error raised in between leaves the old certificates removed and the
    ''' new ones unsaved.
    ''' </summary>
    Private Sub GenerateFromCompotation()
        Dim Sql, PartyName, PAN As String
        ' LastProcessed, LastPAN and LastCertID hold the party, PAN and certificate of the latest
        ' master row. Both passes share them, and LastCertID is reset to -1 on the first row of
        ' each pass so that row always opens a certificate.
        Dim LastProcessed As String = ""
        Dim LastPAN As String = ""
        Dim LastCertID As Double = -1
        ' AutoAxNum is a 1-based running count of certificates created in this run, across both
        ' passes, stored as AutoCertificateNumber. It does not follow CertificateID: with a
        ' previous maximum ID of 14, the first three certificates get IDs 15, 16, 17 and auto
        ' numbers 1, 2, 3.
        Dim AutoAxNum As Double = 0 '  Generate auto certificate in sequence
        ' Until the error handler is switched on further down, a runtime error in the address load
        ' or the table check is passed over and execution goes on with the next statement.
        On Error Resume Next
        ' Address lookup source, loaded once for the whole run: rows for this assessee under
        ' FormNo '27EQ', with PAN upper-cased into PAN1. The later DataTable.Select filters also
        ' upper-case the PAN, so they match whatever case the PAN was stored in.
        Sql = "Select Address1, Address2, Address3, Pin,Upper(PAN) as PAN1  from TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo ='27EQ' "
        Dim DTAdd As DataTable = New DataTable
        DTAdd = Connect.GetTable(Sql)

        Dim blnRevised As Boolean
        Dim TCS_NonSalaryTCSTransaction As String
        ' The transaction table is per financial year, its name suffixed with the year text from
        ' frmAssesseeIndex.cboFY. For MySQL the backticks are part of the stored name, so every
        ' MySQL query splices it in unchanged; the SQL Server queries add square brackets at each
        ' use instead.
        If blnIsMySql = False Then
            TCS_NonSalaryTCSTransaction = "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text
        Else
            TCS_NonSalaryTCSTransaction = "`TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text & "`"
        End If

        ' Challan details come from one shared table rather than a per-year one. Transaction rows
        ' are joined to it on AssesseeNo, ReturnType and TagedChallanID = ChallanID.
        Dim TDSComputationChallan As String = "TDS_ComputationChallan"

        ' The backticks are trimmed so the existence check gets the bare table name under both
        ' databases. The check runs before the confirmation, so a missing year table ends the
        ' method without deleting anything.
        If CheckTableExist(TCS_NonSalaryTCSTransaction.Trim("`"c)) = False Then
            MsgBox("TCS Data Not Present for the Selected Quarter of the AY", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim dsfrmMaxID As SqlDataReader
        Dim dsfrmMax As MySqlDataReader

        ' From here on any runtime error jumps to Err_Handler, which shows the message and leaves
        ' through Exit_Handler.
        On Error GoTo Err_Handler
        If MsgBox("This will delete all the existing certificate generated from TCS Computation for Quarter - " & cboQuarter.Text & vbNewLine & _
                  " of F.Y. " & frmAssesseeIndex.cboFY.Text & " And assign the Auto Certificate No. Freshly Do you want to continue ? (Yes/No)", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Child rows are deleted before the master rows because each child delete finds its
            ' CertificateIDs through a subquery on TDS_Form27D rows marked 'TCSComputation'.
            ' Deleting the master first would leave that subquery empty and the children in place.
            ' Only certificates of that source in this quarter are touched; certificates made
            ' another way keep their rows.
            Sql = "Delete From TDS_Form27D_PaymentSummary  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID IN (Select CertificateID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = 'TCSComputation' )"
            Connect.RunSql(Sql)
            Sql = "Delete From TDS_Form27D_AnnexureI  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID IN (Select CertificateID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = 'TCSComputation' )"
            Connect.RunSql(Sql)
            Sql = "Delete From TDS_Form27D_AnnexureII  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID IN (Select CertificateID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = 'TCSComputation' )"
            Connect.RunSql(Sql)
            ' The master rows go last, once all three child tables have been cleared through the
            ' subquery above.
            Sql = "Delete From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = 'TCSComputation'"
            Connect.RunSql(Sql)

            Dim CertID As Double
            Dim Counter As Long
            ' The maximum is taken over the whole assessee and AY, across all quarters and all
            ' sources, after the deletes. New IDs therefore continue above every certificate that
            ' remains: if the remaining certificates hold IDs 3 to 14, the first new certificate
            ' gets 15.
            Sql = "Select Max(CertificateID)as MaxID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY = '" & txtAY.Text & "'"
            ' SQL Server and MySQL are read through different reader types, so the same maximum
            ' lookup is written once for each.
            If blnIsMySql = False Then
                dsfrmMaxID = Connect.GetReader(Sql)
                If dsfrmMaxID.Read Then
                    ' When no certificates remain, the maximum is NULL and becomes 0, so numbering
                    ' starts at 1. The Else branch covers a reader that returns no row at all.
                    CertID = Val(IIf(IsDBNull(dsfrmMaxID("MaxID")), 0, dsfrmMaxID("MaxID")))
                Else
                    CertID = 0
                End If
                dsfrmMaxID.Close()
            Else
                dsfrmMax = Connect.GetReaderMysql(Sql)
                If dsfrmMax.Read Then
                    CertID = Val(IIf(IsDBNull(dsfrmMax("MaxID")), 0, dsfrmMax("MaxID")))
                Else
                    CertID = 0
                End If
                dsfrmMax.Close()
            End If

            Dim dt27DMst As DataTable, Sql27D, Sql27DPaySummary As String
            ' The matching rows were just deleted, so this query returns no rows here. The table
            ' serves as the container, with the database schema, for new master rows, and its
            ' select text is what UpdateDataSet receives at the end.
            Sql27D = "Select * From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = 'TCSComputation'"
            dt27DMst = Connect.GetTable(Sql27D)
            ' Unlike the master query, this one has no source filter, so it also loads the
            ' quarter's payment-summary rows that belong to certificates made in other ways. Those
            ' rows are left unchanged and new rows are appended beside them. The two annexure
            ' tables below are loaded the same way.
            Sql27DPaySummary = "Select * From TDS_Form27D_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'"
            Dim dt27DPayloadPaySummary As DataTable = Connect.GetTable(Sql27DPaySummary)

            Dim Sql27DAnnexure1 As String, DT27DAnnexure1 As DataTable
            Dim DR27DAnnexure1 As DataRow
            DT27DAnnexure1 = New DataTable
            Sql27DAnnexure1 = "Select * From TDS_Form27D_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'"
            DT27DAnnexure1 = Connect.GetTable(Sql27DAnnexure1)

            Dim Sql27DAnnexure2 As String, DT27DAnnexure2 As DataTable
            Dim DR27DAnnexure2 As DataRow
            DT27DAnnexure2 = New DataTable
            Sql27DAnnexure2 = "Select * From TDS_Form27D_AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'"
            DT27DAnnexure2 = Connect.GetTable(Sql27DAnnexure2)

            Dim DR27DMst As DataRow, DTE As DataTable
            Dim DR27DPayloadPaySummary As DataRow

            ' blnRevised is fixed to False in this method, so every IIf below resolves to
            ' 'Original' and only original-return transactions are read.
            blnRevised = False

            If blnIsMySql = False Then
                ' First-pass selection: distinct name/PAN pairs with a usable PAN, leaving out
                ' rows whose UpdationMode is 'Delete' (a NULL mode counts as not deleted). They
                ' are ordered by PAN so that all names sharing one PAN arrive together.
                Sql = "Select Distinct DeducteeName as PartyName, PAN as PartyPAN From [" & TCS_NonSalaryTCSTransaction & "] " & _
              " Where AssesseeNo = " & lblAssesseeNo.Text & "  AND PAN Not IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') " & _
              " And isnull(UpdationMode,'') Not IN ('Delete') " & _
              " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Quarter ='" & cboQuarter.Text & "'" & _
              " Order By PAN"
            Else
                Sql = "Select Distinct DeducteeName as PartyName, PAN as PartyPAN From " & TCS_NonSalaryTCSTransaction & " " & _
              " Where AssesseeNo = " & lblAssesseeNo.Text & "  AND PAN Not IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') " & _
              " And IFNULL(UpdationMode,'') Not IN ('Delete') " & _
              " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Quarter ='" & cboQuarter.Text & "'" & _
              " Order By PAN"
            End If
            DTE = Connect.GetTable(Sql)
            ' Counter counts rows that reach the end of the loop body. It is 1 only on the first
            ' processed row, and that is how the pass knows to reset LastCertID.
            Counter = 1
            Dim ReadCount As Long = 0
            For ReadCount = 0 To DTE.Rows.Count - 1   'Manage the certificate no
                DR27DMst = DTE.Rows(ReadCount)
                ' Lets the form repaint and handle input while the per-party queries run.
                Application.DoEvents()
                ' Name and PAN are trimmed here, so a PAN stored with surrounding spaces compares
                ' equal to the same PAN without them.
                PartyName = Trim(IIf(IsDBNull(DR27DMst("PartyName")), "", DR27DMst("PartyName")))
                PAN = Trim(IIf(IsDBNull(DR27DMst("PartyPAN")), "", DR27DMst("PartyPAN")))


                ' One certificate per PAN: DISTINCT works on the name/PAN pair, so a PAN stored
                ' under two spellings of a name comes back twice, and the later row is skipped
                ' entirely. The certificate keeps whichever name arrived first. Nothing is lost,
                ' because every query below filters by PAN, not by name. Example: (name1, P1),
                ' (name2, P1), (name3, P2) gives two certificates.
                If LastPAN = PAN Then Continue For
                If LastPAN <> PAN Then
                    ' This is reached only for a new PAN, so each distinct PAN takes the next
                    ' CertificateID.
                    CertID = CertID + 1

                    If Counter = 1 Then LastCertID = -1
                End If


                ' CertID has just been raised past LastCertID, so this block runs for each row
                ' that reaches it and builds that PAN's master row.
                If CertID <> LastCertID Then
                    LastCertID = CertID
                    LastProcessed = PartyName
                    LastPAN = PAN

                    ' DR27DMst, which held the selection row, is reused for the new master row;
                    ' the name and PAN were already copied out above.
                    DR27DMst = dt27DMst.NewRow
                    DR27DMst("AssesseeNo") = Val(lblAssesseeNo.Text)
                    DR27DMst("AY") = txtAY.Text
                    DR27DMst("CertificateID") = CertID
                    AutoAxNum = AutoAxNum + 1
                    DR27DMst("AutoCertificateNumber") = AutoAxNum
                    ' CertificateNumber, ReceiptNumber, the period, place and date are copied from
                    ' the form's fields, so every certificate of the run carries the same values
                    ' for them.
                    DR27DMst("CertificateNumber") = txtCertificateNo.Text
                    DR27DMst("CertificateStatus") = "Prepared"
                    DR27DMst("CertificateGeneratedFrom") = "TCSComputation"
                    DR27DMst("GenerationType") = "Bulk"
                    DR27DMst("MonthlyCertificate") = 0
                    DR27DMst("AsPerName") = 0
                    DR27DMst("AsPerPAN") = 0

                    DR27DMst("DeducteeName") = PartyName
                    ' The address is built only when the PAN is ten characters long and is not a
                    ' placeholder value; otherwise it stays empty. The first DTAdd row whose PAN1
                    ' equals the upper-cased, trimmed PAN is used, and a PAN with no address row
                    ' also leaves it empty.
                    Dim DeducteeAddress As String = ""

                    ' Fetch deductee address
                    If (Len(PAN) = 10) And UCase(PAN) <> "PANAPPLIED" And UCase(PAN) <> "PANINVALID" And UCase(PAN) <> "PANNOTAVBL" Then
                        If DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'").Length > 0 Then
                            If (IIf(IsDBNull(DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address1")), "", DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address1"))) <> "" Then
                                DeducteeAddress = IIf(IsDBNull(DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address1")), "", DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address1"))
                            End If

                            If (IIf(IsDBNull(DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address2")), "", DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address2"))) <> "" Then
                                If DeducteeAddress = "" Then
                                    DeducteeAddress = IIf(IsDBNull(DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address2")), "", DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address2"))
                                Else
                                    DeducteeAddress = DeducteeAddress & ", " & IIf(IsDBNull(DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address2")), "", DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address2"))
                                End If
                            End If

                            If (IIf(IsDBNull(DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address3")), "", DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address3"))) <> "" Then
                                If DeducteeAddress = "" Then
                                    DeducteeAddress = IIf(IsDBNull(DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address3")), "", DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address3"))
                                Else
                                    DeducteeAddress = DeducteeAddress & ", " & IIf(IsDBNull(DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address3")), "", DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("Address3"))
                                End If
                            End If

                            ' Non-blank parts are joined in order with ', ', and the PIN comes
                            ' last with a 'Pin' label whose spacing depends on whether it starts
                            ' the text. Example: Address1 '12 Main Rd', Address2 blank, Address3
                            ' 'Town', PIN '400001' gives '12 Main Rd, Town, Pin: 400001'; a PIN
                            ' alone gives 'Pin : 400001'.
                            If (IIf(IsDBNull(DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("PIN")), "", DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("PIN"))) <> "" Then
                                If DeducteeAddress = "" Then
                                    DeducteeAddress = "Pin : " & IIf(IsDBNull(DTAdd.Select("PAN1= '" & UCase(Trim(PAN)) & "'")(0)("PIN")), "", DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("PIN"))
                                Else
                                    DeducteeAddress = DeducteeAddress & ", Pin: " & IIf(IsDBNull(DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("PIN")), "", DTAdd.Select("PAN1 = '" & UCase(Trim(PAN)) & "'")(0)("PIN"))
                                End If
                            End If

                        End If
                    Else
                        DeducteeAddress = ""
                    End If

                    DR27DMst("DeducteeAddress") = DeducteeAddress
                    DR27DMst("DeducteePAN") = PAN
                    DR27DMst("PeriodFrom") = mskPeriodFrom.Text
                    DR27DMst("PeriodTo") = mskPeriodTo.Text
                    ' Certificate tables store the quarter as 'Quarter-' plus the last character
                    ' of cboQuarter.Text, while the transaction queries filter on cboQuarter.Text
                    ' unchanged. For example, a combo text ending in '3' is stored as 'Quarter-3'.
                    DR27DMst("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                    DR27DMst("ReceiptNumber") = txtReceiptNumber.Text
                    If blnIsMySql = False Then
                        ' Both output columns are the same Sum(TotalTDS) over this PAN's
                        ' non-deleted original rows of the quarter, so tax collected and tax
                        ' deposited are recorded as equal. With no matching rows SUM yields NULL,
                        ' which is stored as 0. Quotes in the PAN are doubled to keep the SQL
                        ' literal intact.
                        Sql = "Select Sum(TotalTDS)as TotalTaxCollected, sum(TotalTDS) As TotalTaxDeposited" & _
                                 " From [" & TCS_NonSalaryTCSTransaction & "] " & _
                                 " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'" & _
                                 " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & _
                                 " And PAN = '" & Replace(PAN, "'", "''") & "'"

                        Dim dsfrm1 As SqlDataReader = Connect.GetReader(Sql)
                        If dsfrm1.Read Then
                            ' The collected total is written to the column named TotalTaxDeducted.
                            DR27DMst("TotalTaxDeducted") = Val(IIf(IsDBNull(dsfrm1("TotalTaxCollected")), 0, dsfrm1("TotalTaxCollected")))
                            DR27DMst("TotalTaxDeposited") = Val(IIf(IsDBNull(dsfrm1("TotalTaxDeposited")), 0, dsfrm1("TotalTaxDeposited")))
                            ' AmtToWords receives the total rounded by CLng, which rounds halves
                            ' to the nearest even whole number: 1250.5 becomes 1250 and 1251.5
                            ' becomes 1252.
                            DR27DMst("AmtToWord") = AmtToWords(CLng(Val(IIf(IsDBNull(dsfrm1("TotalTaxCollected")), 0, dsfrm1("TotalTaxCollected")))))
                        End If
                        dsfrm1.Close()
                    Else
                        Sql = "Select Sum(TotalTDS)as TotalTaxCollected, sum(TotalTDS) As TotalTaxDeposited" & _
                                 " From " & TCS_NonSalaryTCSTransaction & " " & _
                                 " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'" & _
                                 " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And IFNULL(UpdationMode,'') <> 'Delete'" & _
                                 " And PAN = '" & Replace(PAN, "'", "''") & "'"

                        Dim dsfrm1 As MySqlDataReader = Connect.GetReaderMysql(Sql)
                        If dsfrm1.Read Then
                            DR27DMst("TotalTaxDeducted") = Val(IIf(IsDBNull(dsfrm1("TotalTaxCollected")), 0, dsfrm1("TotalTaxCollected")))
                            DR27DMst("TotalTaxDeposited") = Val(IIf(IsDBNull(dsfrm1("TotalTaxDeposited")), 0, dsfrm1("TotalTaxDeposited")))
                            DR27DMst("AmtToWord") = AmtToWords(CLng(Val(IIf(IsDBNull(dsfrm1("TotalTaxCollected")), 0, dsfrm1("TotalTaxCollected")))))
                        End If

                        dsfrm1.Close()
                    End If

                    DR27DMst("FormPlace") = txtPlace.Text
                    DR27DMst("FormDate") = mskDate.Text

                    dt27DMst.Rows.Add(DR27DMst)
                End If

                ' Payment-summary rows: one per non-deleted original transaction of this PAN in
                ' the quarter. The left join to the challan table adds no selected columns, and
                ' being a left join it keeps transactions that have no tagged challan.
                If blnIsMySql = False Then
                    Sql = "Select A.AmountPaid, A.ReturnSecCode, A.PaymentDate From [" & TCS_NonSalaryTCSTransaction & "] A" & _
                          " Left Join  (Select AssesseeNo, ReturnType, Quarter,ChallanID From [" & TDSComputationChallan & "] Where AssesseeNo =" & lblAssesseeNo.Text & _
                          " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "'  ) B" & _
                                    " on A.AssesseeNo = B.AssesseeNo And A.ReturnType = B.ReturnType " & _
                                    " And A.TagedChallanID = B.ChallanID" & _
                                    " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                                    " And A.ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And A.Quarter ='" & cboQuarter.Text & "' And PAN = '" & Replace(PAN, "'", "''") & "' And isnull(A.UpdationMode,'') Not IN ('Delete') "
                    Dim dsfrm2 As SqlDataReader = Connect.GetReader(Sql)
                    Do While dsfrm2.Read
                        ' In this pass, transactions with no PaymentDate are left out of the
                        ' payment summary.
                        If IIf(IsDBNull(dsfrm2("PaymentDate")), "", dsfrm2("PaymentDate")) <> "" Then
                            Application.DoEvents()
                            DR27DPayloadPaySummary = dt27DPayloadPaySummary.NewRow
                            DR27DPayloadPaySummary("AssesseeNo") = Val(lblAssesseeNo.Text)
                            DR27DPayloadPaySummary("AY") = txtAY.Text
                            DR27DPayloadPaySummary("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            ' CertID still holds the value given to this PAN, which ties each
                            ' child row to its master row.
                            DR27DPayloadPaySummary("CertificateID") = CertID
                            DR27DPayloadPaySummary("AmountPaid") = Val(IIf(IsDBNull(dsfrm2("AmountPaid")), 0, dsfrm2("AmountPaid")))
                            ' Only the first character of ReturnSecCode is kept, both as
                            ' SectionCode and as the key passed to SectionDescription for
                            ' NatureOfPayment. A NULL code gives an empty key.
                            DR27DPayloadPaySummary("NatureOfPayment") = SectionDescription(Microsoft.VisualBasic.Left(IIf(IsDBNull(dsfrm2("ReturnSecCode")), "", dsfrm2("ReturnSecCode")), 1))
                            DR27DPayloadPaySummary("SectionCode") = Microsoft.VisualBasic.Left(IIf(IsDBNull(dsfrm2("ReturnSecCode")), "", dsfrm2("ReturnSecCode")), 1)
                            DR27DPayloadPaySummary("DateOfPayment") = IIf(IsDBNull(dsfrm2("PaymentDate")), "", dsfrm2("PaymentDate"))
                            dt27DPayloadPaySummary.Rows.Add(DR27DPayloadPaySummary)
                        End If
                    Loop
                    dsfrm2.Close()
                Else
                    Sql = "Select A.AmountPaid, A.ReturnSecCode, A.PaymentDate From " & TCS_NonSalaryTCSTransaction & " A" & _
                          " Left Join  (Select AssesseeNo, ReturnType, Quarter,ChallanID From " & TDSComputationChallan & " Where AssesseeNo =" & lblAssesseeNo.Text & _
                          " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "'  ) B" & _
                                    " on A.AssesseeNo = B.AssesseeNo And A.ReturnType = B.ReturnType " & _
                                    " And A.TagedChallanID = B.ChallanID" & _
                                    " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                                    " And A.ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And A.Quarter ='" & cboQuarter.Text & "' And PAN = '" & Replace(PAN, "'", "''") & "' And IFNULL(A.UpdationMode,'') Not IN ('Delete') "
                    ' The MySQL form of the same payment query, with IFNULL and the
                    ' backtick-quoted table name.
                    Dim dsfrm2 As MySqlDataReader = Connect.GetReaderMysql(Sql)
                    Do While dsfrm2.Read
                        If IIf(IsDBNull(dsfrm2("PaymentDate")), "", dsfrm2("PaymentDate")) <> "" Then
                            Application.DoEvents()
                            DR27DPayloadPaySummary = dt27DPayloadPaySummary.NewRow
                            DR27DPayloadPaySummary("AssesseeNo") = Val(lblAssesseeNo.Text)
                            DR27DPayloadPaySummary("AY") = txtAY.Text
                            DR27DPayloadPaySummary("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            DR27DPayloadPaySummary("CertificateID") = CertID
                            DR27DPayloadPaySummary("AmountPaid") = Val(IIf(IsDBNull(dsfrm2("AmountPaid")), 0, dsfrm2("AmountPaid")))
                            DR27DPayloadPaySummary("NatureOfPayment") = SectionDescription(Microsoft.VisualBasic.Left(IIf(IsDBNull(dsfrm2("ReturnSecCode")), "", dsfrm2("ReturnSecCode")), 1))
                            DR27DPayloadPaySummary("SectionCode") = Microsoft.VisualBasic.Left(IIf(IsDBNull(dsfrm2("ReturnSecCode")), "", dsfrm2("ReturnSecCode")), 1)
                            DR27DPayloadPaySummary("DateOfPayment") = IIf(IsDBNull(dsfrm2("PaymentDate")), "", dsfrm2("PaymentDate"))
                            dt27DPayloadPaySummary.Rows.Add(DR27DPayloadPaySummary)
                        End If
                    Loop
                    dsfrm2.Close()
                End If

                If blnIsMySql = False Then
                    Sql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " & _
                          " From [" & TCS_NonSalaryTCSTransaction & "] A" & _
                          " Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From [" & TDSComputationChallan & "]" & _
                          " Where AssesseeNo =" & lblAssesseeNo.Text & _
                          " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "'  And Upper( Left(ModeOfDeposite,1) ) = 'B'" & _
                          " ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType" & _
                          " And A.TagedChallanID = B.ChallanID" & _
                          " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                          " And isnull( A.UpdationMode,'') Not IN ('Delete') " & _
                          " And A.ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' " & _
                          " And A.Quarter ='" & cboQuarter.Text & "'" & _
                          " And PAN = '" & Replace(PAN, "'", "''") & "'" & _
                          " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"

                    Dim dsfrm4 As SqlDataReader = Connect.GetReader(Sql)
                    Do While dsfrm4.Read
                        ' A group with no matched challan, or with a challan that has no deposit
                        ' date, produces no annexure row.
                        If IIf(IsDBNull(dsfrm4("DateOfDeposit")), "", dsfrm4("DateOfDeposit")) <> "" Then
                            DR27DAnnexure1 = DT27DAnnexure1.NewRow
                            DR27DAnnexure1("AssesseeNo") = Val(lblAssesseeNo.Text)
                            DR27DAnnexure1("AY") = txtAY.Text
                            DR27DAnnexure1("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            DR27DAnnexure1("CertificateID") = CertID
                            DR27DAnnexure1("TotalTaxDeposited") = Val(IIf(IsDBNull(dsfrm4("TotalTaxDeposited")), 0, dsfrm4("TotalTaxDeposited")))
                            DR27DAnnexure1("ReceiptNoOf24G") = IIf(IsDBNull(dsfrm4("BSRCode")), "", dsfrm4("BSRCode"))
                            DR27DAnnexure1("DDOSequenceNo") = IIf(IsDBNull(dsfrm4("ChallanNo")), "", dsfrm4("ChallanNo"))
                            DR27DAnnexure1("DateOfDeposit") = IIf(IsDBNull(dsfrm4("DateOfDeposit")), "__/__/____", dsfrm4("DateOfDeposit"))
                            DT27DAnnexure1.Rows.Add(DR27DAnnexure1)
                        End If
                    Loop
                    dsfrm4.Close()
                Else
                    Sql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " & _
                       " From " & TCS_NonSalaryTCSTransaction & " A" & _
                       " Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & TDSComputationChallan & "" & _
                       " Where AssesseeNo =" & lblAssesseeNo.Text & _
                       " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "'  And Upper( Left(ModeOfDeposite,1) ) = 'B'" & _
                       " ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType" & _
                       " And A.TagedChallanID = B.ChallanID" & _
                       " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                       " And IFNULL( A.UpdationMode,'') Not IN ('Delete') " & _
                       " And A.ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' " & _
                       " And A.Quarter ='" & cboQuarter.Text & "'" & _
                       " And PAN = '" & Replace(PAN, "'", "''") & "'" & _
                       " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"

                    Dim dsfrm4 As MySqlDataReader = Connect.GetReaderMysql(Sql)
                    Do While dsfrm4.Read
                        If IIf(IsDBNull(dsfrm4("DateOfDeposit")), "", dsfrm4("DateOfDeposit")) <> "" Then
                            DR27DAnnexure1 = DT27DAnnexure1.NewRow
                            DR27DAnnexure1("AssesseeNo") = Val(lblAssesseeNo.Text)
                            DR27DAnnexure1("AY") = txtAY.Text
                            DR27DAnnexure1("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            DR27DAnnexure1("CertificateID") = CertID
                            DR27DAnnexure1("TotalTaxDeposited") = Val(IIf(IsDBNull(dsfrm4("TotalTaxDeposited")), 0, dsfrm4("TotalTaxDeposited")))
                            DR27DAnnexure1("ReceiptNoOf24G") = IIf(IsDBNull(dsfrm4("BSRCode")), "", dsfrm4("BSRCode"))
                            DR27DAnnexure1("DDOSequenceNo") = IIf(IsDBNull(dsfrm4("ChallanNo")), "", dsfrm4("ChallanNo"))
                            DR27DAnnexure1("DateOfDeposit") = IIf(IsDBNull(dsfrm4("DateOfDeposit")), "__/__/____", dsfrm4("DateOfDeposit"))
                            DT27DAnnexure1.Rows.Add(DR27DAnnexure1)
                        End If
                    Loop
                    dsfrm4.Close()
                End If

                ' Annexure II: the same grouping, but the challan subquery accepts a mode starting
                ' with 'C' or a NULL or empty mode. A challan whose mode starts with 'B' lands in
                ' Annexure I, these land here, and one whose mode starts with any other letter
                ' appears in neither.
                If blnIsMySql = False Then
                    Sql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " & _
                          " From [" & TCS_NonSalaryTCSTransaction & "] A" & _
                          " Left Join  (Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & TDSComputationChallan & "" & _
                          " Where AssesseeNo =" & lblAssesseeNo.Text & _
                          " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "'  " & _
                          " AND ( Upper(Left(ModeOfDeposite,1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' ))" & _
                          " B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType" & _
                          " And A.TagedChallanID = B.ChallanID" & _
                          " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                          " And isnull(A.UpdationMode,'') Not IN ('Delete') " & _
                          " And A.ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' " & _
                          " And A.Quarter='" & cboQuarter.Text & "'" & _
                          " And PAN = '" & Replace(PAN, "'", "''") & "'" & _
                                            " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "

                    Dim dsfrm4 As SqlDataReader = Connect.GetReader(Sql)
                    Do While dsfrm4.Read
                        If IIf(IsDBNull(dsfrm4("DateOfDeposit")), "", dsfrm4("DateOfDeposit")) <> "" Then
                            DR27DAnnexure2 = DT27DAnnexure2.NewRow
                            DR27DAnnexure2("AssesseeNo") = Val(lblAssesseeNo.Text)
                            DR27DAnnexure2("AY") = txtAY.Text
                            DR27DAnnexure2("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            DR27DAnnexure2("CertificateID") = CertID
                            DR27DAnnexure2("TotalTaxDeposited") = Val(IIf(IsDBNull(dsfrm4("TotalTaxDeposited")), 0, dsfrm4("TotalTaxDeposited")))
                            DR27DAnnexure2("BankBranchCode") = IIf(IsDBNull(dsfrm4("BSRCode")), "", dsfrm4("BSRCode"))
                            DR27DAnnexure2("DateOfDeposit") = IIf(IsDBNull(dsfrm4("DateOfDeposit")), "", dsfrm4("DateOfDeposit"))
                            DR27DAnnexure2("ChallanSerialNo") = IIf(IsDBNull(dsfrm4("ChallanNo")), "", dsfrm4("ChallanNo"))
                            DT27DAnnexure2.Rows.Add(DR27DAnnexure2)
                        End If
                    Loop
                    dsfrm4.Close()
                Else
                    Sql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " & _
                         " From " & TCS_NonSalaryTCSTransaction & " A" & _
                         " Left Join  (Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & TDSComputationChallan & "" & _
                         " Where AssesseeNo =" & lblAssesseeNo.Text & _
                         " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "'  " & _
                         " AND ( Upper(Left(ModeOfDeposite,1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' ))" & _
                         " B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType" & _
                         " And A.TagedChallanID = B.ChallanID" & _
                         " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                         " And IFNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                         " And A.ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' " & _
                         " And A.Quarter='" & cboQuarter.Text & "'" & _
                         " And PAN = '" & Replace(PAN, "'", "''") & "'" & _
                                          " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "

                    Dim dsfrm4 As MySqlDataReader = Connect.GetReaderMysql(Sql)
                    Do While dsfrm4.Read
                        If IIf(IsDBNull(dsfrm4("DateOfDeposit")), "", dsfrm4("DateOfDeposit")) <> "" Then
                            DR27DAnnexure2 = DT27DAnnexure2.NewRow
                            DR27DAnnexure2("AssesseeNo") = Val(lblAssesseeNo.Text)
                            DR27DAnnexure2("AY") = txtAY.Text
                            DR27DAnnexure2("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            DR27DAnnexure2("CertificateID") = CertID
                            DR27DAnnexure2("TotalTaxDeposited") = Val(IIf(IsDBNull(dsfrm4("TotalTaxDeposited")), 0, dsfrm4("TotalTaxDeposited")))
                            DR27DAnnexure2("BankBranchCode") = IIf(IsDBNull(dsfrm4("BSRCode")), "", dsfrm4("BSRCode"))
                            DR27DAnnexure2("DateOfDeposit") = IIf(IsDBNull(dsfrm4("DateOfDeposit")), "", dsfrm4("DateOfDeposit"))
                            DR27DAnnexure2("ChallanSerialNo") = IIf(IsDBNull(dsfrm4("ChallanNo")), "", dsfrm4("ChallanNo"))
                            DT27DAnnexure2.Rows.Add(DR27DAnnexure2)
                        End If
                    Loop
                    dsfrm4.Close()
                End If

                ' Rows skipped by Continue For do not advance Counter.
                Counter = Counter + 1
            Next

            If blnIsMySql = False Then
                ' Second-pass selection: distinct name/PAN pairs whose PAN is empty or a
                ' placeholder value, ordered by name. Without a usable PAN, the certificate is
                ' keyed on the deductee name.
                Sql = "Select Distinct DeducteeName as PartyName, PAN as PartyPAN From [" & TCS_NonSalaryTCSTransaction & "] " & _
                      " Where AssesseeNo = " & lblAssesseeNo.Text & " " & _
                      " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Quarter ='" & cboQuarter.Text & "'" & _
                      " And isnull(UpdationMode,'') Not IN ('Delete') " & _
                      " AND PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & _
                      " Order By DeducteeName"
            Else
                Sql = "Select Distinct DeducteeName as PartyName, PAN as PartyPAN From " & TCS_NonSalaryTCSTransaction & " " & _
                      " Where AssesseeNo = " & lblAssesseeNo.Text & " " & _
                      " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And Quarter ='" & cboQuarter.Text & "'" & _
                      " And IFNULL(UpdationMode,'') Not IN ('Delete') " & _
                      " AND PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & _
                      " Order By DeducteeName"
            End If


            DTE = Connect.GetTable(Sql)
            ' Counter is reset so that the first row of this pass forces a new certificate,
            ' whatever LastProcessed was left at by the first pass.
            Counter = 1

            For ReadCount = 0 To DTE.Rows.Count - 1
                DR27DMst = DTE.Rows(ReadCount)
                ' Unlike the first pass, name and PAN are not trimmed here.
                PartyName = IIf(IsDBNull(DR27DMst("PartyName")), "", DR27DMst("PartyName"))
                PAN = IIf(IsDBNull(DR27DMst("PartyPAN")), "", DR27DMst("PartyPAN"))
                ' A new certificate starts at each change of name. One name with two placeholder
                ' PANs (say '' and 'PANAPPLIED') arrives as two consecutive rows, and the second
                ' keeps the same CertID, so no new master row is added. The queries below still
                ' run for that second row, and they filter on the name and the whole placeholder
                ' list rather than on the row's own PAN.
                If LastProcessed <> PartyName Or Counter = 1 Then
                    CertID = CertID + 1
                    If Counter = 1 Then LastCertID = -1
                End If


                If CertID <> LastCertID Then
                    LastCertID = CertID
                    LastProcessed = PartyName
                    LastPAN = PAN

                    DR27DMst = dt27DMst.NewRow
                    DR27DMst("AssesseeNo") = Val(lblAssesseeNo.Text)
                    DR27DMst("AY") = txtAY.Text
                    DR27DMst("CertificateID") = CertID
                    AutoAxNum = AutoAxNum + 1
                    DR27DMst("AutoCertificateNumber") = AutoAxNum
                    DR27DMst("CertificateNumber") = txtCertificateNo.Text
                    DR27DMst("CertificateStatus") = "Prepared"
                    DR27DMst("CertificateGeneratedFrom") = "TCSComputation"
                    DR27DMst("GenerationType") = "Bulk"
                    DR27DMst("MonthlyCertificate") = 0
                    DR27DMst("AsPerName") = 0
                    DR27DMst("AsPerPAN") = 0

                    DR27DMst("DeducteeName") = PartyName
                    ' No address is looked up for placeholder PANs. The certificate stores an
                    ' empty address and the row's placeholder value as DeducteePAN.
                    Dim DeducteeAddress As String = ""
                    DR27DMst("DeducteeAddress") = DeducteeAddress
                    DR27DMst("DeducteePAN") = PAN
                    DR27DMst("PeriodFrom") = mskPeriodFrom.Text
                    DR27DMst("PeriodTo") = mskPeriodTo.Text
                    DR27DMst("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                    DR27DMst("ReceiptNumber") = txtReceiptNumber.Text
                    If blnIsMySql = False Then
                        ' Totals here cover every non-deleted original transaction in the quarter
                        ' with this exact name and any placeholder PAN. A name used under several
                        ' placeholders is therefore totalled across all of them in one sum.
                        Sql = "Select Sum(TotalTDS)as TotalTaxCollected, sum(TotalTDS) As TotalTaxDeposited" & _
                                    " From [" & TCS_NonSalaryTCSTransaction & "] " & _
                                    " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter ='" & cboQuarter.Text & "'" & _
                                    " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And isnull(UpdationMode,'') <> 'Delete'" & _
                                    " And DeducteeName = '" & Replace(PartyName, "'", "''") & "' And PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')"


                        Dim dsfrm1 As SqlDataReader = Connect.GetReader(Sql)
                        If dsfrm1.Read Then
                            DR27DMst("TotalTaxDeducted") = Val(IIf(IsDBNull(dsfrm1("TotalTaxCollected")), 0, dsfrm1("TotalTaxCollected")))
                            DR27DMst("TotalTaxDeposited") = Val(IIf(IsDBNull(dsfrm1("TotalTaxDeposited")), 0, dsfrm1("TotalTaxDeposited")))
                            DR27DMst("AmtToWord") = AmtToWords(CLng(Val(IIf(IsDBNull(dsfrm1("TotalTaxCollected")), 0, dsfrm1("TotalTaxCollected")))))
                        End If
                        dsfrm1.Close()
                    Else
                        Sql = "Select Sum(TotalTDS)as TotalTaxCollected, sum(TotalTDS) As TotalTaxDeposited" & _
                                    " From " & TCS_NonSalaryTCSTransaction & " " & _
                                    " Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter ='" & cboQuarter.Text & "'" & _
                                    " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And IFNULL(UpdationMode,'') <> 'Delete'" & _
                                    " And DeducteeName = '" & Replace(PartyName, "'", "''") & "' And PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')"


                        Dim dsfrm1 As MySqlDataReader = Connect.GetReaderMysql(Sql)
                        If dsfrm1.Read Then
                            DR27DMst("TotalTaxDeducted") = Val(IIf(IsDBNull(dsfrm1("TotalTaxCollected")), 0, dsfrm1("TotalTaxCollected")))
                            DR27DMst("TotalTaxDeposited") = Val(IIf(IsDBNull(dsfrm1("TotalTaxDeposited")), 0, dsfrm1("TotalTaxDeposited")))
                            DR27DMst("AmtToWord") = AmtToWords(CLng(Val(IIf(IsDBNull(dsfrm1("TotalTaxCollected")), 0, dsfrm1("TotalTaxCollected")))))
                        End If
                        dsfrm1.Close()
                    End If

                    DR27DMst("FormPlace") = txtPlace.Text
                    DR27DMst("FormDate") = mskDate.Text

                    dt27DMst.Rows.Add(DR27DMst)
                End If
                If blnIsMySql = False Then
                    ' Payment-summary rows for the name. The section code is aliased to
                    ' SectionCode and used in full, not cut to its first character as in the PAN
                    ' pass.
                    Sql = "Select A.AmountPaid, A.ReturnSecCode as SectionCode, A.PaymentDate From [" & TCS_NonSalaryTCSTransaction & "] A" & _
                          " Left Join  (Select AssesseeNo, ReturnType, ChallanID From " & TDSComputationChallan & " Where AssesseeNo =" & lblAssesseeNo.Text & _
                          " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "'  ) B" & _
                          " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType" & _
                          " And A.TagedChallanID = B.ChallanID" & _
                          " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                          " And A.ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And A.Quarter='" & cboQuarter.Text & "'" & _
                          " And DeducteeName = '" & Replace(PartyName, "'", "''") & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & _
                          " And isnull(A.UpdationMode,'') Not IN ('Delete') "
                    Dim dsfrm2 As SqlDataReader = Connect.GetReader(Sql)
                    Do While dsfrm2.Read
                        ' Every returned row is added here, including those without a PaymentDate,
                        ' which get an empty DateOfPayment.
                        DR27DPayloadPaySummary = dt27DPayloadPaySummary.NewRow
                        DR27DPayloadPaySummary("AssesseeNo") = Val(lblAssesseeNo.Text)
                        DR27DPayloadPaySummary("AY") = txtAY.Text
                        DR27DPayloadPaySummary("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                        DR27DPayloadPaySummary("CertificateID") = CertID
                        DR27DPayloadPaySummary("AmountPaid") = Val(IIf(IsDBNull(dsfrm2("AmountPaid")), 0, dsfrm2("AmountPaid")))
                        DR27DPayloadPaySummary("NatureOfPayment") = SectionDescription(IIf(IsDBNull(dsfrm2("SectionCode")), "", dsfrm2("SectionCode")))
                        DR27DPayloadPaySummary("SectionCode") = IIf(IsDBNull(dsfrm2("SectionCode")), "", dsfrm2("SectionCode"))
                        DR27DPayloadPaySummary("DateOfPayment") = IIf(IsDBNull(dsfrm2("PaymentDate")), "", dsfrm2("PaymentDate"))
                        dt27DPayloadPaySummary.Rows.Add(DR27DPayloadPaySummary)
                    Loop
                    dsfrm2.Close()
                Else
                    Sql = "Select A.AmountPaid, A.ReturnSecCode as SectionCode, A.PaymentDate From " & TCS_NonSalaryTCSTransaction & " A" & _
                          " Left Join  (Select AssesseeNo, ReturnType, ChallanID From " & TDSComputationChallan & " Where AssesseeNo =" & lblAssesseeNo.Text & _
                          " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "'  ) B" & _
                          " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType" & _
                          " And A.TagedChallanID = B.ChallanID" & _
                          " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                          " And A.ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' And A.Quarter='" & cboQuarter.Text & "'" & _
                          " And DeducteeName = '" & Replace(PartyName, "'", "''") & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & _
                          " And IFNULL(A.UpdationMode,'') Not IN ('Delete') "
                    Dim dsfrm2 As MySqlDataReader = Connect.GetReaderMysql(Sql)
                    Do While dsfrm2.Read
                        DR27DPayloadPaySummary = dt27DPayloadPaySummary.NewRow
                        DR27DPayloadPaySummary("AssesseeNo") = Val(lblAssesseeNo.Text)
                        DR27DPayloadPaySummary("AY") = txtAY.Text
                        DR27DPayloadPaySummary("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                        DR27DPayloadPaySummary("CertificateID") = CertID
                        DR27DPayloadPaySummary("AmountPaid") = Val(IIf(IsDBNull(dsfrm2("AmountPaid")), 0, dsfrm2("AmountPaid")))
                        DR27DPayloadPaySummary("NatureOfPayment") = SectionDescription(IIf(IsDBNull(dsfrm2("SectionCode")), "", dsfrm2("SectionCode")))
                        DR27DPayloadPaySummary("SectionCode") = IIf(IsDBNull(dsfrm2("SectionCode")), "", dsfrm2("SectionCode"))
                        DR27DPayloadPaySummary("DateOfPayment") = IIf(IsDBNull(dsfrm2("PaymentDate")), "", dsfrm2("PaymentDate"))
                        dt27DPayloadPaySummary.Rows.Add(DR27DPayloadPaySummary)
                    Loop
                    dsfrm2.Close()
                End If
                If blnIsMySql = False Then
                    ' The annexure queries of this pass compare Trim(DeducteeName), while the
                    ' totals and payment queries compare the untrimmed column; all of them use the
                    ' untrimmed name read from the selection. Grouping, the 'B' mode filter and
                    ' the date check follow the PAN pass.
                    Sql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " & _
                          " From [" & TCS_NonSalaryTCSTransaction & "] A" & _
                          " Left Join  (Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & TDSComputationChallan & "" & _
                          " Where AssesseeNo =" & lblAssesseeNo.Text & _
                          " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "'  And Upper( Left(ModeOfDeposite,1) ) = 'B'" & _
                          " ) B on A.AssesseeNo = B.AssesseeNo And  A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" & _
                          " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                          " And  isnull(A.UpdationMode,'') Not IN ('Delete') " & _
                          " And A.ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' " & _
                          " And A.Quarter ='" & cboQuarter.Text & "'" & _
                          " And Trim(DeducteeName) = '" & Replace(PartyName, "'", "''") & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & _
                          " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"

                    Dim dsfrm4 As SqlDataReader = Connect.GetReader(Sql)
                    Do While dsfrm4.Read
                        If IIf(IsDBNull(dsfrm4("DateOfDeposit")), "", dsfrm4("DateOfDeposit")) <> "" Then
                            DR27DAnnexure1 = DT27DAnnexure1.NewRow
                            DR27DAnnexure1("AssesseeNo") = Val(lblAssesseeNo.Text)
                            DR27DAnnexure1("AY") = txtAY.Text
                            DR27DAnnexure1("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            DR27DAnnexure1("CertificateID") = CertID
                            DR27DAnnexure1("TotalTaxDeposited") = Val(IIf(IsDBNull(dsfrm4("TotalTaxDeposited")), 0, dsfrm4("TotalTaxDeposited")))
                            DR27DAnnexure1("ReceiptNoOf24G") = IIf(IsDBNull(dsfrm4("BSRCode")), "", dsfrm4("BSRCode"))
                            DR27DAnnexure1("DateOfDeposit") = IIf(IsDBNull(dsfrm4("DateOfDeposit")), "", dsfrm4("DateOfDeposit"))
                            DR27DAnnexure1("DDOSequenceNo") = IIf(IsDBNull(dsfrm4("ChallanNo")), "", dsfrm4("ChallanNo"))
                            DT27DAnnexure1.Rows.Add(DR27DAnnexure1)
                        End If
                    Loop
                    dsfrm4.Close()
                Else
                    Sql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " & _
                         " From " & TCS_NonSalaryTCSTransaction & " A" & _
                         " Left Join  (Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & TDSComputationChallan & "" & _
                         " Where AssesseeNo =" & lblAssesseeNo.Text & _
                         " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "'  And Upper( Left(ModeOfDeposite,1) ) = 'B'" & _
                         " ) B on A.AssesseeNo = B.AssesseeNo And  A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" & _
                         " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                         " And  IFNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                         " And A.ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' " & _
                         " And A.Quarter ='" & cboQuarter.Text & "'" & _
                         " And Trim(DeducteeName) = '" & Replace(PartyName, "'", "''") & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & _
                         " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"

                    Dim dsfrm4 As MySqlDataReader = Connect.GetReaderMysql(Sql)
                    Do While dsfrm4.Read
                        If IIf(IsDBNull(dsfrm4("DateOfDeposit")), "", dsfrm4("DateOfDeposit")) <> "" Then
                            DR27DAnnexure1 = DT27DAnnexure1.NewRow
                            DR27DAnnexure1("AssesseeNo") = Val(lblAssesseeNo.Text)
                            DR27DAnnexure1("AY") = txtAY.Text
                            DR27DAnnexure1("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            DR27DAnnexure1("CertificateID") = CertID
                            DR27DAnnexure1("TotalTaxDeposited") = Val(IIf(IsDBNull(dsfrm4("TotalTaxDeposited")), 0, dsfrm4("TotalTaxDeposited")))
                            DR27DAnnexure1("ReceiptNoOf24G") = IIf(IsDBNull(dsfrm4("BSRCode")), "", dsfrm4("BSRCode"))
                            DR27DAnnexure1("DateOfDeposit") = IIf(IsDBNull(dsfrm4("DateOfDeposit")), "", dsfrm4("DateOfDeposit"))
                            DR27DAnnexure1("DDOSequenceNo") = IIf(IsDBNull(dsfrm4("ChallanNo")), "", dsfrm4("ChallanNo"))
                            DT27DAnnexure1.Rows.Add(DR27DAnnexure1)
                        End If
                    Loop
                    dsfrm4.Close()
                End If
                If blnIsMySql = False Then
                    ' Annexure II for the name: challans whose mode starts with 'C' or is NULL or
                    ' empty, grouped and summed as in the PAN pass.
                    Sql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " & _
                          " From [" & TCS_NonSalaryTCSTransaction & "] A" & _
                          " Left Join  (Select AssesseeNo, BSRCode, DateOfDeposit, ChallanID,ReturnType, ChallanNo From " & TDSComputationChallan & "" & _
                          " Where AssesseeNo =" & lblAssesseeNo.Text & _
                          " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' " & _
                          " And ( Upper( Left(ModeOfDeposite,1) ) = 'C' Or ModeOfDeposite IS NULL or Upper( ModeOfDeposite ) = ''  ))" & _
                          " B on A.AssesseeNo = B.AssesseeNo and  A.ReturnType = B.ReturnType" & _
                          " And A.TagedChallanID = B.ChallanID" & _
                          " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                          " And isnull(A.UpdationMode,'') Not IN ('Delete') " & _
                          " And A.ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' " & _
                          " And A.Quarter ='" & cboQuarter.Text & "' " & _
                          " And Trim(DeducteeName) = '" & Replace(PartyName, "'", "''") & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & _
                          " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"

                    Dim dsfrm4 As SqlDataReader = Connect.GetReader(Sql)
                    Do While dsfrm4.Read
                        If IIf(IsDBNull(dsfrm4("DateOfDeposit")), "", dsfrm4("DateOfDeposit")) <> "" Then
                            DR27DAnnexure2 = DT27DAnnexure2.NewRow
                            DR27DAnnexure2("AssesseeNo") = Val(lblAssesseeNo.Text)
                            DR27DAnnexure2("AY") = txtAY.Text
                            DR27DAnnexure2("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            DR27DAnnexure2("CertificateID") = CertID
                            DR27DAnnexure2("TotalTaxDeposited") = Val(IIf(IsDBNull(dsfrm4("TotalTaxDeposited")), 0, dsfrm4("TotalTaxDeposited")))
                            DR27DAnnexure2("BankBranchCode") = IIf(IsDBNull(dsfrm4("BSRCode")), "", dsfrm4("BSRCode"))
                            DR27DAnnexure2("DateOfDeposit") = IIf(IsDBNull(dsfrm4("DateOfDeposit")), "", dsfrm4("DateOfDeposit"))
                            DR27DAnnexure2("ChallanSerialNo") = IIf(IsDBNull(dsfrm4("ChallanNo")), "", dsfrm4("ChallanNo"))
                            DT27DAnnexure2.Rows.Add(DR27DAnnexure2)
                        End If
                    Loop
                    dsfrm4.Close()
                Else
                    Sql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " & _
                        " From " & TCS_NonSalaryTCSTransaction & " A" & _
                        " Left Join  (Select AssesseeNo, BSRCode, DateOfDeposit, ChallanID,ReturnType, ChallanNo From " & TDSComputationChallan & "" & _
                        " Where AssesseeNo =" & lblAssesseeNo.Text & _
                        " And ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' " & _
                        " And ( Upper( Left(ModeOfDeposite,1) ) = 'C' Or ModeOfDeposite IS NULL or Upper( ModeOfDeposite ) = ''  ))" & _
                        " B on A.AssesseeNo = B.AssesseeNo and  A.ReturnType = B.ReturnType" & _
                        " And A.TagedChallanID = B.ChallanID" & _
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                        " And IFNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                        " And A.ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' " & _
                        " And A.Quarter ='" & cboQuarter.Text & "' " & _
                        " And Trim(DeducteeName) = '" & Replace(PartyName, "'", "''") & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" & _
                        " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"

                    Dim dsfrm4 As MySqlDataReader = Connect.GetReaderMysql(Sql)
                    Do While dsfrm4.Read
                        If IIf(IsDBNull(dsfrm4("DateOfDeposit")), "", dsfrm4("DateOfDeposit")) <> "" Then
                            DR27DAnnexure2 = DT27DAnnexure2.NewRow
                            DR27DAnnexure2("AssesseeNo") = Val(lblAssesseeNo.Text)
                            DR27DAnnexure2("AY") = txtAY.Text
                            DR27DAnnexure2("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            DR27DAnnexure2("CertificateID") = CertID
                            DR27DAnnexure2("TotalTaxDeposited") = Val(IIf(IsDBNull(dsfrm4("TotalTaxDeposited")), 0, dsfrm4("TotalTaxDeposited")))
                            DR27DAnnexure2("BankBranchCode") = IIf(IsDBNull(dsfrm4("BSRCode")), "", dsfrm4("BSRCode"))
                            DR27DAnnexure2("DateOfDeposit") = IIf(IsDBNull(dsfrm4("DateOfDeposit")), "", dsfrm4("DateOfDeposit"))
                            DR27DAnnexure2("ChallanSerialNo") = IIf(IsDBNull(dsfrm4("ChallanNo")), "", dsfrm4("ChallanNo"))
                            DT27DAnnexure2.Rows.Add(DR27DAnnexure2)
                        End If
                    Loop
                    dsfrm4.Close()
                End If

                Counter = Counter + 1
            Next

            ' Rows added to the four tables reach the database only here, each table passed with
            ' the same select text that loaded it. The master table is saved first, before the
            ' child tables that carry its CertificateIDs.
            Connect.UpdateDataSet(Sql27D, dt27DMst)
            Connect.UpdateDataSet(Sql27DPaySummary, dt27DPayloadPaySummary)
            Connect.UpdateDataSet(Sql27DAnnexure1, DT27DAnnexure1)
            Connect.UpdateDataSet(Sql27DAnnexure2, DT27DAnnexure2)

            ' This message appears only when every step up to the saves finished without raising
            ' an error; LoadSavedList runs after it.
            MsgBox("Certificate Generated Successfully", MsgBoxStyle.Information)
            LoadSavedList()
        End If
' Both the No answer and the error path leave through here.
Exit_Handler:
        Exit Sub
Err_Handler:
        ' The message names the method and gives the runtime error text. Resume clears the error
        ' state before the exit.
        MsgBox("Error at frmForm27D : GenerateFromCompotation " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub


End Class
