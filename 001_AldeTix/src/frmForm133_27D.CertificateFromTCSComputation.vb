Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmForm133_27D
    Inherits System.Windows.Forms.Form
 
    ''' <summary>
    ''' Takes no parameters. Every input comes from form controls (lblAssesseeNo, txtAY, cboQuarter,
    ''' txtCertificateNo, the masked date boxes) and from the shared blnIsMySql and strTaxYear
    ''' values. The outcome is reported only through message boxes.
    ''' </summary>
    Private Sub GenerateFromCompotation()
        ' DeducteeName and DeducteePAN hold the row being processed in either pass. The same
        ' variables are reused by the per-certificate queries that follow.
        Dim sSql, DeducteeName, DeducteePAN As String
        ' OldName and OldPan remember the deductee of the last certificate header created. They
        ' decide whether the next row starts a new certificate: by PAN in the first pass and by
        ' name in the second.
        Dim OldName, OldPan As String
        OldName = ""
        OldPan = ""
        ' OldCertID holds the CertificateID of the last header row added. Its start value of -1
        ' can never equal a real ID, so the first row of a pass always creates a header.
        Dim OldCertID As Double
        OldCertID = -1
        ' AutoCertificateNo starts at 0 and is incremented once per header row across both passes.
        ' A run that creates 3 PAN certificates and 2 name certificates therefore numbers them 1
        ' to 5, whatever their CertificateIDs are.
        Dim AutoCertificateNo As Double
        AutoCertificateNo = 0

        On Error Resume Next
        Dim CertID As Double
        Dim DTDeductee As New DataTable

        ' Loads every Form 27EQ deductee address of this assessee once, with the PAN upper-cased
        ' under the alias PAN1. The address block later looks up each certificate's PAN in this
        ' table in memory instead of querying per deductee.
        sSql = "Select Address1, Address2, Address3, Pin,Upper(PAN) as PAN1  from TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo ='27EQ' "
        DTDeductee = Connect.GetTable(sSql)

        Dim sNonSalaryTCSTable As String
        Dim Comp_ChallanTableName As String
        ' The transaction table name carries the tax-year suffix from strTaxYear. MySQL gets
        ' backtick quoting here. The SQL Server queries add square brackets themselves, so the SQL
        ' Server name is stored bare.
        If blnIsMySql = False Then
            sNonSalaryTCSTable = "TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & ""
        Else
            sNonSalaryTCSTable = "`TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "`"
        End If
        ' The computation challan table has a fixed name with no year suffix. Both annexure joins
        ' and the payment join read challan details from it.
        Comp_ChallanTableName = "TDS_ComputationChallan"


        ' CheckTableExist is given the name with any backticks trimmed, so both engines check the
        ' bare table name. When the year's table is missing, the user is told and nothing is
        ' deleted or generated.
        If CheckTableExist(sNonSalaryTCSTable.Trim("`"c)) = False Then
            MsgBox("TCS Data Not Present for the Selected Quarter of the AY", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' From here on, any runtime error jumps to ErrHandler, which shows Err.Description and
        ' leaves through Finish. Rows already deleted stay deleted in that case, because the new
        ' rows are only written at the end.
        On Error GoTo ErrHandler
        ' Asks before the destructive rebuild. Answering No falls through to Finish with no
        ' message. The year shown comes from frmAssesseeIndex.cboFY, while every query filters on
        ' txtAY.Text.
        If MsgBox("This will delete all the existing certificate generated from TCS Computation for Quarter - " & cboQuarter.Text & vbCrLf & " of F.Y. " & frmAssesseeIndex.cboFY.Text & " And assign the Auto Certificate No. Freshly Do you want to continue ? (Yes/No)", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then

            ' The Form 27D tables store the quarter as "Quarter-" plus the last character of
            ' cboQuarter.Text; for example, a combo text ending in 3 gives "Quarter-3". The
            ' transaction table is compared against the raw combo text instead. The child deletes
            ' pick their rows through a subquery on TDS_Form27D, limited to this AY and to
            ' CertificateGeneratedFrom = 'TCSComputation'.
            sSql = "Delete From TDS_Form27D_PaymentSummary  Where AssesseeNo =" & lblAssesseeNo.Text & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID IN (Select CertificateID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = 'TCSComputation' )"
            Connect.RunSql(sSql)

            sSql = "Delete From TDS_Form27D_AnnexureI  Where AssesseeNo =" & lblAssesseeNo.Text & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID IN (Select CertificateID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = 'TCSComputation' )"
            Connect.RunSql(sSql)

            ' Annexure II follows the same rule as the two deletes above. All three child deletes
            ' must run before the parent delete below.
            sSql = "Delete From TDS_Form27D_AnnexureII  Where AssesseeNo =" & lblAssesseeNo.Text & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID IN (Select CertificateID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = 'TCSComputation' )"
            Connect.RunSql(sSql)

            ' The parent certificates are deleted last. If this ran first, the child subqueries
            ' would find no CertificateIDs and the old payment and annexure rows would be left
            ' behind.
            sSql = "Delete From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = 'TCSComputation'"
            Connect.RunSql(sSql)

            ' Takes the highest CertificateID left for this assessee in the whole AY, across every
            ' quarter and every source, so the new IDs never collide with certificates kept
            ' elsewhere. For example, a remaining maximum of 12 makes the first new certificate
            ' 13.
            sSql = "Select Max(CertificateID)as MaxID From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY = '" & txtAY.Text & "'"
            Dim Address As String
            Dim oRS As SqlDataReader
            Dim oRSMysql As MySqlDataReader
            If blnIsMySql = False Then
                oRS = Connect.GetReader(sSql)
                If oRS.Read = True Then
                    ' Max over no rows returns NULL. The IIf turns that into 0, so with no
                    ' remaining certificates numbering starts at 1. The MySQL branch below applies
                    ' the same rule through its own reader type.
                    CertID = Val(IIf(IsDBNull(oRS.Item("MaxID")) = True, 0, oRS.Item("MaxID")))
                Else
                    CertID = 0
                End If
                oRS.Close()
            Else
                oRSMysql = Connect.GetReaderMysql(sSql)
                If oRSMysql.Read = True Then
                    CertID = Val(IIf(IsDBNull(oRSMysql.Item("MaxID")) = True, 0, oRSMysql.Item("MaxID")))
                Else
                    CertID = 0
                End If
                oRSMysql.Close()
            End If

            Dim sSqlMain As String
            Dim DTMainRec As DataTable
            Dim DTNewRec As DataRow
            ' Uses the same filter as the parent delete, so straight after that delete this table
            ' holds no rows. It serves as the schema for NewRow. The same query text is passed to
            ' Connect.UpdateDataSet at the end, so it must keep selecting every column the new
            ' rows fill.
            sSqlMain = "Select * From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateGeneratedFrom = 'TCSComputation'"
            DTMainRec = Connect.GetTable(sSqlMain)

            Dim sSqlPayments As String
            Dim DTPayments27D As DataTable
            Dim NtPayDtlNewRec As DataRow
            ' Loads every payment summary row for the assessee, AY and quarter, including those of
            ' certificates from other sources. The new rows are appended to this table, and
            ' sSqlPayments is reused when saving.
            sSqlPayments = "Select * From TDS_Form27D_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'"
            DTPayments27D = Connect.GetTable(sSqlPayments)

            Dim sSqlAnnexureI As String
            Dim DTAnnexureI As New DataTable
            Dim AnnexureI As DataRow
            sSqlAnnexureI = "Select * From TDS_Form27D_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'"
            DTAnnexureI = Connect.GetTable(sSqlAnnexureI)

            Dim sSqlAnnexureII As String
            Dim DTAnnexureII As New DataTable
            Dim AnnexureII As DataRow
            ' Annexure II is prepared the same way. It receives the challans whose deposit mode is
            ' 'C', NULL or empty.
            sSqlAnnexureII = "Select * From TDS_Form27D_AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "'"
            DTAnnexureII = Connect.GetTable(sSqlAnnexureII)

            ' RevisedCerti is set False and not changed anywhere in this method. Every IIf on it
            ' below therefore puts ReturnType = 'Original' into the query.
            Dim RevisedCerti As Boolean = False

            If blnIsMySql = False Then
                sSql = "Select Distinct DeducteeName as PartyName, PAN as PartyPAN From [" & sNonSalaryTCSTable & "]  Where AssesseeNo = " & lblAssesseeNo.Text & "  AND PAN Not IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')  And isnull(UpdationMode,'') Not IN ('Delete')  And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' And Quarter ='" & cboQuarter.Text & "' Order By PAN"
            Else
                sSql = "Select Distinct DeducteeName as PartyName, PAN as PartyPAN From " & sNonSalaryTCSTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & "  AND PAN Not IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')  And IFNULL(UpdationMode,'') Not IN ('Delete')  And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' And Quarter ='" & cboQuarter.Text & "' Order By PAN"
            End If

            Dim oRs1 As DataTable
            ' oRs1 holds the first-pass list. An empty list skips straight to the second pass
            ' without error.
            oRs1 = Connect.GetTable(sSql)

            ' SrNo counts the rows handled in the current pass. Its value 1 marks the first row,
            ' where OldCertID is reset.
            Dim SrNo As Long = 1
            Dim i As Long
            Dim oRow As DataRow

            For i = 0 To oRs1.Rows.Count - 1
                oRow = oRs1.Rows(i)

                ' Lets the form repaint and handle input between deductees, since each one runs
                ' several queries.
                System.Windows.Forms.Application.DoEvents()
                ' Names and PANs are trimmed before comparison. A PAN stored with trailing spaces
                ' therefore still matches OldPan and the address lookup.
                DeducteeName = Trim(IIf(IsDBNull(oRow("PartyName")) = True, "", oRow("PartyName")))
                DeducteePAN = Trim(IIf(IsDBNull(oRow("PartyPAN")) = True, "", oRow("PartyPAN")))

                ' The list is distinct on name and PAN together, so one PAN written under two
                ' names yields two rows. The second row is skipped: the first already created the
                ' certificate, and its payment and annexure queries select by PAN, so all of that
                ' PAN's transactions were already covered. For example, rows (A, P1), (B, P1) and
                ' (C, P2) give certificates 13 for P1 and 14 for P2.
                If OldPan = DeducteePAN Then Continue For
                ' Any row that survives the skip has a new PAN, so the next CertificateID is taken
                ' here.
                If OldPan <> DeducteePAN Then
                    CertID = CertID + 1
                    ' On the first row OldCertID is forced to -1. This guarantees the header is
                    ' created even if CertID somehow equals a stale OldCertID.
                    If SrNo = 1 Then
                        OldCertID = -1
                    End If

                End If
                ' In this pass CertID has just been incremented, so it always differs from
                ' OldCertID. The block adds exactly one header row per PAN and records that PAN as
                ' OldPan for the skip test.
                If CertID <> OldCertID Then
                    OldCertID = CertID
                    OldName = DeducteeName
                    OldPan = DeducteePAN
                    NtPayDtlNewRec = DTMainRec.NewRow
                    NtPayDtlNewRec.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    NtPayDtlNewRec.Item("AY") = txtAY.Text
                    ' The payment and annexure rows added for this deductee below carry this same
                    ' CertID, which is what links them to the header.
                    NtPayDtlNewRec.Item("CertificateID") = CertID

                    ' The counter is incremented before being stored, so the first certificate of
                    ' the run gets 1.
                    AutoCertificateNo = AutoCertificateNo + 1

                    NtPayDtlNewRec.Item("AutoCertificateNumber") = AutoCertificateNo
                    ' Every certificate of the run takes the same CertificateNumber text from the
                    ' form. Only AutoCertificateNumber differs between them.
                    NtPayDtlNewRec.Item("CertificateNumber") = txtCertificateNo.Text
                    NtPayDtlNewRec.Item("CertificateStatus") = "Prepared"
                    ' This marker is what the deletes at the top match on. Without it, the next
                    ' regeneration could not find and replace these rows.
                    NtPayDtlNewRec.Item("CertificateGeneratedFrom") = "TCSComputation"

                    ' These rows are stamped as bulk generation with the MonthlyCertificate,
                    ' AsPerName and AsPerPAN flags cleared.
                    NtPayDtlNewRec.Item("GenerationType") = "Bulk"
                    NtPayDtlNewRec.Item("MonthlyCertificate") = 0
                    NtPayDtlNewRec.Item("AsPerName") = 0
                    NtPayDtlNewRec.Item("AsPerPAN") = 0

                    NtPayDtlNewRec.Item("DeducteeName") = DeducteeName
                    Address = ""
                    ' Only a 10-character PAN that is not a placeholder gets an address. Any other
                    ' length leaves DeducteeAddress empty.
                    If Len(DeducteePAN) = 10 And UCase(DeducteePAN) <> "PANAPPLIED" And UCase(DeducteePAN) <> "PANINVALID" And UCase(DeducteePAN) <> "PANNOTAVBL" Then
                        ' Looks up the upper-cased PAN against the PAN1 column of the 27EQ
                        ' deductee table. When several rows match, only the first is used, and
                        ' with no match the address stays empty.
                        If DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'").Length > 0 Then
                            ' Address1 is taken only if it is non-empty after NULL becomes "".
                            If CStr(IIf(IsDBNull(DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address1")) = True, "", DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address1"))) <> "" Then
                                Address = IIf(IsDBNull(DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address1")) = True, "", DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address1"))
                            End If
                            ' Each following part is appended with ", " when something is already
                            ' present, or becomes the start of the address otherwise. Empty parts
                            ' are skipped, so no doubled commas appear.
                            If CStr(IIf(IsDBNull(DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address2")) = True, "", DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address2"))) <> "" Then
                                If Address = "" Then
                                    Address = IIf(IsDBNull(DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address2")) = True, "", DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address2"))
                                Else
                                    Address = Address & ", " & CStr(IIf(IsDBNull(DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address2")) = True, "", DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address2")))
                                End If
                            End If
                            ' Address3 follows the same rule. For example, Address1 "X", an empty
                            ' Address2 and Address3 "Y" give "X, Y".
                            If CStr(IIf(IsDBNull(DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address3")) = True, "", DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address3"))) <> "" Then
                                If Address = "" Then
                                    Address = IIf(IsDBNull(DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address3")) = True, "", DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address3"))
                                Else
                                    Address = Address & ", " & CStr(IIf(IsDBNull(DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address3")) = True, "", DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("Address3")))
                                End If
                            End If
                            ' The PIN is added last. It is labelled "Pin : " when it is the only
                            ' part and ", Pin: " when appended. So "X, Y" with PIN 123456 becomes
                            ' "X, Y, Pin: 123456", and a PIN alone becomes "Pin : 123456".
                            If CStr(IIf(IsDBNull(DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("PIN")) = True, "", DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("PIN"))) <> "" Then
                                If Address = "" Then
                                    Address = "Pin : " & CStr(IIf(IsDBNull(DTDeductee.Select("PAN1= '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("PIN")) = True, "", DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("PIN")))
                                Else
                                    Address = Address & ", Pin: " & CStr(IIf(IsDBNull(DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("PIN")) = True, "", DTDeductee.Select("PAN1 = '" & UCase(Trim(DeducteePAN)) & "'")(0).Item("PIN")))
                                End If
                            End If
                        End If
                    Else
                        Address = ""
                    End If
                    NtPayDtlNewRec.Item("DeducteeAddress") = Address
                    NtPayDtlNewRec.Item("DeducteePAN") = DeducteePAN
                    ' The period, quarter label and receipt number are the same for every
                    ' certificate of the run. They are copied from the form controls as displayed.
                    NtPayDtlNewRec.Item("PeriodFrom") = mskPeriodFrom.Text
                    NtPayDtlNewRec.Item("PeriodTo") = mskPeriodTo.Text
                    NtPayDtlNewRec.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                    NtPayDtlNewRec.Item("ReceiptNumber") = txtReceiptNumber.Text

                    ' Totals the TotalTDS of all this PAN's non-deleted original transactions in
                    ' the quarter. A Sum query always returns one row, and with no matches the sum
                    ' is NULL and becomes 0.
                    If blnIsMySql = False Then
                        sSql = "Select Sum(TotalTDS)as TotalTaxCollected, sum(TotalTDS) As TotalTaxDeposited From [" & sNonSalaryTCSTable & "]  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "' And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" & " And PAN = '" & Replace(DeducteePAN, "'", "''") & "'"
                        Dim oRs5 As SqlDataReader
                        oRs5 = Connect.GetReader(sSql)
                        If oRs5.Read = True Then
                            ' The same sum fills both TotalTaxDeducted and TotalTaxDeposited, so
                            ' both always hold the same value.
                            NtPayDtlNewRec.Item("TotalTaxDeducted") = Val(IIf(IsDBNull(oRs5.Item("TotalTaxCollected")) = True, 0, oRs5.Item("TotalTaxCollected")))
                            NtPayDtlNewRec.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(oRs5.Item("TotalTaxDeposited")) = True, 0, oRs5.Item("TotalTaxDeposited")))
                            ' AmtToWords receives the total as a Long. CLng rounds halves to the
                            ' even number, so 1234.5 becomes 1234 while 1235.5 becomes 1236.
                            NtPayDtlNewRec.Item("AmtToWord") = AmtToWords(CLng(Val(IIf(IsDBNull(oRs5.Item("TotalTaxCollected")) = True, 0, oRs5.Item("TotalTaxCollected")))))
                        End If
                        oRs5.Close()
                    Else
                        ' MySQL form of the same total. It uses IFNULL in place of isnull and no
                        ' brackets around the table name.
                        sSql = "Select Sum(TotalTDS)as TotalTaxCollected, sum(TotalTDS) As TotalTaxDeposited From " & sNonSalaryTCSTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "' And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' And IFNULL(UpdationMode,'') <> 'Delete'" & " And PAN = '" & Replace(DeducteePAN, "'", "''") & "'"
                        Dim oRs5 As MySqlDataReader
                        oRs5 = Connect.GetReaderMysql(sSql)
                        If oRs5.Read = True Then
                            NtPayDtlNewRec.Item("TotalTaxDeducted") = Val(IIf(IsDBNull(oRs5.Item("TotalTaxCollected")) = True, 0, oRs5.Item("TotalTaxCollected")))
                            NtPayDtlNewRec.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(oRs5.Item("TotalTaxDeposited")) = True, 0, oRs5.Item("TotalTaxDeposited")))
                            NtPayDtlNewRec.Item("AmtToWord") = AmtToWords(CLng(Val(IIf(IsDBNull(oRs5.Item("TotalTaxCollected")) = True, 0, oRs5.Item("TotalTaxCollected")))))
                        End If
                        oRs5.Close()
                    End If
                    NtPayDtlNewRec.Item("FormPlace") = txtPlace.Text
                    NtPayDtlNewRec.Item("FormDate") = mskDate.Text
                    ' The header joins DTMainRec here. Nothing reaches the database until
                    ' UpdateDataSet at the end.
                    DTMainRec.Rows.Add(NtPayDtlNewRec)
                End If


                'Payments Details

                If blnIsMySql = False Then
                    ' Lists the PAN's non-deleted original transactions for the quarter,
                    ' left-joined to the challan table on assessee, return type and tagged
                    ' challan. No challan column is selected, so each transaction row yields at
                    ' most one payment row. The unqualified PAN refers to the transaction table.
                    sSql = "Select A.AmountPaid, A.ReturnSecCode, A.PaymentDate From [" & sNonSalaryTCSTable & "] A Left Join  (Select AssesseeNo, ReturnType, Quarter,ChallanID From [" & Comp_ChallanTableName & "] Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "'  ) B on A.AssesseeNo = B.AssesseeNo And A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' And A.Quarter ='" & cboQuarter.Text & "'" & " And PAN = '" & Replace(DeducteePAN, "'", "''") & "'" & " And isnull(A.UpdationMode,'') Not IN ('Delete') "
                    Dim oRs2 As SqlDataReader
                    oRs2 = Connect.GetReader(sSql)
                    Do While oRs2.Read = True
                        ' Transactions with a NULL or empty PaymentDate produce no payment row.
                        ' Their tax is still counted in the header totals above.
                        If IIf(IsDBNull(oRs2.Item("PaymentDate")) = True, "", oRs2.Item("PaymentDate")) <> "" Then
                            System.Windows.Forms.Application.DoEvents()
                            DTNewRec = DTPayments27D.NewRow
                            DTNewRec.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            DTNewRec.Item("AY") = txtAY.Text
                            DTNewRec.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            ' CertID here is the ID of the certificate created for this PAN,
                            ' because skipped duplicate rows never reach this code.
                            DTNewRec.Item("CertificateID") = CertID

                            DTNewRec.Item("AmountPaid") = Val(IIf(IsDBNull(oRs2.Item("AmountPaid")) = True, 0, oRs2.Item("AmountPaid")))
                            ' Only the first four characters of ReturnSecCode are kept.
                            ' SectionDescription turns that code into the NatureOfPayment text,
                            ' and the same four characters are stored as SectionCode.
                            DTNewRec.Item("NatureOfPayment") = SectionDescription(Microsoft.VisualBasic.Left(IIf(IsDBNull(oRs2.Item("ReturnSecCode")) = True, "", oRs2.Item("ReturnSecCode")), 4))
                            DTNewRec.Item("SectionCode") = Microsoft.VisualBasic.Left(IIf(IsDBNull(oRs2.Item("ReturnSecCode")) = True, "", oRs2.Item("ReturnSecCode")), 4)
                            DTNewRec.Item("DateOfPayment") = IIf(IsDBNull(oRs2.Item("PaymentDate")) = True, "", oRs2.Item("PaymentDate"))

                            DTPayments27D.Rows.Add(DTNewRec)
                        End If
                    Loop
                    oRs2.Close()
                Else
                    ' MySQL version of the payment listing with the same filters and the same
                    ' PaymentDate rule.
                    sSql = "Select A.AmountPaid, A.ReturnSecCode, A.PaymentDate From " & sNonSalaryTCSTable & " A Left Join  (Select AssesseeNo, ReturnType, Quarter,ChallanID From " & Comp_ChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "'  ) B on A.AssesseeNo = B.AssesseeNo And A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' And A.Quarter ='" & cboQuarter.Text & "'" & " And PAN = '" & Replace(DeducteePAN, "'", "''") & "'" & " And IFNULL(A.UpdationMode,'') Not IN ('Delete') "
                    Dim oRs2 As MySqlDataReader
                    oRs2 = Connect.GetReaderMysql(sSql)
                    Do While oRs2.Read = True
                        If IIf(IsDBNull(oRs2.Item("PaymentDate")) = True, "", oRs2.Item("PaymentDate")) <> "" Then
                            System.Windows.Forms.Application.DoEvents()
                            DTNewRec = DTPayments27D.NewRow
                            DTNewRec.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            DTNewRec.Item("AY") = txtAY.Text
                            DTNewRec.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            DTNewRec.Item("CertificateID") = CertID

                            DTNewRec.Item("AmountPaid") = Val(IIf(IsDBNull(oRs2.Item("AmountPaid")) = True, 0, oRs2.Item("AmountPaid")))
                            DTNewRec.Item("NatureOfPayment") = SectionDescription(Microsoft.VisualBasic.Left(IIf(IsDBNull(oRs2.Item("ReturnSecCode")) = True, "", oRs2.Item("ReturnSecCode")), 4))
                            DTNewRec.Item("SectionCode") = Microsoft.VisualBasic.Left(IIf(IsDBNull(oRs2.Item("ReturnSecCode")) = True, "", oRs2.Item("ReturnSecCode")), 4)
                            DTNewRec.Item("DateOfPayment") = IIf(IsDBNull(oRs2.Item("PaymentDate")) = True, "", oRs2.Item("PaymentDate"))

                            DTPayments27D.Rows.Add(DTNewRec)
                        End If
                    Loop
                    oRs2.Close()
                End If

                'Annexure II

                If blnIsMySql = False Then
                    sSql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From [" & sNonSalaryTCSTable & "] A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From [" & Comp_ChallanTableName & "] Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "'  And Upper( Left(ModeOfDeposite,1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And isnull( A.UpdationMode,'') Not IN ('Delete') " & " And A.ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' " & " And A.Quarter ='" & cboQuarter.Text & "'" & " And PAN = '" & Replace(DeducteePAN, "'", "''") & "'" & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                    Dim oRs3 As SqlDataReader
                    oRs3 = Connect.GetReader(sSql)
                    Do While oRs3.Read = True
                        ' A NULL deposit date marks a group whose challan is not a 'B' challan, so
                        ' the group is dropped. For example, 100 and 50 tagged to a 'B' challan
                        ' give one row of 150, while 30 tagged to a 'C' challan is dropped here
                        ' and shows up in Annexure II instead.
                        If IIf(IsDBNull(oRs3.Item("DateOfDeposit")) = True, "", oRs3.Item("DateOfDeposit")) <> "" Then
                            AnnexureI = DTAnnexureI.NewRow
                            AnnexureI.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            AnnexureI.Item("AY") = txtAY.Text
                            AnnexureI.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            AnnexureI.Item("CertificateID") = CertID

                            AnnexureI.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(oRs3.Item("TotalTaxDeposited")) = True, 0, oRs3.Item("TotalTaxDeposited")))
                            ' The challan's BSRCode is stored in ReceiptNoOf24G and its ChallanNo
                            ' in DDOSequenceNo.
                            AnnexureI.Item("ReceiptNoOf24G") = IIf(IsDBNull(oRs3.Item("BSRCode")) = True, "", oRs3.Item("BSRCode"))
                            AnnexureI.Item("DDOSequenceNo") = IIf(IsDBNull(oRs3.Item("ChallanNo")) = True, "", oRs3.Item("ChallanNo"))
                            AnnexureI.Item("DateOfDeposit") = IIf(IsDBNull(oRs3.Item("DateOfDeposit")) = True, "__/__/____", oRs3.Item("DateOfDeposit"))

                            DTAnnexureI.Rows.Add(AnnexureI)
                        End If
                    Loop
                    oRs3.Close()
                Else
                    sSql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From " & sNonSalaryTCSTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & Comp_ChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "'  And Upper( Left(ModeOfDeposite,1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And IFNULL( A.UpdationMode,'') Not IN ('Delete') " & " And A.ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' " & " And A.Quarter ='" & cboQuarter.Text & "'" & " And PAN = '" & Replace(DeducteePAN, "'", "''") & "'" & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                    Dim oRs3 As MySqlDataReader
                    oRs3 = Connect.GetReaderMysql(sSql)
                    Do While oRs3.Read = True
                        If IIf(IsDBNull(oRs3.Item("DateOfDeposit")) = True, "", oRs3.Item("DateOfDeposit")) <> "" Then
                            AnnexureI = DTAnnexureI.NewRow
                            AnnexureI.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            AnnexureI.Item("AY") = txtAY.Text
                            AnnexureI.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            AnnexureI.Item("CertificateID") = CertID

                            AnnexureI.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(oRs3.Item("TotalTaxDeposited")) = True, 0, oRs3.Item("TotalTaxDeposited")))
                            AnnexureI.Item("ReceiptNoOf24G") = IIf(IsDBNull(oRs3.Item("BSRCode")) = True, "", oRs3.Item("BSRCode"))
                            AnnexureI.Item("DDOSequenceNo") = IIf(IsDBNull(oRs3.Item("ChallanNo")) = True, "", oRs3.Item("ChallanNo"))
                            AnnexureI.Item("DateOfDeposit") = IIf(IsDBNull(oRs3.Item("DateOfDeposit")) = True, "__/__/____", oRs3.Item("DateOfDeposit"))

                            DTAnnexureI.Rows.Add(AnnexureI)
                        End If
                    Loop
                    oRs3.Close()
                End If

                If blnIsMySql = False Then
                    ' Annexure II joins only challans whose mode starts with 'C', is NULL or is
                    ' empty. Together with Annexure I, each tagged challan therefore lands in at
                    ' most one of the two annexures.
                    sSql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From [" & sNonSalaryTCSTable & "] A Left Join  (Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & Comp_ChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "'   AND ( Upper(Left(ModeOfDeposite,1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And isnull(A.UpdationMode,'') Not IN ('Delete') " & " And A.ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' " & " And A.Quarter='" & cboQuarter.Text & "'" & " And PAN = '" & Replace(DeducteePAN, "'", "''") & "'" & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                    Dim oRs4 As SqlDataReader
                    oRs4 = Connect.GetReader(sSql)
                    Do While oRs4.Read = True
                        ' Groups whose challan did not qualify have a NULL DateOfDeposit and are
                        ' skipped, as in Annexure I.
                        If IIf(IsDBNull(oRs4.Item("DateOfDeposit")) = True, "", oRs4.Item("DateOfDeposit")) <> "" Then
                            AnnexureII = DTAnnexureII.NewRow
                            AnnexureII.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            AnnexureII.Item("AY") = txtAY.Text
                            AnnexureII.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            AnnexureII.Item("CertificateID") = CertID

                            AnnexureII.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(oRs4.Item("TotalTaxDeposited")) = True, 0, oRs4.Item("TotalTaxDeposited")))
                            ' Here BSRCode goes into BankBranchCode and ChallanNo into
                            ' ChallanSerialNo. These are different target columns from Annexure I.
                            AnnexureII.Item("BankBranchCode") = IIf(IsDBNull(oRs4.Item("BSRCode")) = True, "", oRs4.Item("BSRCode"))
                            AnnexureII.Item("DateOfDeposit") = IIf(IsDBNull(oRs4.Item("DateOfDeposit")) = True, "", oRs4.Item("DateOfDeposit"))
                            AnnexureII.Item("ChallanSerialNo") = IIf(IsDBNull(oRs4.Item("ChallanNo")) = True, "", oRs4.Item("ChallanNo"))

                            DTAnnexureII.Rows.Add(AnnexureII)

                        End If
                    Loop
                    oRs4.Close()
                Else
                    ' MySQL version of the Annexure II grouping and filter.
                    sSql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From " & sNonSalaryTCSTable & " A Left Join  (Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & Comp_ChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "'   AND ( Upper(Left(ModeOfDeposite,1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And IFNULL(A.UpdationMode,'') Not IN ('Delete') " & " And A.ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' " & " And A.Quarter='" & cboQuarter.Text & "'" & " And PAN = '" & Replace(DeducteePAN, "'", "''") & "'" & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                    Dim oRs4 As MySqlDataReader
                    oRs4 = Connect.GetReaderMysql(sSql)
                    Do While oRs4.Read = True
                        If IIf(IsDBNull(oRs4.Item("DateOfDeposit")) = True, "", oRs4.Item("DateOfDeposit")) <> "" Then
                            AnnexureII = DTAnnexureII.NewRow
                            AnnexureII.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            AnnexureII.Item("AY") = txtAY.Text
                            AnnexureII.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            AnnexureII.Item("CertificateID") = CertID

                            AnnexureII.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(oRs4.Item("TotalTaxDeposited")) = True, 0, oRs4.Item("TotalTaxDeposited")))
                            AnnexureII.Item("BankBranchCode") = IIf(IsDBNull(oRs4.Item("BSRCode")) = True, "", oRs4.Item("BSRCode"))
                            AnnexureII.Item("DateOfDeposit") = IIf(IsDBNull(oRs4.Item("DateOfDeposit")) = True, "", oRs4.Item("DateOfDeposit"))
                            AnnexureII.Item("ChallanSerialNo") = IIf(IsDBNull(oRs4.Item("ChallanNo")) = True, "", oRs4.Item("ChallanNo"))

                            DTAnnexureII.Rows.Add(AnnexureII)

                        End If
                    Loop
                    oRs4.Close()
                End If

                ' Advances the row counter, so only the first row of the pass counts as SrNo 1.
                SrNo = SrNo + 1
            Next

            If blnIsMySql = False Then
                ' Second pass: deductees whose PAN is blank or one of the three placeholders. They
                ' are ordered by name, so consecutive rows sharing a name fall under one
                ' certificate.
                sSql = "Select Distinct DeducteeName as PartyName, PAN as PartyPAN From [" & sNonSalaryTCSTable & "]  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' And Quarter ='" & cboQuarter.Text & "' And isnull(UpdationMode,'') Not IN ('Delete') " & " AND PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Order By DeducteeName"
            Else
                sSql = "Select Distinct DeducteeName as PartyName, PAN as PartyPAN From " & sNonSalaryTCSTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' And Quarter ='" & cboQuarter.Text & "' And IFNULL(UpdationMode,'') Not IN ('Delete') " & " AND PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Order By DeducteeName"
            End If

            Dim oRs11 As DataTable
            ' oRs11 holds the PAN-less list. When it is empty, the loop does nothing and the save
            ' still runs.
            oRs11 = Connect.GetTable(sSql)

            ' Resetting SrNo makes the first name always start a new certificate. Without the
            ' reset, a name equal to the last OldName from the first pass would not advance
            ' CertID.
            SrNo = 1
            For i = 0 To oRs11.Rows.Count - 1
                oRow = oRs11.Rows(i)
                ' Unlike the first pass, names here are not trimmed. The annexure queries below
                ' compare them against Trim(DeducteeName) on the table side.
                DeducteeName = IIf(IsDBNull(oRow("PartyName")) = True, "", oRow("PartyName"))
                DeducteePAN = IIf(IsDBNull(oRow("PartyPAN")) = True, "", oRow("PartyPAN"))

                ' A new certificate starts when the name changes or on the first row. The same
                ' name listed under two placeholder PANs, such as '' and 'PANAPPLIED', keeps one
                ' CertID, and that header holds the PAN of the first row.
                If OldName <> DeducteeName Or SrNo = 1 Then
                    CertID = CertID + 1
                    ' On the first row of this pass OldCertID is set to -1. The header is then
                    ' created even if CertID matched the last first-pass ID.
                    If SrNo = 1 Then
                        OldCertID = -1
                    End If

                End If
                ' The header is added only when CertID has moved on. Repeated rows for the same
                ' name add no header, though the payment and annexure blocks below still run for
                ' them.
                If CertID <> OldCertID Then
                    OldCertID = CertID
                    OldName = DeducteeName
                    OldPan = DeducteePAN
                    NtPayDtlNewRec = DTMainRec.NewRow
                    NtPayDtlNewRec.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    NtPayDtlNewRec.Item("AY") = txtAY.Text
                    NtPayDtlNewRec.Item("CertificateID") = CertID

                    ' The numbering continues from the first pass. After 3 PAN certificates, the
                    ' first PAN-less one gets AutoCertificateNumber 4.
                    AutoCertificateNo = AutoCertificateNo + 1

                    NtPayDtlNewRec.Item("AutoCertificateNumber") = AutoCertificateNo
                    NtPayDtlNewRec.Item("CertificateNumber") = txtCertificateNo.Text
                    NtPayDtlNewRec.Item("CertificateStatus") = "Prepared"
                    NtPayDtlNewRec.Item("CertificateGeneratedFrom") = "TCSComputation"

                    NtPayDtlNewRec.Item("GenerationType") = "Bulk"
                    NtPayDtlNewRec.Item("MonthlyCertificate") = 0
                    NtPayDtlNewRec.Item("AsPerName") = 0
                    NtPayDtlNewRec.Item("AsPerPAN") = 0

                    NtPayDtlNewRec.Item("DeducteeName") = DeducteeName
                    ' PAN-less deductees get no address, because the address lookup works by PAN.
                    Address = ""
                    NtPayDtlNewRec.Item("DeducteeAddress") = Address
                    NtPayDtlNewRec.Item("DeducteePAN") = DeducteePAN
                    NtPayDtlNewRec.Item("PeriodFrom") = mskPeriodFrom.Text
                    NtPayDtlNewRec.Item("PeriodTo") = mskPeriodTo.Text
                    NtPayDtlNewRec.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                    NtPayDtlNewRec.Item("ReceiptNumber") = txtReceiptNumber.Text

                    If blnIsMySql = False Then
                        ' Totals all of this name's non-deleted original transactions carrying any
                        ' placeholder PAN. The header therefore covers every placeholder variant
                        ' of the name, and NULL becomes 0 as in the first pass.
                        sSql = "Select Sum(TotalTDS)as TotalTaxCollected, sum(TotalTDS) As TotalTaxDeposited From [" & sNonSalaryTCSTable & "]  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' And isnull(UpdationMode,'') <> 'Delete'" & " And DeducteeName = '" & Replace(DeducteeName, "'", "''") & "' And PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')"
                        Dim oRs5 As SqlDataReader
                        oRs5 = Connect.GetReader(sSql)
                        If oRs5.Read = True Then
                            NtPayDtlNewRec.Item("TotalTaxDeducted") = Val(IIf(IsDBNull(oRs5.Item("TotalTaxCollected")) = True, 0, oRs5.Item("TotalTaxCollected")))
                            NtPayDtlNewRec.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(oRs5.Item("TotalTaxDeposited")) = True, 0, oRs5.Item("TotalTaxDeposited")))
                            NtPayDtlNewRec.Item("AmtToWord") = AmtToWords(CLng(Val(IIf(IsDBNull(oRs5.Item("TotalTaxCollected")) = True, 0, oRs5.Item("TotalTaxCollected")))))
                        End If
                        oRs5.Close()
                    Else
                        ' MySQL version of the name-based total.
                        sSql = "Select Sum(TotalTDS)as TotalTaxCollected, sum(TotalTDS) As TotalTaxDeposited From " & sNonSalaryTCSTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' And IFNULL(UpdationMode,'') <> 'Delete'" & " And DeducteeName = '" & Replace(DeducteeName, "'", "''") & "' And PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')"
                        Dim oRs5 As MySqlDataReader
                        oRs5 = Connect.GetReaderMysql(sSql)
                        If oRs5.Read = True Then
                            NtPayDtlNewRec.Item("TotalTaxDeducted") = Val(IIf(IsDBNull(oRs5.Item("TotalTaxCollected")) = True, 0, oRs5.Item("TotalTaxCollected")))
                            NtPayDtlNewRec.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(oRs5.Item("TotalTaxDeposited")) = True, 0, oRs5.Item("TotalTaxDeposited")))
                            NtPayDtlNewRec.Item("AmtToWord") = AmtToWords(CLng(Val(IIf(IsDBNull(oRs5.Item("TotalTaxCollected")) = True, 0, oRs5.Item("TotalTaxCollected")))))
                        End If
                        oRs5.Close()
                    End If
                    ' FormPlace and FormDate come from the form, as for the first-pass
                    ' certificates, and then the header joins DTMainRec.
                    NtPayDtlNewRec.Item("FormPlace") = txtPlace.Text
                    NtPayDtlNewRec.Item("FormDate") = mskDate.Text
                    DTMainRec.Rows.Add(NtPayDtlNewRec)
                End If

                'Payments Details
                If blnIsMySql = False Then
                    ' Payments for a PAN-less name. Unlike the first pass, every matched
                    ' transaction becomes a row, even with an empty PaymentDate, and ReturnSecCode
                    ' is used whole instead of cut to four characters.
                    sSql = "Select A.AmountPaid, A.ReturnSecCode as SectionCode, A.PaymentDate From [" & sNonSalaryTCSTable & "] A Left Join  (Select AssesseeNo, ReturnType, ChallanID From " & Comp_ChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "'  ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' And A.Quarter='" & cboQuarter.Text & "'" & " And DeducteeName = '" & Replace(DeducteeName, "'", "''") & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') And isnull(A.UpdationMode,'') Not IN ('Delete') "
                    Dim oRs2 As SqlDataReader
                    oRs2 = Connect.GetReader(sSql)
                    Do While oRs2.Read = True
                        DTNewRec = DTPayments27D.NewRow
                        DTNewRec.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        DTNewRec.Item("AY") = txtAY.Text
                        DTNewRec.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                        DTNewRec.Item("CertificateID") = CertID

                        DTNewRec.Item("AmountPaid") = Val(IIf(IsDBNull(oRs2.Item("AmountPaid")) = True, 0, oRs2.Item("AmountPaid")))
                        ' SectionDescription receives the full code, and the same full code is
                        ' stored in SectionCode.
                        DTNewRec.Item("NatureOfPayment") = SectionDescription(IIf(IsDBNull(oRs2.Item("SectionCode")) = True, "", oRs2.Item("SectionCode")))
                        DTNewRec.Item("SectionCode") = IIf(IsDBNull(oRs2.Item("SectionCode")) = True, "", oRs2.Item("SectionCode"))
                        DTNewRec.Item("DateOfPayment") = IIf(IsDBNull(oRs2.Item("PaymentDate")) = True, "", oRs2.Item("PaymentDate"))

                        DTPayments27D.Rows.Add(DTNewRec)
                    Loop
                    oRs2.Close()
                Else
                    ' MySQL version of the name-based payment listing.
                    sSql = "Select A.AmountPaid, A.ReturnSecCode as SectionCode, A.PaymentDate From " & sNonSalaryTCSTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID From " & Comp_ChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "'  ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' And A.Quarter='" & cboQuarter.Text & "'" & " And DeducteeName = '" & Replace(DeducteeName, "'", "''") & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') And IFNULL(A.UpdationMode,'') Not IN ('Delete') "
                    Dim oRs2 As MySqlDataReader
                    oRs2 = Connect.GetReaderMysql(sSql)
                    Do While oRs2.Read = True
                        DTNewRec = DTPayments27D.NewRow
                        DTNewRec.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        DTNewRec.Item("AY") = txtAY.Text
                        DTNewRec.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                        DTNewRec.Item("CertificateID") = CertID

                        DTNewRec.Item("AmountPaid") = Val(IIf(IsDBNull(oRs2.Item("AmountPaid")) = True, 0, oRs2.Item("AmountPaid")))
                        DTNewRec.Item("NatureOfPayment") = SectionDescription(IIf(IsDBNull(oRs2.Item("SectionCode")) = True, "", oRs2.Item("SectionCode")))
                        DTNewRec.Item("SectionCode") = IIf(IsDBNull(oRs2.Item("SectionCode")) = True, "", oRs2.Item("SectionCode"))
                        DTNewRec.Item("DateOfPayment") = IIf(IsDBNull(oRs2.Item("PaymentDate")) = True, "", oRs2.Item("PaymentDate"))

                        DTPayments27D.Rows.Add(DTNewRec)
                    Loop
                    oRs2.Close()
                End If

                'Annexure II
                If blnIsMySql = False Then
                    sSql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From [" & sNonSalaryTCSTable & "] A Left Join  (Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & Comp_ChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "'  And Upper( Left(ModeOfDeposite,1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo And  A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And  isnull(A.UpdationMode,'') Not IN ('Delete') " & " And A.ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' " & " And A.Quarter ='" & cboQuarter.Text & "'" & " And Trim(DeducteeName) = '" & Replace(DeducteeName, "'", "''") & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                    Dim oRs3 As SqlDataReader
                    oRs3 = Connect.GetReader(sSql)
                    Do While oRs3.Read = True
                        ' As in the first pass, groups without a qualifying 'B' challan have no
                        ' deposit date and are dropped.
                        If IIf(IsDBNull(oRs3.Item("DateOfDeposit")) = True, "", oRs3.Item("DateOfDeposit")) <> "" Then
                            AnnexureI = DTAnnexureI.NewRow
                            AnnexureI.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            AnnexureI.Item("AY") = txtAY.Text
                            AnnexureI.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            AnnexureI.Item("CertificateID") = CertID

                            AnnexureI.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(oRs3.Item("TotalTaxDeposited")) = True, 0, oRs3.Item("TotalTaxDeposited")))
                            AnnexureI.Item("ReceiptNoOf24G") = IIf(IsDBNull(oRs3.Item("BSRCode")) = True, "", oRs3.Item("BSRCode"))
                            AnnexureI.Item("DateOfDeposit") = IIf(IsDBNull(oRs3.Item("DateOfDeposit")) = True, "", oRs3.Item("DateOfDeposit"))
                            AnnexureI.Item("DDOSequenceNo") = IIf(IsDBNull(oRs3.Item("ChallanNo")) = True, "", oRs3.Item("ChallanNo"))

                            DTAnnexureI.Rows.Add(AnnexureI)
                        End If
                    Loop
                    oRs3.Close()
                Else
                    sSql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From " & sNonSalaryTCSTable & " A Left Join  (Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & Comp_ChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "'  And Upper( Left(ModeOfDeposite,1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo And  A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And  IFNULL(A.UpdationMode,'') Not IN ('Delete') " & " And A.ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' " & " And A.Quarter ='" & cboQuarter.Text & "'" & " And Trim(DeducteeName) = '" & Replace(DeducteeName, "'", "''") & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                    Dim oRs3 As MySqlDataReader
                    oRs3 = Connect.GetReaderMysql(sSql)
                    Do While oRs3.Read = True
                        If IIf(IsDBNull(oRs3.Item("DateOfDeposit")) = True, "", oRs3.Item("DateOfDeposit")) <> "" Then
                            AnnexureI = DTAnnexureI.NewRow
                            AnnexureI.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            AnnexureI.Item("AY") = txtAY.Text
                            AnnexureI.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            AnnexureI.Item("CertificateID") = CertID

                            AnnexureI.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(oRs3.Item("TotalTaxDeposited")) = True, 0, oRs3.Item("TotalTaxDeposited")))
                            AnnexureI.Item("ReceiptNoOf24G") = IIf(IsDBNull(oRs3.Item("BSRCode")) = True, "", oRs3.Item("BSRCode"))
                            AnnexureI.Item("DateOfDeposit") = IIf(IsDBNull(oRs3.Item("DateOfDeposit")) = True, "", oRs3.Item("DateOfDeposit"))
                            AnnexureI.Item("DDOSequenceNo") = IIf(IsDBNull(oRs3.Item("ChallanNo")) = True, "", oRs3.Item("ChallanNo"))

                            DTAnnexureI.Rows.Add(AnnexureI)
                        End If
                    Loop
                    oRs3.Close()
                End If

                If blnIsMySql = False Then
                    ' Annexure II for a PAN-less name, taking challans of mode 'C', NULL or empty,
                    ' with the same name and placeholder-PAN filter.
                    sSql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From [" & sNonSalaryTCSTable & "] A Left Join  (Select AssesseeNo, BSRCode, DateOfDeposit, ChallanID,ReturnType, ChallanNo From " & Comp_ChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "'  And ( Upper( Left(ModeOfDeposite,1) ) = 'C' Or ModeOfDeposite IS NULL or Upper( ModeOfDeposite ) = ''  )) B on A.AssesseeNo = B.AssesseeNo and  A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And isnull(A.UpdationMode,'') Not IN ('Delete') " & " And A.ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' " & " And A.Quarter ='" & cboQuarter.Text & "' " & " And Trim(DeducteeName) = '" & Replace(DeducteeName, "'", "''") & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                    Dim oRs4 As SqlDataReader
                    oRs4 = Connect.GetReader(sSql)
                    Do While oRs4.Read = True
                        ' Only groups joined to a qualifying challan, and so carrying a deposit
                        ' date, become Annexure II rows.
                        If IIf(IsDBNull(oRs4.Item("DateOfDeposit")) = True, "", oRs4.Item("DateOfDeposit")) <> "" Then
                            AnnexureII = DTAnnexureII.NewRow
                            AnnexureII.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            AnnexureII.Item("AY") = txtAY.Text
                            AnnexureII.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            AnnexureII.Item("CertificateID") = CertID

                            AnnexureII.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(oRs4.Item("TotalTaxDeposited")) = True, 0, oRs4.Item("TotalTaxDeposited")))
                            AnnexureII.Item("BankBranchCode") = IIf(IsDBNull(oRs4.Item("BSRCode")) = True, "", oRs4.Item("BSRCode"))
                            AnnexureII.Item("DateOfDeposit") = IIf(IsDBNull(oRs4.Item("DateOfDeposit")) = True, "", oRs4.Item("DateOfDeposit"))
                            AnnexureII.Item("ChallanSerialNo") = IIf(IsDBNull(oRs4.Item("ChallanNo")) = True, "", oRs4.Item("ChallanNo"))

                            DTAnnexureII.Rows.Add(AnnexureII)
                        End If
                    Loop
                    oRs4.Close()
                Else
                    ' MySQL version of the name-based Annexure II query.
                    sSql = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From " & sNonSalaryTCSTable & " A Left Join  (Select AssesseeNo, BSRCode, DateOfDeposit, ChallanID,ReturnType, ChallanNo From " & Comp_ChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "'  And ( Upper( Left(ModeOfDeposite,1) ) = 'C' Or ModeOfDeposite IS NULL or Upper( ModeOfDeposite ) = ''  )) B on A.AssesseeNo = B.AssesseeNo and  A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID Where A.AssesseeNo =" & lblAssesseeNo.Text & " And IFNULL(A.UpdationMode,'') Not IN ('Delete') " & " And A.ReturnType = '" & IIf(RevisedCerti = True, "Revised", "Original") & "' " & " And A.Quarter ='" & cboQuarter.Text & "' " & " And Trim(DeducteeName) = '" & Replace(DeducteeName, "'", "''") & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                    Dim oRs4 As MySqlDataReader
                    oRs4 = Connect.GetReaderMysql(sSql)
                    Do While oRs4.Read = True
                        If IIf(IsDBNull(oRs4.Item("DateOfDeposit")) = True, "", oRs4.Item("DateOfDeposit")) <> "" Then
                            AnnexureII = DTAnnexureII.NewRow
                            AnnexureII.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            AnnexureII.Item("AY") = txtAY.Text
                            AnnexureII.Item("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            AnnexureII.Item("CertificateID") = CertID

                            AnnexureII.Item("TotalTaxDeposited") = Val(IIf(IsDBNull(oRs4.Item("TotalTaxDeposited")) = True, 0, oRs4.Item("TotalTaxDeposited")))
                            AnnexureII.Item("BankBranchCode") = IIf(IsDBNull(oRs4.Item("BSRCode")) = True, "", oRs4.Item("BSRCode"))
                            AnnexureII.Item("DateOfDeposit") = IIf(IsDBNull(oRs4.Item("DateOfDeposit")) = True, "", oRs4.Item("DateOfDeposit"))
                            AnnexureII.Item("ChallanSerialNo") = IIf(IsDBNull(oRs4.Item("ChallanNo")) = True, "", oRs4.Item("ChallanNo"))

                            DTAnnexureII.Rows.Add(AnnexureII)
                        End If
                    Loop
                    oRs4.Close()
                End If

                ' SrNo only distinguishes the first row, so later values merely count the rows
                ' handled.
                SrNo = SrNo + 1
            Next
            ' All four tables are saved here. The certificate headers come first and the payment
            ' and annexure rows, which refer to them by CertificateID, come after. Each table goes
            ' through Connect.UpdateDataSet with the query it was loaded from.
            Connect.UpdateDataSet(sSqlMain, DTMainRec)
            Connect.UpdateDataSet(sSqlPayments, DTPayments27D)
            Connect.UpdateDataSet(sSqlAnnexureI, DTAnnexureI)
            Connect.UpdateDataSet(sSqlAnnexureII, DTAnnexureII)

            ' The success message appears only when all four saves return without raising an
            ' error.
            MsgBox("Certificate Generated Successfully", MsgBoxStyle.Information)
            ' LoadSavedList is called so the form reflects the regenerated certificates.
            LoadSavedList()
        End If
' Finish is the single exit, reached by normal completion, by declining the confirmation, or
' through Resume from the handler.
Finish:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm133_27D : GenerateFromCompotation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume Finish clears the error state and leaves through the normal exit, so the error is
        ' not raised to the caller.
        Resume Finish
    End Sub
 
End Class
