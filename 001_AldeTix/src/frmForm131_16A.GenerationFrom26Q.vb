Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf

Imports System.Security.Cryptography
Imports System.Web.Hosting

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Imports TaxProUpdate
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class frmForm131_16A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works entirely from the form's fields: lblAssesseeNo, txtAY and cboQuarter pick the rows,
    ''' and the certificate number, receipt number, period, place and date fields are copied
    ''' unchanged onto every new certificate. It asks two questions in a fixed order, a Yes/No
    ''' confirmation and then an input box choosing Original or Revised, and ends by reloading the
    ''' saved list. Each query is built twice, one text for SQL Server and one for MySQL, selected
    ''' by blnIsMySql.
    ''' </summary>
    Private Sub GenerateFrom26QNew()

        Dim strDeducteeName As String = ""
        Dim strSQL As String = ""
        Dim strSQL1 As String = "", strSQL2 As String = "", strSQL3 As String = "", strSQL4 As String = ""
        ' strTempName and strTempPAN hold the name and PAN of the last certificate opened; the PAN
        ' pass compares the PAN and the no-PAN pass compares the name to decide whether a row
        ' starts a new certificate.
        Dim strTempName As String = "", strTempPAN As String = ""
        ' intTempID holds the CertificateID of the last certificate built. A row whose CID still
        ' equals it belongs to that certificate and adds nothing, which is how duplicate name or
        ' PAN rows are merged.
        Dim intTempID As Double = -1
        ' CID is the ID of the certificate being built. It is set from the year's highest
        ' remaining CertificateID and raised by one per new certificate, so new IDs follow those
        ' of other quarters and other sources.
        Dim CID As Double = -1
        ' AutoCertificateNumber counts the new certificates from 1 across both passes, separately
        ' from CID; with five PAN certificates, the first no-PAN certificate gets 6.
        Dim AutoCertificateNumber As Double = 0, intAuto As Double = 0
        Dim AddDeducteeAddress As String = ""
        ' The rows each delete below removes, kept so that CatchError can put them back when no
        ' new certificates were saved.
        Dim dtOldSummary, dtOldAnnexureI, dtOldAnnexureII, dtOld16A As DataTable

        ' Until the handler is switched below, an error in the connection check or the address
        ' query does not stop the method; execution just moves on to the next statement.
        On Error Resume Next

        ' tblPAN holds the addresses of this assessee's 26Q deductees, with the PAN upper-cased as
        ' PAN1; it is read once and searched in memory for each PAN certificate.
        Dim tblPAN As New DataTable

        DataGateway.CheckDatabaseConnection()

        strSQL = "Select Address1, Address2, Address3, Pin,Upper(PAN) as PAN1  from TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo ='26Q' "

        tblPAN = GetTable(strSQL)


        ' The 26Q return keeps the quarter's rows in the year's table (001's Form 140, 006's 26Q form,
        ' which names it with the year as shown) and its challans in TDS_ComputationChallan; both
        ' are read under the column names the statements below use.
        Dim tblYear As String = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text, "TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear)
        ' tblSource is a derived table over the year's transactions for the chosen quarter,
        ' renaming columns to the names every query below uses; TotalTDS feeds both
        ' TotalTaxDeducted and TotalTaxDeposited, so the two totals are always equal. The year
        ' table name is quoted with backticks on MySQL and square brackets otherwise, and each use
        ' adds its own alias after it.
        Dim tblSource As String = "(Select AssesseeNo, ReturnType, UpdationMode, DeducteeName As DudecteeName, PAN As DudecteePAN, TotalTDS As TotalTaxDeducted, TotalTDS As TotalTaxDeposited, AmountPaid As AmountOfPayment, TDSSection As SectionCode, PaymentDate As DateOfCredit, TagedChallanID As ChallanRowNo From " & If(blnIsMySql, "`" & tblYear & "`", "[" & tblYear & "]") & " Where Quarter = '" & cboQuarter.Text & "')"
        ' tblChallanSource renames the challan columns the same way and already ends with the
        ' alias C, so every use wraps it in a further select aliased B before joining on
        ' AssesseeNo, ReturnType and ChallanRowNo against SrNo.
        Dim tblChallanSource As String = "(Select AssesseeNo, ReturnType, ChallanID As SrNo, BSRCode As BankBranchCodeReceiptNo, DateOfDeposit As DateOfChallan, ChallanNo As ChallanDDOSNo, ModeOfDeposite As ModeOfDeposit From TDS_ComputationChallan) C"

        ' Leaving here when the year's table is missing happens before any delete, so the existing
        ' certificates stay as they are.
        If CheckTableExist(tblYear) = False Then

            MsgBox("TDS Data Not Present for the Selected Quarter of the AY", vbInformation)

            Exit Sub

        End If

        ' From this point every error goes to CatchError, where the snapshots taken before each
        ' delete can be written back.
        On Error GoTo CatchError

        ' Answering No reaches EndProc without deleting or generating anything.
        If MsgBox("This will delete all the existing certificate generated from 26Q for Quarter - " & cboQuarter.Text & vbCrLf & " of F.Y. " & frmAssesseeIndex.cboFY.Text & " And assign the Auto Certificate No. Freshly Do you want to continue ? (Yes/No)", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = vbYes Then

            ' The three detail tables are cleared before TDS_Form16A because their deletes choose
            ' rows through a subquery on TDS_Form16A's 26Q certificates; once the master rows are
            ' gone that subquery would match nothing and the detail rows would stay.
            strSQL = "Delete From TDS_Form16A_PaymentSummary  " & _
                    "Where AssesseeNo =" & lblAssesseeNo.Text & _
                    " And AY ='" & txtAY.Text & "'" & _
                    " And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "' " & _
                    "And CertificateID IN (Select CertificateID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & _
                    " And AY ='" & txtAY.Text & "'" & _
                    " And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "'" & _
                    " And CertificateGeneratedFrom = '26Q' )"


            ' Only the first Delete From is turned into Select * From, which leaves the subquery's
            ' own Select untouched, so the snapshot holds exactly the rows the following delete
            ' removes; it has to run before RunSql to see them.
            dtOldSummary = GetTable(Replace(strSQL, "Delete From", "Select * From", 1, 1))
            Call RunSql(strSQL)

            strSQL = "Delete From TDS_Form16A_AnnexureI  " & _
                    "Where AssesseeNo =" & lblAssesseeNo.Text & _
                    " And AY ='" & txtAY.Text & "'" & _
                    " And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "' " & _
                    "And CertificateID IN (Select CertificateID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & _
                    " And AY ='" & txtAY.Text & "'" & _
                    " And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "'" & _
                    " And CertificateGeneratedFrom = '26Q' )"

            dtOldAnnexureI = GetTable(Replace(strSQL, "Delete From", "Select * From", 1, 1))
            Call RunSql(strSQL)

            strSQL = "Delete From TDS_Form16A_AnnexureII  " & _
                    "Where AssesseeNo =" & lblAssesseeNo.Text & _
                    " And AY ='" & txtAY.Text & "'" & _
                    " And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "' " & _
                    "And CertificateID IN (Select CertificateID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & _
                    " And AY ='" & txtAY.Text & "'" & _
                    " And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "'" & _
                    " And CertificateGeneratedFrom = '26Q' )"

            dtOldAnnexureII = GetTable(Replace(strSQL, "Delete From", "Select * From", 1, 1))
            Call RunSql(strSQL)

            ' The master rows go last; the snapshot of this step sets dtOld16A, which is the value
            ' RestoreDeletedCertificates checks before writing anything back.
            strSQL = "Delete From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & _
                    " And AY ='" & txtAY.Text & "'" & _
                    " And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "'" & _
                    " And CertificateGeneratedFrom = '26Q'"


            dtOld16A = GetTable(Replace(strSQL, "Delete From", "Select * From", 1, 1))
            Call RunSql(strSQL)


            'find the last certificate ID used

            strSQL = "Select Max(CertificateID)as MaxID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY = '" & txtAY.Text & "'"

            ' Both branches read the single aggregate row; a NULL maximum, as when no certificates
            ' remain for the year, or no row at all gives 0, so numbering then starts at 1.
            If blnIsMySql = False Then


                Dim rsMax As SqlClient.SqlDataReader
                rsMax = GetReader(strSQL)
                If rsMax.Read Then
                    CID = Val(IIf(IsDBNull(rsMax.Item("MaxID")), 0, rsMax.Item("MaxID")))
                Else
                    CID = 0
                End If

                ' The reader is closed before the next query so only one reader is open at a time.
                rsMax.Close()

            Else

                Dim rsMax As MySqlDataReader
                rsMax = GetReaderMysql(strSQL)
                If rsMax.Read Then
                    CID = Val(IIf(IsDBNull(rsMax.Item("MaxID")), 0, rsMax.Item("MaxID")))
                Else
                    CID = 0
                End If

                rsMax.Close()

            End If


            Dim tblT As DataTable, tblC As DataTable, tblC1 As DataTable, tblC2 As DataTable
            Dim rsC As DataRow, rsT As DataRow, rsC1 As DataRow, rsC2 As DataRow

            tblT = New DataTable
            ' strSQL1 to strSQL4 are kept because UpdateDataSet later saves each table through the
            ' same select that loaded it.
            strSQL1 = "Select * From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & _
                            " And AY ='" & txtAY.Text & "'" & _
                            " And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "'" & _
                            " And CertificateGeneratedFrom = '26Q'"

            DataGateway.CheckDatabaseConnection()

            ' After the delete this select returns no rows; it supplies tblT with the columns of
            ' TDS_Form16A for the rows built below.
            tblT = GetTable(strSQL1)

            tblC = New DataTable
            ' The detail selects are not limited to 26Q certificates, so the quarter's rows from
            ' other sources load as well and the new 26Q rows are added beside them.
            strSQL2 = "Select * From TDS_Form16A_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & _
                            " And AY ='" & txtAY.Text & "'" & _
                            " And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "'"

            tblC = GetTable(strSQL2)

            tblC1 = New DataTable
            strSQL3 = "Select * From TDS_Form16A_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & _
                            " And AY ='" & txtAY.Text & "'" & _
                            " And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "'"

            tblC1 = GetTable(strSQL3)


            tblC2 = New DataTable
            strSQL4 = "Select * From TDS_Form16A_AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & _
                            " And AY ='" & txtAY.Text & "'" & _
                            " And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "'"

            tblC2 = GetTable(strSQL4)


            ' Get all Challan Date from Challan Serial No of 24G AND DDOS from 26Q

            Dim tblD As DataTable, rsD As DataRow


            Dim ans As Integer
            ' Val of the reply decides the return: 2 picks Revised, and any other reply, including
            ' an empty one or Cancel, picks Original. The choice fills the ReturnType filter of
            ' every query below, including the challan joins.
            ans = Val(InputBox("Enter 1 for generating Certificate from Original Return and Enter 2 for Generating Certificate from Revised Return", "TaxPro"))
            Dim blnRevised As Boolean
            If ans = 2 Then ' Revised 
                blnRevised = True
            Else
                blnRevised = False
            End If


            If blnIsMySql = False Then

                ' Distinct name and PAN pairs with a usable PAN, leaving out rows marked Delete (a
                ' NULL UpdationMode counts as empty) and ordered by PAN so all names of one PAN
                ' are adjacent.
                strSQL = "Select Distinct DudecteeName, DudecteePAN From " & tblSource & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  AND DudecteePAN" & _
                            " Not IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')  And isnull(UpdationMode,'') Not IN ('Delete') " & _
                            " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' Order By DudecteePAN"

            Else

                ' The MySQL text differs only in using ifnull where SQL Server uses isnull.
                strSQL = "Select Distinct DudecteeName, DudecteePAN From " & tblSource & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  AND DudecteePAN" & _
                            " Not IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')  And ifnull(UpdationMode,'') Not IN ('Delete') " & _
                            " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' Order By DudecteePAN"

            End If

            DataGateway.CheckDatabaseConnection()
            tblD = New DataTable

            tblD = GetTable(strSQL)

            ' intC counts the rows of the pass from 1; on the first row it clears intTempID so the
            ' first PAN always opens a certificate.
            Dim intC As Long = 1
            Dim MaxR As Long = 0

            ' One iteration per name-and-PAN pair; a PAN listed under two names still yields one
            ' certificate, carrying the first name met for it.
            For m As Long = 0 To tblD.Rows.Count - 1

                rsD = tblD.Rows(m)

                ' DoEvents lets the form repaint and respond during a long run.
                System.Windows.Forms.Application.DoEvents()

                ' Name and PAN are trimmed here, so the PAN compared with strTempPAN and placed in
                ' the queries has no surrounding spaces.
                strDeducteeName = Trim(IIf(IsDBNull(rsD.Item("DudecteeName")), "", rsD.Item("DudecteeName")))
                Dim strDeducteePAN As String = Trim(IIf(IsDBNull(rsD.Item("DudecteePAN")), "", rsD.Item("DudecteePAN")))

                ' A PAN different from the last one raises CID. Example: after a maximum of 40,
                ' the pairs (N1, P1), (N2, P1), (N3, P2) give CID 41, 41, 42; the second pair
                ' equals intTempID and is skipped.
                If strDeducteePAN <> strTempPAN Then
                    CID += 1
                    If intC = 1 Then
                        'temp fix
                        intTempID = -1
                    End If

                End If


                ' Only the first row carrying a new CID builds a certificate and its detail rows,
                ' and records its name, PAN and ID for the rows that follow.
                If CID <> intTempID Then
                    intTempID = CID
                    strTempName = strDeducteeName
                    strTempPAN = strDeducteePAN

                    rsT = tblT.NewRow

                    rsT.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    rsT.Item("AY") = txtAY.Text
                    rsT.Item("CertificateID") = CID
                    AutoCertificateNumber += 1
                    rsT.Item("AutoCertificateNumber") = AutoCertificateNumber
                    ' txtCertificateNo.Text is stored as typed on every certificate of the run;
                    ' the number that differs per certificate is AutoCertificateNumber.
                    rsT.Item("CertificateNumber") = txtCertificateNo.Text
                    rsT.Item("CertificateStatus") = "Prepared"
                    ' The 26Q source is what the deletes at the start of the next run select on,
                    ' so these certificates are replaced when the quarter is generated again.
                    rsT.Item("CertificateGeneratedFrom") = "26Q"
                    rsT.Item("GenerationType") = "Bulk"
                    rsT.Item("MonthlyCertificate") = 0
                    rsT.Item("AsPerName") = 0
                    rsT.Item("AsPerPAN") = 0
                    rsT.Item("DeducteeName") = strDeducteeName

                    ' The address is built only for a ten-character PAN found in tblPAN, joining
                    ' Address1, Address2, Address3 and Pin with commas and skipping NULL or empty
                    ' parts. Example: parts A1, empty, A3 and pin P give A1, A3, Pin: P; a pin
                    ' with no other part gives Pin : P.
                    AddDeducteeAddress = ""
                    If Len(strDeducteePAN) = 10 And UCase(strDeducteePAN) <> "PANAPPLIED" And UCase(strDeducteePAN) <> "PANINVALID" And UCase(strDeducteePAN) <> "PANNOTAVBL" Then
                        ' tblPAN.Select is repeated for every part, always with the same PAN1
                        ' value, so all parts come from the first matching row.
                        If tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'").Length > 0 Then

                            If IIf(IsDBNull(tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address1")), "", tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address1")) <> "" Then
                                AddDeducteeAddress = IIf(IsDBNull(tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address1")), "", tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address1"))

                            End If

                            If IIf(IsDBNull(tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address2")), "", tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address2")) <> "" Then
                                If AddDeducteeAddress = "" Then
                                    AddDeducteeAddress = IIf(IsDBNull(tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address2")), "", tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address2"))

                                Else
                                    AddDeducteeAddress &= ", " & IIf(IsDBNull(tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address2")), "", tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address2"))

                                End If

                            End If

                            If IIf(IsDBNull(tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address3")), "", tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address3")) <> "" Then
                                If AddDeducteeAddress = "" Then
                                    AddDeducteeAddress = IIf(IsDBNull(tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address3")), "", tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address3"))

                                Else
                                    AddDeducteeAddress &= ", " & IIf(IsDBNull(tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address3")), "", tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address3"))

                                End If

                            End If

                            If IIf(IsDBNull(tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("PIN")), "", tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("PIN")) <> "" Then
                                If AddDeducteeAddress = "" Then
                                    AddDeducteeAddress = "Pin : " & IIf(IsDBNull(tblPAN.Select("PAN1= '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("PIN")), "", tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("PIN"))

                                Else
                                    AddDeducteeAddress &= ", Pin: " & IIf(IsDBNull(tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("PIN")), "", tblPAN.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("PIN"))

                                End If

                            End If

                        End If
                    Else
                        ' A PAN that is not ten characters long gets an empty address.
                        AddDeducteeAddress = ""

                    End If

                    rsT.Item("DeducteeAddress") = AddDeducteeAddress
                    rsT.Item("DeducteePAN") = strDeducteePAN


                    rsT.Item("PeriodFrom") = mskPeriodFrom.Text
                    rsT.Item("PeriodTo") = mskPeriodTo.Text


                    ' The quarter must match the Quarter-n form used by the deletes, or a later
                    ' run would leave these rows in place.
                    rsT.Item("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                    rsT.Item("ReceiptNumber") = txtReceiptNumber.Text

                    Dim rsT1 As SqlClient.SqlDataReader, rsT2 As MySqlDataReader

                    ' Totals of deducted and deposited tax over all of this PAN's undeleted rows
                    ' of the chosen return in the quarter. An aggregate query returns one row even
                    ' with no match, and its NULL sums become 0; the amount in words is taken from
                    ' the deducted total.
                    If blnIsMySql = False Then
                        Dim TDS, STAX As Double

                        ' Single quotes in the PAN are doubled so the quoted literal stays intact.
                        strSQL = "Select Sum(TotalTaxDeducted)as TotalTaxDeducted, sum(TotalTaxDeposited) As TotalTaxDeposited From " & tblSource & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And isnull(UpdationMode,'') <> 'Delete'" & _
                        " And DudecteePAN = '" & Replace(strDeducteePAN, "'", "''") & "'"

                        rsT1 = GetReader(strSQL)

                        If rsT1.Read Then

                            rsT.Item("TotalTaxDeducted") = Val(IIf(IsDBNull(rsT1.Item("TotalTaxDeducted")), 0, rsT1.Item("TotalTaxDeducted")))
                            rsT.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsT1.Item("TotalTaxDeposited")), 0, rsT1.Item("TotalTaxDeposited")))

                            rsT.Item("AmtToWord") = TaxPro_TDS.AmtToWords(Val(IIf(IsDBNull(rsT1.Item("TotalTaxDeducted")), 0, rsT1.Item("TotalTaxDeducted"))))
                        End If

                        rsT1.Close()

                    Else

                        ' The MySQL branch builds the same totals with ifnull in place of isnull.
                        strSQL = "Select Sum(TotalTaxDeducted)as TotalTaxDeducted, sum(TotalTaxDeposited) As TotalTaxDeposited From " & tblSource & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And ifnull(UpdationMode,'') <> 'Delete'" & _
                       " And DudecteePAN = '" & Replace(strDeducteePAN, "'", "''") & "'"

                        rsT2 = GetReaderMysql(strSQL)

                        If rsT2.Read Then

                            rsT.Item("TotalTaxDeducted") = Val(IIf(IsDBNull(rsT2.Item("TotalTaxDeducted")), 0, rsT2.Item("TotalTaxDeducted")))
                            rsT.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsT2.Item("TotalTaxDeposited")), 0, rsT2.Item("TotalTaxDeposited")))

                            rsT.Item("AmtToWord") = TaxPro_TDS.AmtToWords(Val(IIf(IsDBNull(rsT2.Item("TotalTaxDeducted")), 0, rsT2.Item("TotalTaxDeducted"))))
                        End If

                        rsT2.Close()

                    End If


                    ' Place and date come from the form, the same for every certificate of the
                    ' run.
                    rsT.Item("FormPlace") = txtPlace.Text
                    rsT.Item("FormDate") = mskDate.Text


                    ' The master row is added before its detail rows; all of them carry the same
                    ' CID as CertificateID.
                    tblT.Rows.Add(rsT)

                    If blnIsMySql = False Then

                        ' One payment-summary row per undeleted transaction of this PAN. The left
                        ' join to the challans keeps transactions whose challan is not found, so a
                        ' missing challan does not drop a payment from the summary.
                        strSQL = "Select A.AmountOfPayment, A.SectionCode , A.DateOfCredit From " & tblSource & " A Left Join " & _
                                    " (Select AssesseeNo, ReturnType, SrNo From " & tblChallanSource & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " & _
                                    " ) B on A.AssesseeNo = B.AssesseeNo And A.ReturnType = B.ReturnType" & _
                                    " And A.ChallanRowNo = B.SrNo" &
                                    " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                                    " And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And DudecteePAN = '" & Replace(strDeducteePAN, "'", "''") & "'" &
                                     " And isnull(A.UpdationMode ,'') Not IN ('Delete') "

                        Dim rsNew1 As SqlClient.SqlDataReader = GetReader(strSQL)
                        While rsNew1.Read

                            System.Windows.Forms.Application.DoEvents()

                            rsC = tblC.NewRow

                            rsC.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rsC.Item("AY") = txtAY.Text
                            rsC.Item("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                            rsC.Item("CertificateID") = CID
                            rsC.Item("AmountPaid") = Val(IIf(IsDBNull(rsNew1.Item("AmountOfPayment")), 0, rsNew1.Item("AmountOfPayment")))
                            Dim strT7 As String = ""
                            ' The section code is cut at the first hyphen and trimmed, so 194C -
                            ' Payment becomes 194C, and that short code is passed to
                            ' SectionDescription for the nature of payment; a code without a
                            ' hyphen is kept whole and an empty code stays empty.
                            strT7 = IIf(IsDBNull(rsNew1.Item("SectionCode")), "", rsNew1.Item("SectionCode"))
                            If strT7 <> "" Then
                                Dim words As String() = Split(strT7, "-")
                                strT7 = Trim(words(0))
                            End If
                            rsC.Item("SectionCode") = strT7


                            rsC.Item("NatureOfPayment") = SectionDescription(strT7)
                            ' A NULL date of credit is stored as an empty string.
                            rsC.Item("DateOfPayment") = IIf(IsDBNull(rsNew1.Item("DateOfCredit")), "", rsNew1.Item("DateOfCredit"))

                            tblC.Rows.Add(rsC)

                        End While

                        rsNew1.Close()

                    Else

                        ' The MySQL payment-summary query mirrors the one above, with ifnull in
                        ' the UpdationMode test.
                        strSQL = "Select A.AmountOfPayment, A.SectionCode , A.DateOfCredit From " & tblSource & " A Left Join " & _
                                   " (Select AssesseeNo, ReturnType, SrNo From " & tblChallanSource & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " & _
                                   " ) B on A.AssesseeNo = B.AssesseeNo And A.ReturnType = B.ReturnType" & _
                                   " And A.ChallanRowNo = B.SrNo" &
                                   " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                                   " And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And DudecteePAN = '" & Replace(strDeducteePAN, "'", "''") & "'" &
                                    " And ifnull(A.UpdationMode ,'') Not IN ('Delete') "

                        Dim rsNew2 As MySqlDataReader = GetReaderMysql(strSQL)
                        While rsNew2.Read

                            System.Windows.Forms.Application.DoEvents()

                            rsC = tblC.NewRow

                            rsC.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rsC.Item("AY") = txtAY.Text
                            rsC.Item("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                            rsC.Item("CertificateID") = CID
                            rsC.Item("AmountPaid") = Val(IIf(IsDBNull(rsNew2.Item("AmountOfPayment")), 0, rsNew2.Item("AmountOfPayment")))
                            Dim strT7 As String = ""
                            strT7 = IIf(IsDBNull(rsNew2.Item("SectionCode")), "", rsNew2.Item("SectionCode"))
                            If strT7 <> "" Then
                                Dim words As String() = Split(strT7, "-")
                                strT7 = Trim(words(0))
                            End If
                            rsC.Item("SectionCode") = strT7


                            rsC.Item("NatureOfPayment") = SectionDescription(strT7)
                            rsC.Item("DateOfPayment") = IIf(IsDBNull(rsNew2.Item("DateOfCredit")), "", rsNew2.Item("DateOfCredit"))

                            tblC.Rows.Add(rsC)

                        End While

                        rsNew2.Close()


                    End If

                    If blnIsMySql = False Then

                        strSQL = "Select A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited  From " & tblSource & " A Left Join " & _
                             " (Select AssesseeNo, ReturnType, SrNo, BankBranchCodeReceiptNo, DateOfChallan, ChallanDDOSNo From " & tblChallanSource & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  And Upper( Left(ModeOfDeposit,1) ) = 'B' ) B" & _
                             " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text & " And Isnull( A.UpdationMode,'') Not IN ('Delete') " & _
                             " And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And DudecteePAN = '" & Replace(strDeducteePAN, "'", "''") & "' " & _
                             "Group By A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo"

                        Dim rsNew As SqlClient.SqlDataReader = GetReader(strSQL)

                        While rsNew.Read

                            If IIf(IsDBNull(rsNew.Item("DateOfChallan")), "", rsNew.Item("DateOfChallan")) <> "" Then

                                rsC1 = tblC1.NewRow

                                rsC1.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rsC1.Item("AY") = txtAY.Text
                                rsC1.Item("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                                rsC1.Item("CertificateID") = CID
                                rsC1.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsNew.Item("TotalTaxDeposited")), 0, rsNew.Item("TotalTaxDeposited")))

                                ' For this annexure the BSR column goes to ReceiptNoOf24G and the
                                ' challan number to DDOSequenceNo.
                                rsC1.Item("ReceiptNoOf24G") = IIf(IsDBNull(rsNew.Item("BankBranchCodeReceiptNo")), "", rsNew.Item("BankBranchCodeReceiptNo"))
                                rsC1.Item("DDOSequenceNo") = IIf(IsDBNull(rsNew.Item("ChallanDDOSNo")), "", rsNew.Item("ChallanDDOSNo"))
                                rsC1.Item("DateOfDeposit") = IIf(IsDBNull(rsNew.Item("DateOfChallan")), "__/__/____", rsNew.Item("DateOfChallan"))

                                tblC1.Rows.Add(rsC1)
                            End If
                        End While

                        rsNew.Close()

                    Else

                        strSQL = "Select A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited  From " & tblSource & " A Left Join " & _
                             " (Select AssesseeNo, ReturnType, SrNo, BankBranchCodeReceiptNo, DateOfChallan, ChallanDDOSNo From " & tblChallanSource & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  And Upper( Left(ModeOfDeposit,1) ) = 'B' ) B" & _
                             " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text & " And Ifnull( A.UpdationMode,'') Not IN ('Delete') " & _
                             " And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And DudecteePAN = '" & Replace(strDeducteePAN, "'", "''") & "' " & _
                             "Group By A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo"

                        Dim rsNew As MySqlDataReader = GetReaderMysql(strSQL)

                        While rsNew.Read

                            If IIf(IsDBNull(rsNew.Item("DateOfChallan")), "", rsNew.Item("DateOfChallan")) <> "" Then

                                rsC1 = tblC1.NewRow

                                rsC1.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rsC1.Item("AY") = txtAY.Text
                                rsC1.Item("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                                rsC1.Item("CertificateID") = CID
                                rsC1.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsNew.Item("TotalTaxDeposited")), 0, rsNew.Item("TotalTaxDeposited")))

                                rsC1.Item("ReceiptNoOf24G") = IIf(IsDBNull(rsNew.Item("BankBranchCodeReceiptNo")), "", rsNew.Item("BankBranchCodeReceiptNo"))
                                rsC1.Item("DDOSequenceNo") = IIf(IsDBNull(rsNew.Item("ChallanDDOSNo")), "", rsNew.Item("ChallanDDOSNo"))
                                rsC1.Item("DateOfDeposit") = IIf(IsDBNull(rsNew.Item("DateOfChallan")), "__/__/____", rsNew.Item("DateOfChallan"))

                                tblC1.Rows.Add(rsC1)
                            End If
                        End While

                        rsNew.Close()

                    End If

                    If blnIsMySql = False Then

                        ' Annexure II rows use the same grouping but join only challans whose mode
                        ' begins with C, is NULL or is empty; a challan therefore lands in at most
                        ' one annexure, and one whose mode begins with another letter lands in
                        ' neither.
                        strSQL = "Select A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited  From " & tblSource & " A Left Join " & _
                           " (Select AssesseeNo,  ReturnType, SrNo, BankBranchCodeReceiptNo, DateOfChallan, ChallanDDOSNo From " & tblChallanSource & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " & _
                           " AND ( Upper(Left(ModeOfDeposit,1)) = 'C'" & _
                                 " or ModeOfDeposit IS NULL" & _
                                 " Or Upper(ModeOfDeposit) = '' )) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text & " And Isnull(A.UpdationMode,'') Not IN ('Delete') " & _
                           " And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And DudecteePAN = '" & Replace(strDeducteePAN, "'", "''") & "'" & _
                           " Group By A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo "

                        Dim rsNew As SqlClient.SqlDataReader = GetReader(strSQL)

                        While rsNew.Read

                            ' As for Annexure I, groups with no joined challan date are skipped.
                            If IIf(IsDBNull(rsNew.Item("DateOfChallan")), "", rsNew.Item("DateOfChallan")) <> "" Then

                                rsC2 = tblC2.NewRow

                                rsC2.Item("AssesseeNo") = lblAssesseeNo.Text
                                rsC2.Item("AY") = txtAY.Text
                                rsC2.Item("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                                rsC2.Item("CertificateID") = CID
                                rsC2.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsNew.Item("TotalTaxDeposited")), 0, rsNew.Item("TotalTaxDeposited")))

                                ' For this annexure the BSR column goes to BankBranchCode and the
                                ' challan number to ChallanSerialNo, and a NULL date is stored as
                                ' an empty string.
                                rsC2.Item("BankBranchCode") = IIf(IsDBNull(rsNew.Item("BankBranchCodeReceiptNo")), "", rsNew.Item("BankBranchCodeReceiptNo"))
                                rsC2.Item("DateOfDeposit") = IIf(IsDBNull(rsNew.Item("DateOfChallan")), "", rsNew.Item("DateOfChallan"))
                                rsC2.Item("ChallanSerialNo") = IIf(IsDBNull(rsNew.Item("ChallanDDOSNo")), "", rsNew.Item("ChallanDDOSNo"))
                                tblC2.Rows.Add(rsC2)

                            End If


                        End While


                        rsNew.Close()

                    Else

                        ' Same Annexure II query for MySQL, with Ifnull in the UpdationMode test.
                        strSQL = "Select A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited  From " & tblSource & " A Left Join " & _
                          " (Select AssesseeNo,  ReturnType, SrNo, BankBranchCodeReceiptNo, DateOfChallan, ChallanDDOSNo From " & tblChallanSource & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " & _
                          " AND ( Upper(Left(ModeOfDeposit,1)) = 'C'" & _
                                " or ModeOfDeposit IS NULL" & _
                                " Or Upper(ModeOfDeposit) = '' )) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text & " And Ifnull(A.UpdationMode,'') Not IN ('Delete') " & _
                          " And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And DudecteePAN = '" & Replace(strDeducteePAN, "'", "''") & "'" & _
                          " Group By A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo "

                        Dim rsNew As MySqlDataReader = GetReaderMysql(strSQL)

                        While rsNew.Read

                            If IIf(IsDBNull(rsNew.Item("DateOfChallan")), "", rsNew.Item("DateOfChallan")) <> "" Then

                                rsC2 = tblC2.NewRow

                                rsC2.Item("AssesseeNo") = lblAssesseeNo.Text
                                rsC2.Item("AY") = txtAY.Text
                                rsC2.Item("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                                rsC2.Item("CertificateID") = CID
                                rsC2.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsNew.Item("TotalTaxDeposited")), 0, rsNew.Item("TotalTaxDeposited")))

                                rsC2.Item("BankBranchCode") = IIf(IsDBNull(rsNew.Item("BankBranchCodeReceiptNo")), "", rsNew.Item("BankBranchCodeReceiptNo"))
                                rsC2.Item("DateOfDeposit") = IIf(IsDBNull(rsNew.Item("DateOfChallan")), "", rsNew.Item("DateOfChallan"))
                                rsC2.Item("ChallanSerialNo") = IIf(IsDBNull(rsNew.Item("ChallanDDOSNo")), "", rsNew.Item("ChallanDDOSNo"))
                                tblC2.Rows.Add(rsC2)

                            End If


                        End While


                        rsNew.Close()

                    End If

                End If

                ' intC grows on every row, skipped rows included, so only the very first row of
                ' the pass resets intTempID.
                intC += 1

            Next m


            '******* Without PAN

            If blnIsMySql = False Then

                ' Second pass: deductees whose PAN is empty or one of the three marker values,
                ' ordered by name so rows of one name are adjacent.
                strSQL = "Select Distinct DudecteeName, DudecteePAN From " & tblSource & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Isnull(UpdationMode,'') Not IN ('Delete') " & _
                              " AND DudecteePAN" & _
                        " IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Order By DudecteeName"

            Else

                strSQL = "Select Distinct DudecteeName, DudecteePAN From " & tblSource & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Ifnull(UpdationMode,'') Not IN ('Delete') " & _
                          " AND DudecteePAN" & _
                    " IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Order By DudecteeName"


            End If


            Dim tblD1 As DataTable, rsD1 As DataRow
            tblD1 = New DataTable
            DataGateway.CheckDatabaseConnection()
            tblD1 = GetTable(strSQL)

            ' Resetting intC makes the first no-PAN row always raise CID, even when its name
            ' equals the last PAN certificate's name still held in strTempName.
            intC = 1

            For m As Long = 0 To tblD1.Rows.Count - 1

                rsD1 = tblD1.Rows(m)

                ' The name is used here exactly as stored, without the trim applied in the PAN
                ' pass.
                strDeducteeName = IIf(IsDBNull(rsD1.Item("DudecteeName")), "", rsD1.Item("DudecteeName"))
                Dim strDeducteePAN As String = IIf(IsDBNull(rsD1.Item("DudecteePAN")), "", rsD1.Item("DudecteePAN"))

                ' A new name raises CID; the same name appearing with different marker PANs, such
                ' as an empty PAN and another marker, keeps the same CID, so those rows share one
                ' certificate that records the first PAN value met.
                If strTempName <> strDeducteeName Or intC = 1 Then
                    CID += 1
                    If intC = 1 Then
                        'temp fix
                        intTempID = -1
                    End If

                End If


                If CID <> intTempID Then
                    intTempID = CID
                    strTempName = strDeducteeName
                    strTempPAN = strDeducteePAN

                    rsT = tblT.NewRow

                    rsT.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    rsT.Item("AY") = txtAY.Text
                    rsT.Item("CertificateID") = CID
                    AutoCertificateNumber += 1
                    rsT.Item("AutoCertificateNumber") = AutoCertificateNumber
                    rsT.Item("CertificateNumber") = txtCertificateNo.Text
                    rsT.Item("CertificateStatus") = "Prepared"
                    rsT.Item("CertificateGeneratedFrom") = "26Q"
                    rsT.Item("GenerationType") = "Bulk"
                    rsT.Item("MonthlyCertificate") = 0
                    rsT.Item("AsPerName") = 0
                    rsT.Item("AsPerPAN") = 0
                    rsT.Item("DeducteeName") = strDeducteeName

                    ' No-PAN certificates always get an empty address, since tblPAN can only be
                    ' searched by PAN.
                    AddDeducteeAddress = ""

                    rsT.Item("DeducteeAddress") = AddDeducteeAddress
                    rsT.Item("DeducteePAN") = strDeducteePAN


                    rsT.Item("PeriodFrom") = mskPeriodFrom.Text
                    rsT.Item("PeriodTo") = mskPeriodTo.Text
                    rsT.Item("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                    rsT.Item("ReceiptNumber") = txtReceiptNumber.Text

                    If blnIsMySql = False Then

                        Dim rsNew1 As SqlClient.SqlDataReader

                        Dim TDS, STAX As Double

                        ' The totals cover every row of this name with any marker PAN, so they
                        ' match all the rows merged into the certificate.
                        strSQL = "Select Sum(TotalTaxDeducted)as TotalTaxDeducted, sum(TotalTaxDeposited) As TotalTaxDeposited From " & tblSource & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & _
                           " And DudecteeName = '" & Replace(strDeducteeName, "'", "''") & "' AND DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')"

                        rsNew1 = GetReader(strSQL)

                        If rsNew1.Read Then

                            rsT.Item("TotalTaxDeducted") = Val(IIf(IsDBNull(rsNew1.Item("TotalTaxDeducted")), 0, rsNew1.Item("TotalTaxDeducted")))
                            rsT.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsNew1.Item("TotalTaxDeposited")), 0, rsNew1.Item("TotalTaxDeposited")))

                            rsT.Item("AmtToWord") = TaxPro_TDS.AmtToWords(Val(IIf(IsDBNull(rsNew1.Item("TotalTaxDeducted")), 0, rsNew1.Item("TotalTaxDeducted"))))
                        End If

                        rsNew1.Close()

                    Else

                        Dim rsNew2 As MySqlDataReader

                        Dim TDS, STAX As Double

                        strSQL = "Select Sum(TotalTaxDeducted)as TotalTaxDeducted, sum(TotalTaxDeposited) As TotalTaxDeposited From " & tblSource & " T  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Ifnull(UpdationMode,'') <> 'Delete'" & _
                            " And DudecteeName = '" & Replace(strDeducteeName, "'", "''") & "' AND DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')"

                        rsNew2 = GetReaderMysql(strSQL)

                        If rsNew2.Read Then

                            rsT.Item("TotalTaxDeducted") = Val(IIf(IsDBNull(rsNew2.Item("TotalTaxDeducted")), 0, rsNew2.Item("TotalTaxDeducted")))
                            rsT.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsNew2.Item("TotalTaxDeposited")), 0, rsNew2.Item("TotalTaxDeposited")))

                            rsT.Item("AmtToWord") = TaxPro_TDS.AmtToWords(Val(IIf(IsDBNull(rsNew2.Item("TotalTaxDeducted")), 0, rsNew2.Item("TotalTaxDeducted"))))
                        End If

                        rsNew2.Close()

                    End If


                    rsT.Item("FormPlace") = txtPlace.Text
                    rsT.Item("FormDate") = mskDate.Text


                    tblT.Rows.Add(rsT)

                    If blnIsMySql = False Then


                        ' Payment-summary rows for this name and the marker PANs, one per
                        ' undeleted transaction, again through a left join that keeps transactions
                        ' with no matching challan.
                        strSQL = "Select A.AmountOfPayment, Right(A.SectionCode,3)as SectionCode, A.DateOfCredit From " & tblSource & " A Left Join " & _
                                    " (Select AssesseeNo, ReturnType, SrNo From " & tblChallanSource & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " & _
                                    " ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType" & _
                                    " And A.ChallanRowNo = B.SrNo" &
                                    " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                                    " And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And DudecteeName = '" & Replace(strDeducteeName, "'", "''") & "' AND DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" &
                                     " And Isnull(A.UpdationMode,'') Not IN ('Delete') "


                        Dim rsNew1 As SqlClient.SqlDataReader
                        rsNew1 = GetReader(strSQL)


                        While rsNew1.Read

                            rsC = tblC.NewRow

                            rsC.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rsC.Item("AY") = txtAY.Text
                            rsC.Item("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                            rsC.Item("CertificateID") = CID
                            rsC.Item("AmountPaid") = Val(IIf(IsDBNull(rsNew1.Item("AmountOfPayment")), 0, rsNew1.Item("AmountOfPayment")))
                            Dim strT7 As String = ""
                            strT7 = IIf(IsDBNull(rsNew1.Item("SectionCode")), "", rsNew1.Item("SectionCode"))
                            If strT7 <> "" Then
                                Dim words As String() = Split(strT7, "-")
                                strT7 = Trim(words(0))
                            End If
                            rsC.Item("SectionCode") = strT7

                            ' As in the PAN pass, the code before the first hyphen selects the
                            ' nature of payment through SectionDescription.
                            rsC.Item("NatureOfPayment") = SectionDescription(strT7)
                            rsC.Item("DateOfPayment") = IIf(IsDBNull(rsNew1.Item("DateOfCredit")), "", rsNew1.Item("DateOfCredit"))

                            tblC.Rows.Add(rsC)

                        End While
                        rsNew1.Close()


                    Else

                        ' The MySQL variant of the same payment-summary query, with Ifnull in the
                        ' UpdationMode test.
                        strSQL = "Select A.AmountOfPayment, Right(A.SectionCode,3)as SectionCode, A.DateOfCredit From " & tblSource & " A Left Join " & _
                                   " (Select AssesseeNo, ReturnType, SrNo From " & tblChallanSource & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " & _
                                   " ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType" & _
                                   " And A.ChallanRowNo = B.SrNo" &
                                   " Where A.AssesseeNo =" & lblAssesseeNo.Text & _
                                   " And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And DudecteeName = '" & Replace(strDeducteeName, "'", "''") & "' AND DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')" &
                                    " And Ifnull(A.UpdationMode,'') Not IN ('Delete') "


                        Dim rsNew2 As MySqlDataReader
                        rsNew2 = GetReaderMysql(strSQL)


                        While rsNew2.Read

                            rsC = tblC.NewRow

                            rsC.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rsC.Item("AY") = txtAY.Text
                            rsC.Item("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                            rsC.Item("CertificateID") = CID
                            rsC.Item("AmountPaid") = Val(IIf(IsDBNull(rsNew2.Item("AmountOfPayment")), 0, rsNew2.Item("AmountOfPayment")))
                            Dim strT7 As String = ""
                            strT7 = IIf(IsDBNull(rsNew2.Item("SectionCode")), "", rsNew2.Item("SectionCode"))
                            If strT7 <> "" Then
                                Dim words As String() = Split(strT7, "-")
                                strT7 = Trim(words(0))
                            End If
                            rsC.Item("SectionCode") = strT7

                            rsC.Item("NatureOfPayment") = SectionDescription(strT7)
                            rsC.Item("DateOfPayment") = IIf(IsDBNull(rsNew2.Item("DateOfCredit")), "", rsNew2.Item("DateOfCredit"))

                            tblC.Rows.Add(rsC)

                        End While
                        rsNew2.Close()

                    End If


                    '24g cash table

                    If blnIsMySql = False Then

                        strSQL = "Select A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited  From " & tblSource & " A Left Join " & _
                              " (Select AssesseeNo,  ReturnType, SrNo, BankBranchCodeReceiptNo, DateOfChallan, ChallanDDOSNo From " & tblChallanSource & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  And Upper( Left(ModeOfDeposit,1) ) = 'B' ) B" & _
                              " on A.AssesseeNo = B.AssesseeNo And  A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text & " And Isnull( A.UpdationMode,'') Not IN ('Delete') " & _
                              " And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And RTrim(LTrim(DudecteeName)) = '" & Replace(strDeducteeName, "'", "''") & "' AND DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') " & _
                              "Group By A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo"

                        Dim rsNew As SqlClient.SqlDataReader
                        rsNew = GetReader(strSQL)


                        While rsNew.Read

                            ' Groups without a joined challan date are skipped, so only matched
                            ' B-mode challans give rows.
                            If IIf(IsDBNull(rsNew.Item("DateOfChallan")), "", rsNew.Item("DateOfChallan")) <> "" Then

                                rsC1 = tblC1.NewRow

                                rsC1.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rsC1.Item("AY") = txtAY.Text
                                rsC1.Item("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                                rsC1.Item("CertificateID") = CID
                                rsC1.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsNew.Item("TotalTaxDeposited")), 0, rsNew.Item("TotalTaxDeposited")))

                                rsC1.Item("ReceiptNoOf24G") = IIf(IsDBNull(rsNew.Item("BankBranchCodeReceiptNo")), "", rsNew.Item("BankBranchCodeReceiptNo"))
                                rsC1.Item("DDOSequenceNo") = IIf(IsDBNull(rsNew.Item("ChallanDDOSNo")), "", rsNew.Item("ChallanDDOSNo"))
                                rsC1.Item("DateOfDeposit") = IIf(IsDBNull(rsNew.Item("DateOfChallan")), "__/__/____", rsNew.Item("DateOfChallan"))


                                tblC1.Rows.Add(rsC1)
                            End If

                        End While

                        rsNew.Close()

                    Else

                        strSQL = "Select A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited  From " & tblSource & " A Left Join " & _
                                                  " (Select AssesseeNo,  ReturnType, SrNo, BankBranchCodeReceiptNo, DateOfChallan, ChallanDDOSNo From " & tblChallanSource & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  And Upper( Left(ModeOfDeposit,1) ) = 'B' ) B" & _
                                                  " on A.AssesseeNo = B.AssesseeNo And  A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text & " And Ifnull( A.UpdationMode,'') Not IN ('Delete') " & _
                                                  " And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And RTrim(LTrim(DudecteeName)) = '" & Replace(strDeducteeName, "'", "''") & "' AND DudecteePAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') " & _
                                                  "Group By A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo"

                        Dim rsNew2 As MySqlDataReader
                        rsNew2 = GetReaderMysql(strSQL)


                        While rsNew2.Read

                            If IIf(IsDBNull(rsNew2.Item("DateOfChallan")), "", rsNew2.Item("DateOfChallan")) <> "" Then

                                rsC1 = tblC1.NewRow

                                rsC1.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rsC1.Item("AY") = txtAY.Text
                                rsC1.Item("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                                rsC1.Item("CertificateID") = CID
                                rsC1.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsNew2.Item("TotalTaxDeposited")), 0, rsNew2.Item("TotalTaxDeposited")))

                                rsC1.Item("ReceiptNoOf24G") = IIf(IsDBNull(rsNew2.Item("BankBranchCodeReceiptNo")), "", rsNew2.Item("BankBranchCodeReceiptNo"))
                                rsC1.Item("DDOSequenceNo") = IIf(IsDBNull(rsNew2.Item("ChallanDDOSNo")), "", rsNew2.Item("ChallanDDOSNo"))
                                rsC1.Item("DateOfDeposit") = IIf(IsDBNull(rsNew2.Item("DateOfChallan")), "__/__/____", rsNew2.Item("DateOfChallan"))


                                tblC1.Rows.Add(rsC1)
                            End If

                        End While

                        rsNew2.Close()


                    End If


                    If blnIsMySql = False Then

                        ' Annexure II rows for this name, from challans whose mode begins with C,
                        ' is NULL or is empty, grouped by challan row with deposits summed.
                        strSQL = "Select A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited  From " & tblSource & " A Left Join " & _
                            " (Select AssesseeNo, BankBranchCodeReceiptNo, DateOfChallan, SrNo,ReturnType, ChallanDDOSNo From " & tblChallanSource & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " & _
                            " And ( Upper( Left(ModeOfDeposit,1) ) = 'C' Or ModeOfDeposit IS NULL or Upper( ModeOfDeposit ) = ''  )) B" & _
                            " on A.AssesseeNo = B.AssesseeNo and  A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text & " And Isnull(A.UpdationMode,'') Not IN ('Delete') " & _
                            " And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And RTrim(LTrim(DudecteeName) )= '" & Replace(strDeducteeName, "'", "''") & "'" & _
                            " Group By A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo"


                        Dim rsNew As SqlClient.SqlDataReader

                        rsNew = GetReader(strSQL)


                        While rsNew.Read

                            ' Only groups with a joined challan date become Annexure II rows.
                            If IIf(IsDBNull(rsNew.Item("DateOfChallan")), "", rsNew.Item("DateOfChallan")) <> "" Then

                                rsC2 = tblC2.NewRow

                                rsC2.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rsC2.Item("AY") = txtAY.Text
                                rsC2.Item("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                                rsC2.Item("CertificateID") = CID
                                rsC2.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsNew.Item("TotalTaxDeposited")), 0, rsNew.Item("TotalTaxDeposited")))

                                rsC2.Item("BankBranchCode") = IIf(IsDBNull(rsNew.Item("BankBranchCodeReceiptNo")), "", rsNew.Item("BankBranchCodeReceiptNo"))
                                rsC2.Item("DateOfDeposit") = IIf(IsDBNull(rsNew.Item("DateOfChallan")), "", rsNew.Item("DateOfChallan"))
                                rsC2.Item("ChallanSerialNo") = IIf(IsDBNull(rsNew.Item("ChallanDDOSNo")), "", rsNew.Item("ChallanDDOSNo"))
                                tblC2.Rows.Add(rsC2)

                            End If


                        End While


                        rsNew.Close()

                    Else

                        ' The MySQL form of the Annexure II query, differing only in Ifnull.
                        strSQL = "Select A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited  From " & tblSource & " A Left Join " & _
                         " (Select AssesseeNo, BankBranchCodeReceiptNo, DateOfChallan, SrNo,ReturnType, ChallanDDOSNo From " & tblChallanSource & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' " & _
                         " And ( Upper( Left(ModeOfDeposit,1) ) = 'C' Or ModeOfDeposit IS NULL or Upper( ModeOfDeposit ) = ''  )) B" & _
                         " on A.AssesseeNo = B.AssesseeNo and  A.ReturnType = B.ReturnType And A.ChallanRowNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text & " And Ifnull(A.UpdationMode,'') Not IN ('Delete') " & _
                         " And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And RTrim(LTrim(DudecteeName) )= '" & Replace(strDeducteeName, "'", "''") & "'" & _
                         " Group By A.ChallanRowNo ,  B.BankBranchCodeReceiptNo, B.DateOfChallan , B.ChallanDDOSNo"


                        Dim rsNew As MySqlDataReader

                        rsNew = GetReaderMysql(strSQL)


                        While rsNew.Read

                            If IIf(IsDBNull(rsNew.Item("DateOfChallan")), "", rsNew.Item("DateOfChallan")) <> "" Then

                                rsC2 = tblC2.NewRow

                                rsC2.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                                rsC2.Item("AY") = txtAY.Text
                                rsC2.Item("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                                rsC2.Item("CertificateID") = CID
                                rsC2.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(rsNew.Item("TotalTaxDeposited")), 0, rsNew.Item("TotalTaxDeposited")))

                                rsC2.Item("BankBranchCode") = IIf(IsDBNull(rsNew.Item("BankBranchCodeReceiptNo")), "", rsNew.Item("BankBranchCodeReceiptNo"))
                                rsC2.Item("DateOfDeposit") = IIf(IsDBNull(rsNew.Item("DateOfChallan")), "", rsNew.Item("DateOfChallan"))
                                rsC2.Item("ChallanSerialNo") = IIf(IsDBNull(rsNew.Item("ChallanDDOSNo")), "", rsNew.Item("ChallanDDOSNo"))
                                tblC2.Rows.Add(rsC2)

                            End If


                        End While


                        rsNew.Close()


                    End If


                End If

                intC += 1

            Next m

            UpdateDataSet(strSQL1, tblT)
            UpdateDataSet(strSQL2, tblC)
            UpdateDataSet(strSQL3, tblC1)
            UpdateDataSet(strSQL4, tblC2)
            ' Clearing this snapshot once the save is done keeps CatchError from writing the old
            ' certificates back beside the new ones if the message or LoadSavedList fails.
            dtOld16A = Nothing

            MsgBox("Certificate Generated Successfully", vbInformation)
            ' Reloads the form's list so the newly generated certificates appear.
            LoadSavedList()

        Else
            GoTo EndProc

        End If
