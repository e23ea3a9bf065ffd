' Rebuilds the Form 27D certificates of one quarter from the 27EQ collection data, inside the
' frmForm27D form. GenerateFrom27EQNew first deletes every certificate this routine made earlier
' for the assessee, AY and quarter. It then makes one certificate per PAN among rows with a usable
' PAN, and one per deductee name among rows without one. Each certificate gets a TDS_Form27D row
' and child rows for payment summary and the two annexures, all sharing its CertificateID. The
' four tables are filled in memory and written back only at the end. SqlText escapes the AY for
' both database engines.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports MySql.Data.MySqlClient


Partial Public Class frmForm27D
    Inherits System.Windows.Forms.Form

#Region "Generate Form27D for 27EQTCS Data"
    ''' <summary>
    ''' Takes every input from the form: the assessee number label, AY, quarter, period, place,
    ''' date, receipt and certificate number boxes, and the FY combo on frmAssesseeIndex. The
    ''' blnIsMySql flag picks the reader type and the table-name quoting on each query.
    ''' </summary>
    Private Sub GenerateFrom27EQNew()
        'Changes - Recreation for Move 27EQTCS Data to 27D 

        Dim strQuery, PartyPAN, PartyName As String
        ' True when the user types 2 at the prompt below. It decides whether each query reads the
        ' 'Revised' or the 'Original' rows, in both the transaction and the challan table.
        Dim blnIsRevised As Boolean
        ' Start empty, so the first party of the PAN loop always counts as a change. The second
        ' loop relies on the first-iteration check rather than on these values.
        Dim oldPartyName As String = ""
        Dim oldPartyPAN As String = ""
        ' Holds the CertificateID most recently given a parent row. Comparing it with
        ' MaxCertificateNo is how each loop tells a new party from a repeat of the one just
        ' handled.
        Dim LastCertificateID As Double = -1
        ' Seeded below from the highest CertificateID left for the assessee and AY, then raised by
        ' one per new party. It is the CertificateID shared by a parent row and all its child
        ' rows.
        Dim MaxCertificateNo As Double = 0
        ' Sequential number over both loops, starting at 1 for the first certificate made. It does
        ' not follow CertificateID. Example: with a remaining maximum ID of 14, the first
        ' certificate gets ID 15 and AutoCertificateNumber 1.
        Dim AutoCertificateNo As Double = 0
        ' Receives the number typed at the prompt. Only the value 2 has an effect.
        Dim lngCertificateID As Integer
        ' Reset to 1 before each party loop and raised once per row read. Its only use is to spot
        ' the first row of a loop.
        Dim lngAutoCertificateNo As Long
        Dim drNew As DataRow
        Dim rsMax, rsMain, rsPayDetails, rsAnxI, rsAnxII As SqlDataReader
        Dim dtMax As MySql.Data.MySqlClient.MySqlDataReader
        Dim rsPayDetailsMySql, rsAnxIMySql, rsAnxIIMySql As MySql.Data.MySqlClient.MySqlDataReader
        Dim dtForm27D, dtPayDetails, dtAnxI, dtAnxII As System.Data.DataTable
        Dim rowForm27D, rowPayDetails, rowAnxI, rowAnxII As DataRow
        Dim strQueryForm27D, strQueryPayDetails, strQueryAnxI, strQueryAnxII As String

        Dim strFile27D, strChallanFile27D As String
        Dim dtAddress As New DataTable
        Dim strAddress As String
        ' Only this escaped copy goes into SQL text. The rows written to the tables store
        ' txtAY.Text as typed.
        Dim strAY As String = SqlText(txtAY.Text)

        ' Until the handler is switched to L2, a failing connection check, address load or table
        ' check does not stop the routine; execution goes on with the next line.
        On Error Resume Next

        DataGateway.CheckDatabaseConnection()

        ' Loads the deductee addresses of the assessee that are tied to form 27EQ. PAN comes back
        ' upper-cased as PAN1, so the in-memory Select below can match it against an upper-cased,
        ' trimmed party PAN.
        strQuery = "Select Address1, Address2, Address3, Pin,Upper(PAN) as PAN1  from TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo ='27EQ' "
        dtAddress = Connect.GetTable(strQuery)

        ' The 27EQ return keeps its collections in the year's table (the year as it stands, so the
        ' name is quoted), the quarter in its Quarter column, and its challans in
        ' TDS_ComputationChallan, which the collections are tagged to by TagedChallanID.
        strFile27D = If(blnIsMySql, "`", "[") & "TDS_NonSalaryTCSTransaction_" & frmAssesseeIndex.cboFY.Text & If(blnIsMySql, "`", "]")
        ' The left joins below reach the challans through this table, each time limited to the
        ' same assessee and return type as the collection row.
        strChallanFile27D = "TDS_ComputationChallan"

        ' CheckTableExist gets the bare table name, with the MySQL backticks or SQL Server
        ' brackets stripped. If the year's table is missing, the user is told and nothing is
        ' deleted.
        If TaxPro_TDS.CheckTableExist(strFile27D.Trim("`"c, "["c, "]"c)) = False Then
            MsgBox("TDS Data Not Present for the Selected Quarter of the AY", vbInformation)
            Exit Sub
        End If

        ' From here on any runtime error jumps to L2, shows the message and leaves through L0. The
        ' deletes run before the in-memory tables are filled. An error after them therefore leaves
        ' this quarter without the 27EQ certificates they removed.
        On Error GoTo L2

        ' Nothing is deleted or generated unless the user answers Yes. A No answer falls through
        ' to L0 and exits.
        If MsgBox("This will delete all the existing certificate generated from 27EQ for Quarter - " & cboQuarter.Text & vbNewLine _
                  & " of F.Y. " & frmAssesseeIndex.cboFY.Text & " And assign the Auto Certificate No. Freshly " _
                  & "Do you want to continue ? (Yes/No)", vbInformation + vbYesNo) = vbYes Then

            ' Child rows are removed before the TDS_Form27D rows because each child delete finds
            ' its CertificateIDs through a subquery on TDS_Form27D. Once the parent rows are gone,
            ' that subquery matches nothing. Only certificates of this AY marked as generated from
            ' 27EQ are touched.
            strQuery = "Delete From TDS_Form27D_PaymentSummary  Where AssesseeNo =" & lblAssesseeNo.Text _
                       & " And AY ='" & strAY & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID IN (Select CertificateID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & _
                           " And AY ='" & strAY & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = '27EQ' )"


            ' Connect.RunSql runs each delete on its own, in the order shown, before any new row
            ' exists.
            Connect.RunSql(strQuery)

            strQuery = "Delete From TDS_Form27D_AnnexureI  Where AssesseeNo =" & lblAssesseeNo.Text _
                       & " And AY ='" & strAY & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID IN (Select CertificateID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & _
                           " And AY ='" & strAY & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = '27EQ' )"
            Connect.RunSql(strQuery)

            strQuery = "Delete From TDS_Form27D_AnnexureII  Where AssesseeNo =" & lblAssesseeNo.Text _
                       & " And AY ='" & strAY & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID IN (Select CertificateID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & _
                           " And AY ='" & strAY & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = '27EQ' )"
            Connect.RunSql(strQuery)

            ' This parent delete goes last. Certificates of the same quarter created by other
            ' means stay in place because of the CertificateGeneratedFrom filter.
            strQuery = "Delete From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = '27EQ'"
            Connect.RunSql(strQuery)

            ' The maximum is taken over the whole AY, with no quarter or source filter. New IDs
            ' therefore follow every certificate still stored for the assessee, including other
            ' quarters and other sources. Example: if IDs 1 to 14 remain, the first new
            ' certificate is 15.
            strQuery = "Select Max(CertificateID)as MaxID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text _
            & " And AY = '" & strAY & "'"

            ' Both branches handle an empty table the same way. MAX returns NULL there, IsDBNull
            ' turns it into 0, and the first certificate becomes ID 1.
            If blnIsMySql = False Then
                rsMax = Connect.GetReader(strQuery)
                If rsMax.Read = True Then
                    MaxCertificateNo = Val(IIf(IsDBNull(rsMax.Item("MaxID")) = True, 0, rsMax.Item("MaxID")))
                Else
                    MaxCertificateNo = 0
                End If
                rsMax.Close()
            Else
                dtMax = Connect.GetReaderMysql(strQuery)
                If dtMax.Read = True Then
                    MaxCertificateNo = Val(IIf(IsDBNull(dtMax.Item("MaxID")) = True, 0, dtMax.Item("MaxID")))
                Else
                    MaxCertificateNo = 0
                End If
                dtMax.Close()

            End If

            ' After the delete above, this query can return no rows. The table still brings the
            ' column layout for NewRow. The same query text is handed to Connect.UpdateDataSet at
            ' the end to write the new rows.
            dtForm27D = New DataTable
            strQueryForm27D = "Select * From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = '27EQ'"
            dtForm27D = Connect.GetTable(strQueryForm27D)

            dtPayDetails = New DataTable
            ' The child tables are loaded with every existing row of the quarter, not only the
            ' 27EQ ones. New rows are appended to them, and each is saved at the end with the
            ' query that loaded it.
            strQueryPayDetails = "Select * From TDS_Form27D_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'"
            dtPayDetails = Connect.GetTable(strQueryPayDetails)

            dtAnxI = New DataTable
            strQueryAnxI = "Select * From TDS_Form27D_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'"
            dtAnxI = Connect.GetTable(strQueryAnxI)

            dtAnxII = New DataTable
            strQueryAnxII = "Select * From TDS_Form27D_AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'"
            dtAnxII = Connect.GetTable(strQueryAnxII)

            'To Check that a Certificate is to be created from Original Return or Revised Return Enter 1 or 2 respectively
            lngCertificateID = Val(InputBox("Enter 1 for generating Certificate from Original Return and Enter 2 for Generating Certificate from Revised Return", "TaxPro"))
            ' Val of a blank or cancelled prompt is 0, and any answer other than 2 selects the
            ' original return. Example: typing 1, 3 or nothing reads 'Original' rows.
            If lngCertificateID = 2 Then
                blnIsRevised = True
            Else
                blnIsRevised = False
            End If

            'Party wise Data Read for Form27D Certificate Generation
            strQuery = "Select Distinct DeducteeName As PartyName, PAN As PartyPAN  From " & strFile27D & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter = '" & cboQuarter.Text & "'  And ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "' And COALESCE(UpdationMode,'') Not IN ('Delete')  AND PAN Not IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Order By PartyPAN "

            ' The query above keeps rows with a usable PAN and skips the four placeholder values
            ' and deleted rows. Because of DISTINCT on name and PAN, one PAN with two spellings of
            ' the name gives two adjacent rows, since the result is sorted by PAN.
            DataGateway.CheckDatabaseConnection()

            Dim rsDistParty As DataTable = New DataTable
            rsDistParty = Connect.GetTable(strQuery)

            ' Marks the first pass of the PAN loop. On that pass LastCertificateID is forced to
            ' -1, so the first party always gets a parent row.
            lngAutoCertificateNo = 1
            For k As Long = 0 To rsDistParty.Rows.Count - 1
                drNew = rsDistParty.Rows(CInt(k))
                ' Lets the form repaint and answer during a long run. It is also called once per
                ' payment row below.
                Application.DoEvents()
                ' Trimming here means the address lookup, the PAN comparison and the stored
                ' DeducteePAN all use the PAN without surrounding spaces.
                PartyName = Trim(IIf(IsDBNull(drNew("PartyName")), "", drNew("PartyName")))
                PartyPAN = Trim(IIf(IsDBNull(drNew("PartyPAN")), "", drNew("PartyPAN")))

                'Certificate No. Increments
                If oldPartyPAN <> PartyPAN Then
                    ' A new ID is taken only when the PAN changes. Example: rows (A, P1), (B, P1),
                    ' (C, P2) give two certificates. P1 gets one under whichever name came first,
                    ' and the second P1 row is skipped because MaxCertificateNo still equals
                    ' LastCertificateID.
                    MaxCertificateNo = MaxCertificateNo + 1
                    If lngAutoCertificateNo = 1 Then
                        LastCertificateID = -1
                    End If
                End If

                'Data entered in Form27D TABLE 
                If MaxCertificateNo <> LastCertificateID Then
                    ' Recording the ID here is what makes a later row with the same PAN fail the
                    ' test above, so no second certificate is made for it.
                    LastCertificateID = MaxCertificateNo

                    'Single Certificate For All Payment Code And Section
                    oldPartyName = PartyName
                    oldPartyPAN = PartyPAN
                    rowForm27D = dtForm27D.NewRow
                    rowForm27D("AssesseeNo") = Val(lblAssesseeNo.Text)
                    rowForm27D("AY") = txtAY.Text
                    rowForm27D("CertificateID") = MaxCertificateNo
                    ' AutoCertificateNo rises only when a parent row is made, so skipped duplicate
                    ' rows leave no gap in the sequence.
                    AutoCertificateNo = AutoCertificateNo + 1
                    rowForm27D("AutoCertificateNumber") = AutoCertificateNo
                    ' Every certificate made in this run gets the same CertificateNumber, copied
                    ' from txtCertificateNo.
                    rowForm27D("CertificateNumber") = txtCertificateNo.Text
                    rowForm27D("CertificateStatus") = "Prepared"
                    rowForm27D("CertificateGeneratedFrom") = "27EQ"
                    rowForm27D("GenerationType") = "Bulk"
                    rowForm27D("MonthlyCertificate") = 0
                    rowForm27D("AsPerName") = 0
                    rowForm27D("AsPerPAN") = 0
                    rowForm27D("DeducteeName") = PartyName
                    strAddress = ""

                    ' If Pan Available in  TDS_DeducteeDetails Table Pick Address From there
                    If Len(PartyPAN) = 10 And UCase(PartyPAN) <> "PANAPPLIED" And UCase(PartyPAN) <> "PANINVALID" And UCase(PartyPAN) <> "PANNOTAVBL" Then
                        ' The address is looked up only for a 10-character PAN that is not one of
                        ' the placeholders. The first matching dtAddress row is used, and any
                        ' other PAN gets an empty address.
                        If dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'").Length > 0 Then
                            ' Non-empty parts are joined with ", " in the order Address1,
                            ' Address2, Address3, then the PIN with a label. Example: "12 Road",
                            ' empty, "City", "400001" gives "12 Road, City, Pin: 400001". If only
                            ' the PIN is present the result is "Pin : 400001".
                            If CStr(IIf(IsDBNull(dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address1")), "", dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address1"))) <> "" Then
                                strAddress = IIf(IsDBNull(dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address1")), "", dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address1"))
                            End If
                            If CStr(IIf(IsDBNull(dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address2")), "", dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address2"))) <> "" Then
                                If strAddress = "" Then
                                    strAddress = IIf(IsDBNull(dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address2")), "", dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address2"))
                                Else
                                    strAddress = strAddress + ", " + CStr(IIf(IsDBNull(dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address2")), "", dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address2")))
                                End If
                            End If
                            If CStr(IIf(IsDBNull(dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address3")), "", dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address3"))) <> "" Then
                                If strAddress = "" Then
                                    strAddress = IIf(IsDBNull(dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address3")), "", dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address3"))
                                Else
                                    strAddress = strAddress + ", " + CStr(IIf(IsDBNull(dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address3")), "", dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("Address3")))
                                End If
                            End If
                            If CStr(IIf(IsDBNull(dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("PIN")), "", dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("PIN"))) <> "" Then
                                If strAddress = "" Then
                                    strAddress = "Pin : " + CStr(IIf(IsDBNull(dtAddress.Select("PAN1= '" & UCase(Trim(PartyPAN)) & "'")(0)("PIN")), "", dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("PIN")))
                                Else
                                    strAddress = strAddress + ", " + "Pin: " + CStr(IIf(IsDBNull(dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("PIN")), "", dtAddress.Select("PAN1 = '" & UCase(Trim(PartyPAN)) & "'")(0)("PIN")))
                                End If
                            End If
                        End If
                    Else
                        strAddress = ""
                    End If
                    ' A PAN with no row in dtAddress leaves strAddress as the empty string set
                    ' above.
                    rowForm27D("DeducteeAddress") = strAddress
                    rowForm27D("DeducteePAN") = PartyPAN


                    rowForm27D("PeriodFrom") = mskPeriodFrom.Text
                    rowForm27D("PeriodTo") = mskPeriodTo.Text
                    ' The child tables store the quarter as "Quarter-" plus the last character of
                    ' the combo text. The transaction table is queried with the combo text
                    ' unchanged. Example: combo text ending in 2 is stored as "Quarter-2".
                    rowForm27D("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)

                    rowForm27D("ReceiptNumber") = txtReceiptNumber.Text

                    ' Both totals are the same Sum(TotalTDS) over all non-deleted rows of this
                    ' PAN, whatever name they carry. The deducted and deposited figures on the
                    ' certificate are therefore always equal.
                    strQuery = "Select Sum(TotalTDS)as TotalTaxCollected, sum(TotalTDS) As TotalTaxDeposited" _
                        & " From " & strFile27D & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter = '" & cboQuarter.Text & "' And ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "' And COALESCE(UpdationMode,'') <> 'Delete'" _
                        & " And PAN = '" & Replace(PartyPAN, "'", "''") & "'"
                    ' An aggregate with no GROUP BY returns one row even when nothing matches.
                    ' Read succeeds, the NULL sum is turned into 0, and the certificate shows zero
                    ' totals.
                    If blnIsMySql = False Then

                        rsMain = Connect.GetReader(strQuery)
                        If rsMain.Read = True Then
                            rowForm27D("TotalTaxDeducted") = Val(IIf(IsDBNull(rsMain.Item("TotalTaxCollected")) = True, 0, rsMain.Item("TotalTaxCollected")))
                            rowForm27D("TotalTaxDeposited") = Val(IIf(IsDBNull(rsMain.Item("TotalTaxDeposited")) = True, 0, rsMain.Item("TotalTaxDeposited")))
                            ' CLng rounds the total to a whole number before AmtToWords turns it
                            ' into words. The stored TotalTaxDeducted keeps any fraction. Example:
                            ' 1234.4 is stored as 1234.4 and written in words as 1234.
                            rowForm27D("AmtToWord") = AmtToWords(CLng(Val(IIf(IsDBNull(rsMain.Item("TotalTaxCollected")) = True, 0, rsMain.Item("TotalTaxCollected")))))
                        End If
                        rsMain.Close()
                    Else

                        dtMax = Connect.GetReaderMysql(strQuery)
                        If dtMax.Read = True Then
                            rowForm27D("TotalTaxDeducted") = Val(IIf(IsDBNull(dtMax.Item("TotalTaxCollected")) = True, 0, dtMax.Item("TotalTaxCollected")))
                            rowForm27D("TotalTaxDeposited") = Val(IIf(IsDBNull(dtMax.Item("TotalTaxDeposited")) = True, 0, dtMax.Item("TotalTaxDeposited")))
                            rowForm27D("AmtToWord") = AmtToWords(CLng(Val(IIf(IsDBNull(dtMax.Item("TotalTaxCollected")) = True, 0, dtMax.Item("TotalTaxCollected")))))
                        End If
                        dtMax.Close()

                    End If
                    rowForm27D("FormPlace") = txtPlace.Text
                    rowForm27D("FormDate") = mskDate.Text
                    ' The parent row is added to dtForm27D before its child rows are built. All
                    ' four tables stay in memory until the saves at the end.
                    dtForm27D.Rows.Add(rowForm27D)

                    'Amount Paid And Section According To Payment SrNo.
                    strQuery = "Select A.AmountPaid As AmountOfPayment, A.ReturnSecCode As CollectionCode, A.PaymentDate As DateOfDebit" _
                        & " From " & strFile27D & " A Left Join " _
                        & " (Select AssesseeNo,  ReturnType, ChallanID From " & strChallanFile27D & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "'  ) B" _
                        & " on A.AssesseeNo = B.AssesseeNo  and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                        & " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter = '" & cboQuarter.Text & "' And A.ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "' And PAN = '" & Replace(PartyPAN, "'", "''") & "' And COALESCE(A.UpdationMode,'') Not IN ('Delete') "
                    ' One payment summary row is added per non-deleted collection row of this PAN
                    ' in the quarter. The join to the challan table adds no selected columns, so
                    ' it does not change which rows appear.
                    If blnIsMySql = False Then
                        rsPayDetails = Connect.GetReader(strQuery)
                        While rsPayDetails.Read = True
                            ' In this loop, collection rows whose PaymentDate is NULL or empty are
                            ' left out of the payment summary. The loop for parties without a PAN
                            ' does not make this check.
                            If IIf(IsDBNull(rsPayDetails("DateOfDebit")) = True, "", rsPayDetails("DateOfDebit")) <> "" Then
                                Application.DoEvents()
                                rowPayDetails = dtPayDetails.NewRow()
                                rowPayDetails("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rowPayDetails("AY") = txtAY.Text
                                rowPayDetails("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                rowPayDetails("CertificateID") = MaxCertificateNo
                                rowPayDetails("AmountPaid") = Val(IIf(IsDBNull(rsPayDetails("AmountOfPayment")) = True, 0, rsPayDetails("AmountOfPayment")))
                                ' Only the first character of ReturnSecCode is kept. It is stored
                                ' as SectionCode and passed to SectionDescription to get the
                                ' NatureOfPayment text.
                                rowPayDetails("NatureOfPayment") = SectionDescription(Microsoft.VisualBasic.Left(IIf(IsDBNull(rsPayDetails("CollectionCode")) = True, "", rsPayDetails("CollectionCode")), 1))
                                rowPayDetails("SectionCode") = Microsoft.VisualBasic.Left(IIf(IsDBNull(rsPayDetails("CollectionCode")) = True, "", rsPayDetails("CollectionCode")), 1)
                                rowPayDetails("DateOfPayment") = IIf(IsDBNull(rsPayDetails("DateOfDebit")) = True, "", rsPayDetails("DateOfDebit"))
                                dtPayDetails.Rows.Add(rowPayDetails)
                            End If
                        End While
                        rsPayDetails.Close()
                    Else
                        rsPayDetailsMySql = Connect.GetReaderMysql(strQuery)
                        While rsPayDetailsMySql.Read = True
                            If IIf(IsDBNull(rsPayDetailsMySql("DateOfDebit")) = True, "", rsPayDetailsMySql("DateOfDebit")) <> "" Then
                                Application.DoEvents()
                                rowPayDetails = dtPayDetails.NewRow()
                                rowPayDetails("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rowPayDetails("AY") = txtAY.Text
                                rowPayDetails("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                rowPayDetails("CertificateID") = MaxCertificateNo
                                rowPayDetails("AmountPaid") = Val(IIf(IsDBNull(rsPayDetailsMySql("AmountOfPayment")) = True, 0, rsPayDetailsMySql("AmountOfPayment")))
                                rowPayDetails("NatureOfPayment") = SectionDescription(Microsoft.VisualBasic.Left(IIf(IsDBNull(rsPayDetailsMySql("CollectionCode")) = True, "", rsPayDetailsMySql("CollectionCode")), 1))
                                rowPayDetails("SectionCode") = Microsoft.VisualBasic.Left(IIf(IsDBNull(rsPayDetailsMySql("CollectionCode")) = True, "", rsPayDetailsMySql("CollectionCode")), 1)
                                rowPayDetails("DateOfPayment") = IIf(IsDBNull(rsPayDetailsMySql("DateOfDebit")) = True, "", rsPayDetailsMySql("DateOfDebit"))

                                dtPayDetails.Rows.Add(rowPayDetails)
                            End If
                        End While
                        rsPayDetailsMySql.Close()
                    End If

                    ' Collections are grouped per tagged challan and summed, but only challans
                    ' whose ModeOfDeposite starts with B are joined. A collection tagged to any
                    ' other challan, or untagged, lands in a group with NULL challan columns. The
                    ' date check below drops that group.
                    strQuery = "Select A.TagedChallanID ,  B.BSRCode As BankBranchCode, B.DateOfDeposit As DateOfChallan , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From " & strFile27D & " A Left Join " _
                         & " (Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strChallanFile27D & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "'  And Upper(Left(ModeOfDeposite,1)) = 'B'  ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter = '" & cboQuarter.Text & "' And COALESCE(A.UpdationMode,'') Not IN ('Delete')  And A.ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "' And PAN = '" & Replace(PartyPAN, "'", "''") & "' Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                    If blnIsMySql = False Then
                        rsAnxII = Connect.GetReader(strQuery)
                        While rsAnxII.Read = True
                            ' Each challan group from this query becomes a row in dtAnxI, linked
                            ' to the certificate by MaxCertificateNo.
                            If IIf(IsDBNull(rsAnxII("DateOfChallan")) = True, "", rsAnxII("DateOfChallan")) <> "" Then
                                rowAnxI = dtAnxI.NewRow()
                                rowAnxI("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rowAnxI("AY") = txtAY.Text
                                rowAnxI("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                rowAnxI("CertificateID") = MaxCertificateNo
                                rowAnxI("TotalTaxDeposited") = Val(IIf(IsDBNull(rsAnxII("TotalTaxDeposited")) = True, 0, rsAnxII("TotalTaxDeposited")))
                                ' In this table the challan's BSRCode goes into ReceiptNoOf24G and
                                ' its ChallanNo into DDOSequenceNo.
                                rowAnxI("ReceiptNoOf24G") = IIf(IsDBNull(rsAnxII("BankBranchCode")), "", rsAnxII("BankBranchCode"))
                                rowAnxI("DDOSequenceNo") = IIf(IsDBNull(rsAnxII("ChallanNo")), "", rsAnxII("ChallanNo"))
                                rowAnxI("DateOfDeposit") = IIf(IsDBNull(rsAnxII("DateOfChallan")), "__/__/____", rsAnxII("DateOfChallan"))
                                dtAnxI.Rows.Add(rowAnxI)
                            End If
                        End While
                        rsAnxII.Close()
                    Else
                        rsAnxIIMySql = Connect.GetReaderMysql(strQuery)
                        While rsAnxIIMySql.Read = True
                            If IIf(IsDBNull(rsAnxIIMySql("DateOfChallan")) = True, "", rsAnxIIMySql("DateOfChallan")) <> "" Then
                                rowAnxI = dtAnxI.NewRow()
                                rowAnxI("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rowAnxI("AY") = txtAY.Text
                                rowAnxI("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                rowAnxI("CertificateID") = MaxCertificateNo
                                rowAnxI("TotalTaxDeposited") = Val(IIf(IsDBNull(rsAnxIIMySql("TotalTaxDeposited")) = True, 0, rsAnxIIMySql("TotalTaxDeposited")))
                                rowAnxI("ReceiptNoOf24G") = IIf(IsDBNull(rsAnxIIMySql("BankBranchCode")), "", rsAnxIIMySql("BankBranchCode"))
                                rowAnxI("DDOSequenceNo") = IIf(IsDBNull(rsAnxIIMySql("ChallanNo")), "", rsAnxIIMySql("ChallanNo"))
                                rowAnxI("DateOfDeposit") = IIf(IsDBNull(rsAnxIIMySql("DateOfChallan")), "__/__/____", rsAnxIIMySql("DateOfChallan"))
                                dtAnxI.Rows.Add(rowAnxI)
                            End If
                        End While
                        rsAnxIIMySql.Close()
                    End If

                    ' Same grouping as above, but the joined challans are those whose
                    ' ModeOfDeposite starts with C, is NULL or is empty. Each challan therefore
                    ' feeds at most one of the two annexures, depending on its mode.
                    strQuery = "Select A.TagedChallanID ,  B.BSRCode As BankBranchCode, B.DateOfDeposit As DateOfChallan , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From " & strFile27D & " A Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strChallanFile27D & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "'  And (Upper(Left(ModeOfDeposite,1)) = 'C' or ModeOfDeposite IS NULL or Upper(ModeOfDeposite) = '' ) ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter = '" & cboQuarter.Text & "' And COALESCE(A.UpdationMode,'') Not IN ('Delete')  And A.ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "' And PAN = '" & Replace(PartyPAN, "'", "''") & "' Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                    If blnIsMySql = False Then
                        rsAnxI = Connect.GetReader(strQuery)
                        While rsAnxI.Read = True
                            ' Groups with no challan date are skipped. Each remaining group
                            ' becomes a dtAnxII row holding the BSR code, deposit date, challan
                            ' number and summed collection.
                            If IIf(IsDBNull(rsAnxI("DateOfChallan")) = True, "", rsAnxI("DateOfChallan")) <> "" Then
                                rowAnxII = dtAnxII.NewRow()
                                rowAnxII("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rowAnxII("AY") = txtAY.Text
                                rowAnxII("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                rowAnxII("CertificateID") = MaxCertificateNo
                                rowAnxII("TotalTaxDeposited") = Val(IIf(IsDBNull(rsAnxI("TotalTaxDeposited")) = True, 0, rsAnxI("TotalTaxDeposited")))
                                rowAnxII("BankBranchCode") = IIf(IsDBNull(rsAnxI("BankBranchCode")), "", rsAnxI("BankBranchCode"))
                                rowAnxII("DateOfDeposit") = IIf(IsDBNull(rsAnxI("DateOfChallan")), "", rsAnxI("DateOfChallan"))
                                rowAnxII("ChallanSerialNo") = IIf(IsDBNull(rsAnxI("ChallanNo")), "", rsAnxI("ChallanNo"))
                                dtAnxII.Rows.Add(rowAnxII)
                            End If
                        End While
                        rsAnxI.Close()
                    Else
                        rsAnxIMySql = Connect.GetReaderMysql(strQuery)
                        While rsAnxIMySql.Read = True
                            If IIf(IsDBNull(rsAnxIMySql("DateOfChallan")) = True, "", rsAnxIMySql("DateOfChallan")) <> "" Then
                                rowAnxII = dtAnxII.NewRow()
                                rowAnxII("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rowAnxII("AY") = txtAY.Text
                                rowAnxII("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                rowAnxII("CertificateID") = MaxCertificateNo
                                rowAnxII("TotalTaxDeposited") = Val(IIf(IsDBNull(rsAnxIMySql("TotalTaxDeposited")) = True, 0, rsAnxIMySql("TotalTaxDeposited")))
                                rowAnxII("BankBranchCode") = IIf(IsDBNull(rsAnxIMySql("BankBranchCode")), "", rsAnxIMySql("BankBranchCode"))
                                rowAnxII("DateOfDeposit") = IIf(IsDBNull(rsAnxIMySql("DateOfChallan")), "", rsAnxIMySql("DateOfChallan"))
                                rowAnxII("ChallanSerialNo") = IIf(IsDBNull(rsAnxIMySql("ChallanNo")), "", rsAnxIMySql("ChallanNo"))
                                dtAnxII.Rows.Add(rowAnxII)
                            End If
                        End While
                        rsAnxIMySql.Close()
                    End If
                End If
                ' The counter rises for every row read, including skipped duplicate-PAN rows. Only
                ' its value 1 on the first pass matters.
                lngAutoCertificateNo = lngAutoCertificateNo + 1
            Next

            'Party wise Data Read for Form27D Certificate Generation
            strQuery = "Select Distinct DeducteeName As PartyName, PAN As PartyPAN From " & strFile27D & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter = '" & cboQuarter.Text & "'  And ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "' And COALESCE(UpdationMode,'') Not IN ('Delete')  AND PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Order By PartyName"

            ' The query above picks the rows the first loop left out: PAN empty or one of the
            ' three placeholders. They are sorted by name, so rows with the same name and
            ' different placeholders sit together.
            Dim rsDistPartyList As DataTable = New DataTable

            DataGateway.CheckDatabaseConnection()

            rsDistPartyList = Connect.GetTable(strQuery)

            ' Resetting to 1 forces a new ID and a fresh parent row on the first pass. This holds
            ' even if the first name equals the last name handled by the PAN loop, which is still
            ' in oldPartyName.
            lngAutoCertificateNo = 1
            For k As Long = 0 To rsDistPartyList.Rows.Count - 1
                drNew = rsDistPartyList.Rows(CInt(k))
                ' Names and PANs here are not trimmed. They are compared and matched in SQL
                ' exactly as stored.
                PartyName = IIf(IsDBNull(drNew("PartyName")), "", drNew("PartyName"))
                PartyPAN = IIf(IsDBNull(drNew("PartyPAN")), "", drNew("PartyPAN"))

                'Certificate No. Increments
                If oldPartyName <> PartyName Or lngAutoCertificateNo = 1 Then
                    ' A new ID is taken when the name changes or on the first pass. Example: (X,
                    ' ''), (X, 'PANAPPLIED'), (Y, '') give certificates for X and Y only, and X
                    ' carries whichever placeholder came first as DeducteePAN.
                    MaxCertificateNo = MaxCertificateNo + 1
                    If lngAutoCertificateNo = 1 Then
                        LastCertificateID = -1
                    End If
                End If

                'Data entered in Form27D TABLE 
                If MaxCertificateNo <> LastCertificateID Then
                    ' As in the PAN loop, recording the ID blocks a second parent row for the same
                    ' name.
                    LastCertificateID = MaxCertificateNo

                    'Single Certificate For All Payment Code And Section
                    oldPartyName = PartyName
                    oldPartyPAN = PartyPAN
                    rowForm27D = dtForm27D.NewRow
                    rowForm27D("AssesseeNo") = Val(lblAssesseeNo.Text)
                    rowForm27D("AY") = txtAY.Text
                    rowForm27D("CertificateID") = MaxCertificateNo
                    AutoCertificateNo = AutoCertificateNo + 1
                    rowForm27D("AutoCertificateNumber") = AutoCertificateNo
                    rowForm27D("CertificateNumber") = txtCertificateNo.Text
                    rowForm27D("CertificateStatus") = "Prepared"
                    rowForm27D("CertificateGeneratedFrom") = "27EQ"
                    rowForm27D("GenerationType") = "Bulk"
                    rowForm27D("MonthlyCertificate") = 0
                    rowForm27D("AsPerName") = 0
                    rowForm27D("AsPerPAN") = 0
                    rowForm27D("DeducteeName") = PartyName
                    ' Parties without a usable PAN are never looked up in dtAddress, so their
                    ' address is always stored empty.
                    strAddress = ""
                    rowForm27D("DeducteeAddress") = strAddress
                    rowForm27D("DeducteePAN") = PartyPAN

                    rowForm27D("PeriodFrom") = mskPeriodFrom.Text
                    rowForm27D("PeriodTo") = mskPeriodTo.Text
                    rowForm27D("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)

                    rowForm27D("ReceiptNumber") = txtReceiptNumber.Text

                    ' Here the totals and the child queries below match on PartyName, among the rows
                    ' without a valid PAN.
                    strQuery = "Select Sum(TotalTDS)as TotalTaxCollected, sum(TotalTDS) As TotalTaxDeposited" _
                        & " From " & strFile27D & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter = '" & cboQuarter.Text & "'  And ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "' And COALESCE(UpdationMode,'') <> 'Delete'" _
                        & " And DeducteeName = '" & Replace(PartyName, "'", "''") & "' And PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')"
                    ' The total covers every placeholder-PAN row with this exact name. It includes
                    ' rows skipped as duplicates above, so one certificate sums all of them.
                    If blnIsMySql = False Then
                        rsMain = Connect.GetReader(strQuery)
                        If rsMain.Read = True Then
                            rowForm27D("TotalTaxDeducted") = Val(IIf(IsDBNull(rsMain.Item("TotalTaxCollected")) = True, 0, rsMain.Item("TotalTaxCollected")))
                            rowForm27D("TotalTaxDeposited") = Val(IIf(IsDBNull(rsMain.Item("TotalTaxDeposited")) = True, 0, rsMain.Item("TotalTaxDeposited")))
                            rowForm27D("AmtToWord") = AmtToWords(CLng(Val(IIf(IsDBNull(rsMain.Item("TotalTaxCollected")) = True, 0, rsMain.Item("TotalTaxCollected")))))
                        End If
                        rsMain.Close()
                    Else
                        Dim rsMainF27D As MySql.Data.MySqlClient.MySqlDataReader
                        rsMainF27D = Connect.GetReaderMysql(strQuery)
                        If rsMainF27D.Read = True Then
                            rowForm27D("TotalTaxDeducted") = Val(IIf(IsDBNull(rsMainF27D.Item("TotalTaxCollected")) = True, 0, rsMainF27D.Item("TotalTaxCollected")))
                            rowForm27D("TotalTaxDeposited") = Val(IIf(IsDBNull(rsMainF27D.Item("TotalTaxDeposited")) = True, 0, rsMainF27D.Item("TotalTaxDeposited")))
                            rowForm27D("AmtToWord") = AmtToWords(CLng(Val(IIf(IsDBNull(rsMainF27D.Item("TotalTaxCollected")) = True, 0, rsMainF27D.Item("TotalTaxCollected")))))
                        End If
                        rsMainF27D.Close()
                    End If

                    rowForm27D("FormPlace") = txtPlace.Text
                    rowForm27D("FormDate") = mskDate.Text
                    dtForm27D.Rows.Add(rowForm27D)

                    'Amount Paid And Section According To Payment SrNo.
                    strQuery = "Select A.AmountPaid As AmountOfPayment, A.ReturnSecCode As CollectionCode, A.PaymentDate As DateOfDebit" _
                        & " From " & strFile27D & " A Left Join " _
                        & " (Select AssesseeNo, ReturnType, ChallanID From " & strChallanFile27D & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "'  ) B" _
                        & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                        & " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter = '" & cboQuarter.Text & "' And A.ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "' And DeducteeName = '" & Replace(PartyName, "'", "''") & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') And COALESCE(A.UpdationMode,'') Not IN ('Delete') "
                    ' Payment rows are added here even when PaymentDate is NULL or empty.
                    ' DateOfPayment then holds an empty string.
                    If blnIsMySql = False Then
                        rsPayDetails = Connect.GetReader(strQuery)
                        While rsPayDetails.Read = True
                            ' Each row read becomes a payment summary line under the current
                            ' certificate ID, with the same field mapping as in the PAN loop.
                            rowPayDetails = dtPayDetails.NewRow()
                            rowPayDetails("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowPayDetails("AY") = txtAY.Text
                            rowPayDetails("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            rowPayDetails("CertificateID") = MaxCertificateNo
                            rowPayDetails("AmountPaid") = Val(IIf(IsDBNull(rsPayDetails("AmountOfPayment")) = True, 0, rsPayDetails("AmountOfPayment")))
                            rowPayDetails("NatureOfPayment") = SectionDescription(Microsoft.VisualBasic.Left(IIf(IsDBNull(rsPayDetails("CollectionCode")) = True, "", rsPayDetails("CollectionCode")), 1))
                            rowPayDetails("SectionCode") = Microsoft.VisualBasic.Left(IIf(IsDBNull(rsPayDetails("CollectionCode")) = True, "", rsPayDetails("CollectionCode")), 1)
                            rowPayDetails("DateOfPayment") = IIf(IsDBNull(rsPayDetails("DateOfDebit")) = True, "", rsPayDetails("DateOfDebit"))
                            dtPayDetails.Rows.Add(rowPayDetails)
                        End While
                        rsPayDetails.Close()
                    Else
                        rsPayDetailsMySql = Connect.GetReaderMysql(strQuery)
                        While rsPayDetailsMySql.Read = True
                            rowPayDetails = dtPayDetails.NewRow()
                            rowPayDetails("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowPayDetails("AY") = txtAY.Text
                            rowPayDetails("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            rowPayDetails("CertificateID") = MaxCertificateNo
                            rowPayDetails("AmountPaid") = Val(IIf(IsDBNull(rsPayDetailsMySql("AmountOfPayment")) = True, 0, rsPayDetailsMySql("AmountOfPayment")))
                            rowPayDetails("NatureOfPayment") = SectionDescription(Microsoft.VisualBasic.Left(IIf(IsDBNull(rsPayDetailsMySql("CollectionCode")) = True, "", rsPayDetailsMySql("CollectionCode")), 1))
                            rowPayDetails("SectionCode") = Microsoft.VisualBasic.Left(IIf(IsDBNull(rsPayDetailsMySql("CollectionCode")) = True, "", rsPayDetailsMySql("CollectionCode")), 1)
                            rowPayDetails("DateOfPayment") = IIf(IsDBNull(rsPayDetailsMySql("DateOfDebit")) = True, "", rsPayDetailsMySql("DateOfDebit"))
                            dtPayDetails.Rows.Add(rowPayDetails)
                        End While
                        rsPayDetailsMySql.Close()
                    End If

                    strQuery = "Select A.TagedChallanID ,  B.BSRCode As BankBranchCode, B.DateOfDeposit As DateOfChallan , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From " & strFile27D & " A Left Join " _
                         & " (Select AssesseeNo, ReturnType, BSRCode,ChallanID, DateOfDeposit, ChallanNo From " & strChallanFile27D & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "'  And Upper(Left(ModeOfDeposite,1)) = 'B'  ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo  and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter = '" & cboQuarter.Text & "' And COALESCE(A.UpdationMode,'') Not IN ('Delete')  And A.ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "' And DeducteeName = '" & Replace(PartyName, "'", "''") & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"

                    ' As in the PAN loop, B-mode challan groups go to dtAnxI with the BSR code as
                    ' ReceiptNoOf24G and the challan number as DDOSequenceNo. Groups with no
                    ' challan date are dropped.
                    If blnIsMySql = False Then
                        rsAnxII = Connect.GetReader(strQuery)
                        While rsAnxII.Read = True
                            If IIf(IsDBNull(rsAnxII("DateOfChallan")) = True, "", rsAnxII("DateOfChallan")) <> "" Then
                                rowAnxI = dtAnxI.NewRow()
                                rowAnxI("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rowAnxI("AY") = txtAY.Text
                                rowAnxI("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                rowAnxI("CertificateID") = MaxCertificateNo
                                rowAnxI("TotalTaxDeposited") = Val(IIf(IsDBNull(rsAnxII("TotalTaxDeposited")) = True, 0, rsAnxII("TotalTaxDeposited")))
                                rowAnxI("ReceiptNoOf24G") = IIf(IsDBNull(rsAnxII("BankBranchCode")), "", rsAnxII("BankBranchCode"))
                                rowAnxI("DDOSequenceNo") = IIf(IsDBNull(rsAnxII("ChallanNo")), "", rsAnxII("ChallanNo"))
                                rowAnxI("DateOfDeposit") = IIf(IsDBNull(rsAnxII("DateOfChallan")), "__/__/____", rsAnxII("DateOfChallan"))
                                dtAnxI.Rows.Add(rowAnxI)
                            End If
                        End While
                        rsAnxII.Close()
                    Else
                        rsAnxIIMySql = Connect.GetReaderMysql(strQuery)
                        While rsAnxIIMySql.Read = True
                            If IIf(IsDBNull(rsAnxIIMySql("DateOfChallan")) = True, "", rsAnxIIMySql("DateOfChallan")) <> "" Then
                                rowAnxI = dtAnxI.NewRow()
                                rowAnxI("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rowAnxI("AY") = txtAY.Text
                                rowAnxI("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                rowAnxI("CertificateID") = MaxCertificateNo
                                rowAnxI("TotalTaxDeposited") = Val(IIf(IsDBNull(rsAnxIIMySql("TotalTaxDeposited")) = True, 0, rsAnxIIMySql("TotalTaxDeposited")))
                                rowAnxI("ReceiptNoOf24G") = IIf(IsDBNull(rsAnxIIMySql("BankBranchCode")), "", rsAnxIIMySql("BankBranchCode"))
                                rowAnxI("DDOSequenceNo") = IIf(IsDBNull(rsAnxIIMySql("ChallanNo")), "", rsAnxIIMySql("ChallanNo"))
                                rowAnxI("DateOfDeposit") = IIf(IsDBNull(rsAnxIIMySql("DateOfChallan")), "__/__/____", rsAnxIIMySql("DateOfChallan"))
                                dtAnxI.Rows.Add(rowAnxI)
                            End If
                        End While
                        rsAnxIIMySql.Close()
                    End If

                    strQuery = "Select A.TagedChallanID ,  B.BSRCode As BankBranchCode, B.DateOfDeposit As DateOfChallan , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From " & strFile27D & " A Left Join " _
                         & " (Select AssesseeNo, ReturnType, BSRCode, ChallanID, DateOfDeposit, ChallanNo From " & strChallanFile27D & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "'  And (Upper(Left(ModeOfDeposite,1)) = 'C' or ModeOfDeposite IS NULL or Upper(ModeOfDeposite) = '' ) ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo  and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter = '" & cboQuarter.Text & "' And COALESCE(A.UpdationMode,'') Not IN ('Delete')  And A.ReturnType = '" & IIf(blnIsRevised, "Revised", "Original") & "' And DeducteeName = '" & Replace(PartyName, "'", "''") & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                    ' As in the PAN loop, challans whose mode starts with C, or is NULL or empty,
                    ' go to dtAnxII. Groups without a joined challan date are skipped.
                    If blnIsMySql = False Then
                        rsAnxI = Connect.GetReader(strQuery)
                        While rsAnxI.Read = True
                            If IIf(IsDBNull(rsAnxI("DateOfChallan")) = True, "", rsAnxI("DateOfChallan")) <> "" Then
                                rowAnxII = dtAnxII.NewRow()
                                rowAnxII("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rowAnxII("AY") = txtAY.Text
                                rowAnxII("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                rowAnxII("CertificateID") = MaxCertificateNo
                                rowAnxII("TotalTaxDeposited") = Val(IIf(IsDBNull(rsAnxI("TotalTaxDeposited")) = True, 0, rsAnxI("TotalTaxDeposited")))
                                rowAnxII("BankBranchCode") = IIf(IsDBNull(rsAnxI("BankBranchCode")), "", rsAnxI("BankBranchCode"))
                                rowAnxII("DateOfDeposit") = IIf(IsDBNull(rsAnxI("DateOfChallan")), "", rsAnxI("DateOfChallan"))
                                rowAnxII("ChallanSerialNo") = IIf(IsDBNull(rsAnxI("ChallanNo")), "", rsAnxI("ChallanNo"))
                                dtAnxII.Rows.Add(rowAnxII)
                            End If
                        End While
                        rsAnxI.Close()
                    Else
                        rsAnxIMySql = Connect.GetReaderMysql(strQuery)
                        While rsAnxIMySql.Read = True
                            If IIf(IsDBNull(rsAnxIMySql("DateOfChallan")) = True, "", rsAnxIMySql("DateOfChallan")) <> "" Then
                                rowAnxII = dtAnxII.NewRow()
                                rowAnxII("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rowAnxII("AY") = txtAY.Text
                                rowAnxII("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                                rowAnxII("CertificateID") = MaxCertificateNo
                                rowAnxII("TotalTaxDeposited") = Val(IIf(IsDBNull(rsAnxIMySql("TotalTaxDeposited")) = True, 0, rsAnxIMySql("TotalTaxDeposited")))
                                rowAnxII("BankBranchCode") = IIf(IsDBNull(rsAnxIMySql("BankBranchCode")), "", rsAnxIMySql("BankBranchCode"))
                                rowAnxII("DateOfDeposit") = IIf(IsDBNull(rsAnxIMySql("DateOfChallan")), "", rsAnxIMySql("DateOfChallan"))
                                rowAnxII("ChallanSerialNo") = IIf(IsDBNull(rsAnxIMySql("ChallanNo")), "", rsAnxIMySql("ChallanNo"))
                                dtAnxII.Rows.Add(rowAnxII)
                            End If
                        End While
                        rsAnxIMySql.Close()
                    End If
                End If
                ' Counts rows read so that only the first one triggers the reset above.
                lngAutoCertificateNo = lngAutoCertificateNo + 1
            Next

            ' The parent table is written first, then the three child tables. Each call gets the
            ' select it was loaded with. Any error raised by these saves goes to L2 like the rest.
            Connect.UpdateDataSet(strQueryForm27D, dtForm27D)
            Connect.UpdateDataSet(strQueryPayDetails, dtPayDetails)
            Connect.UpdateDataSet(strQueryAnxI, dtAnxI)
            Connect.UpdateDataSet(strQueryAnxII, dtAnxII)

            ' The success message is shown only after all four saves return. The saved-certificate
            ' list is then reloaded so it shows the new rows.
            MsgBox("Certificate Generated Successfully", vbInformation)
            Call LoadSavedList()
        End If
' Both the normal path and the error handler end here. Resume L0 clears the error state before the
' routine exits.
L0:
        Exit Sub
' Reached from any runtime error after On Error GoTo L2. It shows Err.Description and then resumes
' at L0, so nothing after the failing statement runs.
L2:
        MsgBox("Error at frmForm27D : GenerateFrom27EQ " & vbNewLine & Err.Description, vbInformation)
        Resume L0

    End Sub

    ''' <summary>
    ''' Prepares a value for use inside a single-quoted SQL literal, following the engine chosen by
    ''' blnIsMySql.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        ' A Nothing value becomes an empty string, so callers get a string they can concatenate.
        If value Is Nothing Then Return ""
        ' On MySQL the connector's MySqlHelper.EscapeString does the escaping. It also escapes
        ' characters that the MySQL string syntax treats specially, such as the backslash.
        If blnIsMySql Then Return MySqlHelper.EscapeString(value)
        ' On SQL Server only single quotes are doubled. Example: O'Neil becomes O''Neil.
        Return value.Replace("'", "''")
    End Function
#End Region

End Class