EndProc:
        Exit Sub

CatchError:
        ' The message carries Err.Description; the restore that follows acts only when the master
        ' snapshot is still set.
        MsgBox("Error at frmForm131_16A : GenerateFrom26Q " & vbCrLf & Err.Description, vbInformation)
        ' The certificates deleted above are put back, as the new ones were not saved.
        RestoreDeletedCertificates(dtOldSummary, dtOldAnnexureI, dtOldAnnexureII, dtOld16A)
        ' Resume EndProc clears the error state and leaves the method through Exit Sub.
        Resume EndProc

    End Sub

    ''' <summary>
    ''' Puts back the certificate rows a generation route read before its deletes. Nothing is done
    ''' when dtOld16A is Nothing: the deletes have not run, or the new certificates were saved.
    ''' </summary>
    Private Sub RestoreDeletedCertificates(ByVal dtOldSummary As DataTable, ByVal dtOldAnnexureI As DataTable, ByVal dtOldAnnexureII As DataTable, ByVal dtOld16A As DataTable)
        ' Only dtOld16A is tested, the snapshot taken just before the final delete; the other
        ' three snapshots are passed on as they are.
        If Not dtOld16A Is Nothing Then
            ' Each snapshot is paired with a select over its whole table, the three detail tables
            ' first and TDS_Form16A last.
            Connect.RestoreRows("Select * From TDS_Form16A_PaymentSummary", dtOldSummary)
            Connect.RestoreRows("Select * From TDS_Form16A_AnnexureI", dtOldAnnexureI)
            Connect.RestoreRows("Select * From TDS_Form16A_AnnexureII", dtOldAnnexureII)
            Connect.RestoreRows("Select * From TDS_Form16A", dtOld16A)
        End If
    End Sub

End Class
