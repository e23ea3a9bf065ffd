Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmForm131_16A
    Inherits Form

    ''' <summary>
    ''' Takes no parameters. Every input comes from form controls: the assessee label, AY box,
    ''' quarter combo, period, place, date, receipt number and certificate number. blnIsMySql picks,
    ''' for each query pair, the SQL Server or MySQL reader and the isnull or ifnull spelling; the
    ''' two branches of each pair otherwise build the same rows. Answering No at the confirmation
    ''' exits without touching any table.
    ''' </summary>
    Private Sub GenerateFromNonSalaryTDSComputation()
        ' These hold the last deductee handled and carry over between rows and from the PAN loop
        ' into the name loop. The name loop compares against the name the PAN loop left behind,
        ' except on its own first row.
        Dim strPrevDeducteeName As String = ""
        Dim strPrevDeducteePAN As String = ""

        ' Sentinel for the duplicate test. Within each loop, a row whose computed ID equals this
        ' value repeats the deductee just handled and is skipped. With non-negative stored IDs,
        ' the first ID (stored maximum plus one) can never equal -1.
        Dim dblPrevCertificate As Double = -1


        ' Numbers the certificates 1, 2, 3 in creation order within this run, continuing from the
        ' PAN loop into the name loop. For example, 5 PAN certificates followed by 2 name
        ' certificates get 1 to 5 and then 6 to 7. CertificateID, by contrast, continues from the
        ' stored maximum.
        Dim dblAutoCertificateNo As Double = 0
        ' The rows each delete below removes, kept so that the error handler can put them back when
        ' no new certificates were saved.
        Dim dtOldSummary, dtOldAnnexureI, dtOldAnnexureII, dtOld16A As DataTable

        ' Tag written on every new certificate. The delete queries below match the same literal,
        ' so a rerun removes the certificates an earlier run tagged this way and leaves
        ' certificates from other sources alone.
        Const strCertificateGeneratedFrom As String = "NonSalaryComputation"
        ' Until the handler is armed below, errors in the table-name and existence steps are
        ' passed over and execution continues. Nothing has been deleted at that stage, so no
        ' restore is needed.
        On Error Resume Next

        Dim strSQL As String
        Dim ssql1 As String
        Dim SqlPaymentSummary As String
        Dim SqlAnnexureI As String
        Dim SqlAnnexureII As String

        Dim i As Long
        Dim dblMaxCertificateID As Double
        ' Only one of these two readers is used in a run, chosen by blnIsMySql. Each is closed
        ' after its read before the next query opens another.
        Dim rs1 As SqlDataReader
        Dim MyReader1 As MySqlDataReader

        ' These four tables collect the new certificate, payment summary and annexure rows.
        ' Nothing reaches the database until the UpdateDataSet calls after both loops.
        Dim dtCertificate As DataTable
        Dim dtPaymentSummary As DataTable
        Dim dtAnnexureI As DataTable
        Dim dtAnnexureII As DataTable
        Dim strCertificateTable As String

        Dim rowAnnexureI As DataRow
        Dim rowAnnexureII As DataRow

        Dim rowCertificate As DataRow
        Dim rowSummary As DataRow

        ' intRadio first holds the confirmation answer and is then reused for the typed return
        ' choice.
        Dim intRadio As Integer
        Dim blnRevised As Boolean
        Dim strChallanTable As String
        Dim strSectionCode As String
        ' Receives the array from Split on '-', from which only the first element is used.
        Dim strSplitVal As Object
        Dim strDeducteeAddress As String

        Dim strDeducteeName As String
        Dim strDeducteePAN As String
        Dim dtDeducteeAddress As New DataTable


        DataGateway.CheckDatabaseConnection()

        '##: Get the Deductee Address First...
        strSQL = "Select Address1, Address2, Address3, Pin,Upper(PAN) as PAN1  from TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo ='26Q' "
        ' Every 26Q deductee address of the assessee is loaded once, with PAN upper-cased as PAN1.
        ' Each PAN certificate then looks up its address in memory instead of running one query
        ' per deductee.
        dtDeducteeAddress = Connect.GetTable(strSQL)

        ' The return's year table: 001's Form 140, or 006's 26Q form, which names it with the year as
        ' shown (the file is linked into 006).
        Dim tblYear As String = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text, "TDSForm140_NonSalaryTDSTransaction_" & strTaxYear)
        ' Square brackets quote the year table name for SQL Server and backticks quote it for
        ' MySQL, so the name is usable whatever characters the year part contains.
        If Not blnIsMySql Then
            strCertificateTable = "[" & tblYear & "]"
        Else
            strCertificateTable = "`" & tblYear & "`"
        End If
        ' Challan table joined in every payment and annexure query, on AssesseeNo, ReturnType and
        ' TagedChallanID = ChallanID.
        strChallanTable = "TDS_ComputationChallan"

        ' The quote characters are trimmed off so the existence check gets the bare table name. If
        ' the year table is missing, the routine stops before asking for confirmation or deleting
        ' anything.
        If Not CheckTableExist(strCertificateTable.Trim("["c, "]"c, "`"c)) Then
            MsgBox("TDS Data Not Present for the Selected Quarter of the AY", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' From here on any runtime error jumps to ErrHandler. Any copy not yet taken when the
        ' error happens is still Nothing when it reaches the restore call.
        On Error GoTo ErrHandler
        ' The prompt names the quarter and financial year about to be regenerated. Only Yes
        ' proceeds; any other answer falls through to ExitProc with nothing changed.
        intRadio = MsgBox("This will delete all the existing certificate generated from NonSalary TDS Computation for Quarter - " & cboQuarter.Text & vbCrLf & _
                     " of F.Y. " & frmAssesseeIndex.cboFY.Text & " And assign the Auto Certificate No. Freshly Do you want to continue ? (Yes/No)", Microsoft.VisualBasic.MsgBoxStyle.YesNo + MsgBoxStyle.Information)
        If intRadio = MsgBoxResult.Yes Then
            ' The three child tables are cleared before TDS_Form16A because their deletes find the
            ' certificate IDs through a subquery on TDS_Form16A. Deleting the parent first would
            ' empty that subquery and leave the old child rows in place. Child rows must match the
            ' assessee, the AY, the quarter stored as 'Quarter-' plus the combo's last character,
            ' and an ID belonging to a NonSalaryComputation certificate of that same quarter.
            strSQL = "Delete From TDS_Form16A_PaymentSummary  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "' " & _
                      "And CertificateID IN (Select CertificateID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "' And CertificateGeneratedFrom = 'NonSalaryComputation' )"
            ' Replace with start 1 and count 1 turns only the leading 'Delete From' into 'Select *
            ' From'. The copy therefore reads exactly the rows the delete is about to remove, and
            ' it must run before RunSql or it would come back empty.
            dtOldSummary = GetTable(Replace(strSQL, "Delete From", "Select * From", 1, 1))
            Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_Form16A_AnnexureI  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "' " & _
                        "And CertificateID IN (Select CertificateID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "' And CertificateGeneratedFrom = 'NonSalaryComputation' )"
            ' Same copy-then-delete step for Annexure I, still while the parent certificates exist
            ' for the subquery.
            dtOldAnnexureI = GetTable(Replace(strSQL, "Delete From", "Select * From", 1, 1))
            Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_Form16A_AnnexureII  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "' " & _
                        "And CertificateID IN (Select CertificateID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "' And CertificateGeneratedFrom = 'NonSalaryComputation' )"
            ' Annexure II is copied and cleared the same way; it is the last child table before
            ' the parents.
            dtOldAnnexureII = GetTable(Replace(strSQL, "Delete From", "Select * From", 1, 1))
            Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "' And CertificateGeneratedFrom = 'NonSalaryComputation'"
            ' The parent certificates are copied and deleted last. This copy is the one cleared
            ' after a successful save.
            dtOld16A = GetTable(Replace(strSQL, "Delete From", "Select * From", 1, 1))
            Connect.RunSql(strSQL)
            ' The maximum spans every quarter and source for the assessee and AY and is read after
            ' the deletes, so new IDs start above every certificate that survives. For example, if
            ' another quarter holds ID 40 and the deleted certificates were 41 to 45, this run
            ' starts again at 41.
            strSQL = "Select Max(CertificateID)as MaxID From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY = '" & SqlText(txtAY.Text) & "'"
            If Not blnIsMySql Then
                rs1 = Connect.GetReader(strSQL)
                If rs1.Read() Then
                    ' With no certificates left for the assessee and AY, the maximum is NULL and
                    ' is mapped to 0, so the first new certificate gets ID 1.
                    dblMaxCertificateID = Val(IIf(IsDBNull(rs1("MaxID")) = True, 0, rs1("MaxID")))
                Else
                    dblMaxCertificateID = 0
                End If
                rs1.Close()
            Else
                MyReader1 = Connect.GetReaderMysql(strSQL)
                If MyReader1.Read() Then
                    dblMaxCertificateID = Val(IIf(IsDBNull(MyReader1("MaxID")) = True, 0, MyReader1("MaxID")))
                Else
                    dblMaxCertificateID = 0
                End If
                MyReader1.Close()
            End If
            dtCertificate = New DataTable
            ' Reloading the just-deleted selection gives a table with no rows but with the
            ' TDS_Form16A columns. NewRow can then build certificate rows with the right schema,
            ' and ssql1 is reused at the end to save them.
            ssql1 = "Select * From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "' And CertificateGeneratedFrom = 'NonSalaryComputation'"
            DataGateway.CheckDatabaseConnection()
            dtCertificate = Connect.GetTable(ssql1)
            dtPaymentSummary = New DataTable
            ' Unlike the certificate query, these three loads take every row of the quarter,
            ' whatever the source. The new detail rows are appended to them, and the same select
            ' text is handed to UpdateDataSet at the end.
            SqlPaymentSummary = "Select * From TDS_Form16A_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "'"
            dtPaymentSummary = Connect.GetTable(SqlPaymentSummary)
            dtAnnexureI = New DataTable
            SqlAnnexureI = "Select * From TDS_Form16A_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "'"
            dtAnnexureI = Connect.GetTable(SqlAnnexureI)
            dtAnnexureII = New DataTable
            SqlAnnexureII = "Select * From TDS_Form16A_AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "'"
            dtAnnexureII = Connect.GetTable(SqlAnnexureII)

            ' Val turns the typed text into a number. Only 2 selects the revised return; 1, a
            ' blank entry, Cancel (which returns an empty string) or any other text selects the
            ' original return.
            intRadio = Val(InputBox("Enter 1 for generating Certificate from Original Return and Enter 2 for Generating Certificate from Revised Return", "GalreRen", ""))
            If intRadio = 2 Then
                blnRevised = True
            Else
                blnRevised = False
            End If

            If Not blnIsMySql Then
                ' Selects deductees with a real PAN, leaving out placeholder PANs and rows whose
                ' UpdationMode is 'Delete' (a NULL mode counts as not deleted). Ordering by PAN
                ' places all name variants of one PAN next to each other, which the duplicate skip
                ' in the loop relies on.
                strSQL = "Select Distinct DeducteeName, PAN From " & strCertificateTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & "  AND PAN Not IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')  And 
                   isnull(UpdationMode,'') Not IN ('Delete')  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Quarter ='" & SqlText(cboQuarter.Text) & "' Order By PAN"
            Else
                strSQL = "Select Distinct DeducteeName, PAN From " & strCertificateTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & "  AND PAN Not IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')  And ifnull(UpdationMode,'') Not IN ('Delete')  And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Quarter ='" & SqlText(cboQuarter.Text) & "' Order By PAN"
            End If
            DataGateway.CheckDatabaseConnection()
            Dim dtDed As New DataTable
            dtDed = Connect.GetTable(strSQL)
            Dim rowDed As DataRow
            ' i counts the rows of this loop from 1. It is reset to 1 before the name loop.
            i = 1

            For x As Long = 0 To dtDed.Rows.Count - 1
                rowDed = dtDed.Rows(x)

                ' Lets the form repaint and handle input between deductees during a long run.
                Application.DoEvents()
                ' Name and PAN are trimmed so padding cannot make the same PAN look new; a NULL
                ' becomes an empty string.
                strDeducteeName = Trim(IIf(IsDBNull(rowDed("DeducteeName")) = True, "", rowDed("DeducteeName")))
                strDeducteePAN = Trim(IIf(IsDBNull(rowDed("PAN")) = True, "", rowDed("PAN")))
                ' A new ID is taken only when the PAN changes. Example with stored maximum 40 and
                ' rows (ABC, PAN1), (ABC Ltd, PAN1), (XYZ, PAN2): the first row gets 41; the
                ' second keeps 41, equals the previous certificate and is skipped; the third gets
                ' 42. Each PAN therefore gets one certificate under whichever of its names the
                ' query returns first.
                If strPrevDeducteePAN <> strDeducteePAN Then
                    dblMaxCertificateID = dblMaxCertificateID + 1
                    ' On the first row the previous certificate is forced back to -1, so the first
                    ' deductee is not taken as a repeat.
                    If i = 1 Then dblPrevCertificate = -1
                End If
                ' An unchanged ID means the same PAN as the row before. The jump skips all row
                ' building and only advances i; that PAN's transactions are still covered, because
                ' every query below filters on PAN, not name.
                If dblMaxCertificateID = dblPrevCertificate Then GoTo NextDeducteePAN
                dblPrevCertificate = dblMaxCertificateID
                strPrevDeducteeName = strDeducteeName
                strPrevDeducteePAN = strDeducteePAN

                ' The new row stays detached until Rows.Add below, so every column is filled
                ' first.
                rowCertificate = dtCertificate.NewRow()

                '##: Code Modify for the lblAssesseeNo..If Assessee No were in Text then 
                rowCertificate("AssesseeNo") = Val(lblAssesseeNo.Text)

                ' AY comes from the form box as typed and is also the value the deletes and loads
                ' above filtered on.
                rowCertificate("AY") = txtAY.Text
                rowCertificate("CertificateID") = dblMaxCertificateID
                ' The auto number advances only for certificates actually built, so skipped
                ' duplicates leave no gaps.
                dblAutoCertificateNo = dblAutoCertificateNo + 1
                rowCertificate("AutoCertificateNumber") = dblAutoCertificateNo
                ' Certificate number, status, receipt number, period, place and date are the same
                ' on every certificate of the run. Only the ID, the auto number, the deductee
                ' fields and the amounts differ.
                rowCertificate("CertificateNumber") = txtCertificateNo.Text
                rowCertificate("CertificateStatus") = "Prepared"
                rowCertificate("CertificateGeneratedFrom") = strCertificateGeneratedFrom

                rowCertificate("GenerationType") = "Bulk"
                rowCertificate("MonthlyCertificate") = 0
                rowCertificate("AsPerName") = 0
                rowCertificate("AsPerPAN") = 0


                rowCertificate("DeducteeName") = strDeducteeName
                strDeducteeAddress = ""
                ' Only a 10-character PAN that is not a placeholder gets an address. The
                ' placeholders are themselves ten letters long, so the length test alone would let
                ' them through.
                If Len(strDeducteePAN) = 10 And UCase(strDeducteePAN) <> "PANAPPLIED" And UCase(strDeducteePAN) <> "PANINVALID" And UCase(strDeducteePAN) <> "PANNOTAVBL" Then
                    ' If the PAN appears more than once in TDS_DeducteeDetails, the first matching
                    ' row is used. Both sides of the comparison are upper-case.
                    If dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'").Length > 0 Then
                        ' The address joins the non-empty parts in order with ', ' and adds the
                        ' PIN last. For Address1 '12 Main Road', Address2 NULL, Address3 'Town'
                        ' and PIN '411001', the result is '12 Main Road, Town, Pin: 411001'. With
                        ' only a PIN it is 'Pin : 411001'.
                        If IIf(IsDBNull(dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address1")) = True, "", dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address1")) <> "" Then
                            strDeducteeAddress = IIf(IsDBNull(dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address1")) = True, "", dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address1"))
                        End If

                        ' Address2 follows a comma when Address1 was set; otherwise it becomes the
                        ' start of the address.
                        If IIf(IsDBNull(dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address2")) = True, "", dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address2")) <> "" Then
                            If strDeducteeAddress = "" Then
                                strDeducteeAddress = IIf(IsDBNull(dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address2")) = True, "", dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address2"))
                            Else
                                strDeducteeAddress = strDeducteeAddress & ", " & IIf(IsDBNull(dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address2")) = True, "", dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address2"))
                            End If
                        End If


                        ' Address3 follows the same rule, so any blank parts in between leave no
                        ' empty comma pairs.
                        If IIf(IsDBNull(dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address3")) = True, "", dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address3")) <> "" Then
                            If strDeducteeAddress = "" Then
                                strDeducteeAddress = IIf(IsDBNull(dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address3")) = True, "", dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address3"))
                            Else
                                strDeducteeAddress = strDeducteeAddress & ", " & IIf(IsDBNull(dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address3")) = True, "", dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("Address3"))
                            End If
                        End If

                        ' The PIN is labelled 'Pin : ' when it is the only part and ', Pin: ' when
                        ' appended.
                        If IIf(IsDBNull(dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("PIN")) = True, "", dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("PIN")) <> "" Then
                            If strDeducteeAddress = "" Then
                                strDeducteeAddress = "Pin : " & IIf(IsDBNull(dtDeducteeAddress.Select("PAN1= '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("PIN")) = True, "", dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("PIN"))
                            Else
                                strDeducteeAddress = strDeducteeAddress & ", Pin: " & IIf(IsDBNull(dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("PIN")) = True, "", dtDeducteeAddress.Select("PAN1 = '" & UCase(Trim(strDeducteePAN)) & "'")(0).Item("PIN"))
                            End If
                        End If
                    End If
                Else
                    ' PANs that fail the check get no address. A PAN that is missing from the
                    ' address table also leaves the address empty.
                    strDeducteeAddress = ""
                End If
                rowCertificate("DeducteeAddress") = strDeducteeAddress


                rowCertificate("DeducteePAN") = strDeducteePAN
                rowCertificate("PeriodFrom") = Me.mskPeriodFrom.Text
                rowCertificate("PeriodTo") = Me.mskPeriodTo.Text

                ' The stored quarter is 'Quarter-' plus the last character of the combo text,
                ' while the transaction queries filter on the full combo text. For example, a
                ' combo entry ending in 3 is stored as 'Quarter-3'.
                rowCertificate("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                rowCertificate("ReceiptNumber") = txtReceiptNumber.Text

                ' Both totals are the same Sum(TotalTDS) over the PAN's non-deleted transactions
                ' for the quarter and return type, so deducted and deposited are equal on every
                ' generated certificate. A PAN with no matching rows gives NULL sums, which are
                ' stored as 0.
                If Not blnIsMySql Then
                    strSQL = "Select Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strCertificateTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Isnull(UpdationMode,'') <> 'Delete'" + " And PAN = '" + SqlText(strDeducteePAN) + "'"
                    rs1 = Connect.GetReader(strSQL)
                    If rs1.Read() Then
                        rowCertificate("TotalTaxDeducted") = Val(IIf(IsDBNull(rs1("TotalTaxDeducted")) = True, 0, rs1("TotalTaxDeducted")))
                        rowCertificate("TotalTaxDeposited") = Val(IIf(IsDBNull(rs1("TotalTaxDeposited")) = True, 0, rs1("TotalTaxDeposited")))
                        ' The amount in words is made from the deducted total after the NULL-to-0
                        ' mapping.
                        rowCertificate("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(rs1("TotalTaxDeducted")) = True, 0, rs1("TotalTaxDeducted"))))
                    End If
                    ' The reader is closed before the next query opens another on the same
                    ' connection.
                    rs1.Close()
                Else
                    strSQL = "Select Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strCertificateTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Ifnull(UpdationMode,'') <> 'Delete'" + " And PAN = '" + SqlText(strDeducteePAN) + "'"
                    MyReader1 = Connect.GetReaderMysql(strSQL)
                    If MyReader1.Read() Then
                        rowCertificate("TotalTaxDeducted") = Val(IIf(IsDBNull(MyReader1("TotalTaxDeducted")) = True, 0, MyReader1("TotalTaxDeducted")))
                        rowCertificate("TotalTaxDeposited") = Val(IIf(IsDBNull(MyReader1("TotalTaxDeposited")) = True, 0, MyReader1("TotalTaxDeposited")))
                        rowCertificate("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(MyReader1("TotalTaxDeducted")) = True, 0, MyReader1("TotalTaxDeducted"))))
                    End If
                    MyReader1.Close()
                End If


                rowCertificate("FormPlace") = txtPlace.Text
                rowCertificate("FormDate") = mskDate.Text

                ' The certificate is added before its detail rows are built. The detail rows link
                ' to it only by carrying the same CertificateID in dblMaxCertificateID.
                dtCertificate.Rows.Add(rowCertificate)
                '##: Payment Summary Insert here...

                If Not blnIsMySql Then
                    ' Summary rows come from each non-deleted transaction of this PAN in the
                    ' quarter and return type. The left join to the challan table adds no selected
                    ' columns and drops no transaction row, so transactions are listed whether or
                    ' not they are tagged to a challan.
                    strSQL = "Select A.AmountPaid, A.ReturnSecCode, A.PaymentDate From " & strCertificateTable & " A Left Join  (Select AssesseeNo, ReturnType, Quarter,ChallanID From " & strChallanTable & " Where AssesseeNo =" + lblAssesseeNo.Text + " And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "'  ) B on A.AssesseeNo = B.AssesseeNo And A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" + _
                             " Where A.AssesseeNo =" + lblAssesseeNo.Text + " And A.ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "' And A.Quarter ='" & SqlText(cboQuarter.Text) & "' And PAN = '" + SqlText(strDeducteePAN) + "' And isnull(A.UpdationMode,'') Not IN ('Delete') "
                Else
                    strSQL = "Select A.AmountPaid, A.ReturnSecCode, A.PaymentDate From " & strCertificateTable & " A Left Join  (Select AssesseeNo, ReturnType, Quarter,ChallanID From " & strChallanTable & " Where AssesseeNo =" + lblAssesseeNo.Text + " And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "'  ) B on A.AssesseeNo = B.AssesseeNo And A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" + _
                             " Where A.AssesseeNo =" + lblAssesseeNo.Text + " And A.ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "' And A.Quarter ='" & SqlText(cboQuarter.Text) & "' And PAN = '" + SqlText(strDeducteePAN) + "' And ifnull(A.UpdationMode,'') Not IN ('Delete') "
                End If

                ' The two reader branches below fill identical summary rows; only the reader type
                ' differs.
                If Not blnIsMySql Then
                    rs1 = Connect.GetReader(strSQL)

                    While rs1.Read()
                        Application.DoEvents()
                        rowSummary = dtPaymentSummary.NewRow()
                        '##: Code Modify for the lblAssesseeNo..If Assessee No were in Text then 
                        rowSummary("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowSummary("AY") = txtAY.Text
                        rowSummary("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                        ' Every detail row carries the current certificate ID. A skipped duplicate
                        ' never reaches here, so its PAN's transactions are not listed a second
                        ' time.
                        rowSummary("CertificateID") = dblMaxCertificateID
                        ' A NULL amount is stored as 0; Val also turns non-numeric text into 0.
                        rowSummary("AmountPaid") = Val(IIf(IsDBNull(rs1("AmountPaid")) = True, 0, rs1("AmountPaid")))
                        strSectionCode = ""

                        ' SectionDescription is called twice. The first call takes the stored
                        ' return section code; its result is cut at the first '-' and trimmed to
                        ' give the section code, so a result 'X - Y' yields 'X'. The second call,
                        ' at NatureOfPayment, takes that code and gives the nature of payment. An
                        ' empty first result leaves both lookups working on an empty string.
                        strSectionCode = SectionDescription(IIf(IsDBNull(rs1("ReturnSecCode")) = True, "", rs1("ReturnSecCode")))
                        If strSectionCode <> "" Then
                            strSplitVal = Split(strSectionCode, "-")
                            strSectionCode = Trim(strSplitVal(0))
                        End If
                        rowSummary("SectionCode") = strSectionCode

                        rowSummary("NatureOfPayment") = SectionDescription(strSectionCode)

                        ' The payment date is copied as read, with NULL stored as an empty string.
                        rowSummary("DateOfPayment") = IIf(IsDBNull(rs1("PaymentDate")) = True, "", rs1("PaymentDate"))
                        dtPaymentSummary.Rows.Add(rowSummary)
                    End While
                    rs1.Close()
                Else
                    MyReader1 = Connect.GetReaderMysql(strSQL)

                    While MyReader1.Read()
                        Application.DoEvents()
                        rowSummary = dtPaymentSummary.NewRow()
                        '##: Code Modify for the lblAssesseeNo..If Assessee No were in Text then 
                        rowSummary("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowSummary("AY") = txtAY.Text
                        rowSummary("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                        rowSummary("CertificateID") = dblMaxCertificateID
                        rowSummary("AmountPaid") = Val(IIf(IsDBNull(MyReader1("AmountPaid")) = True, 0, MyReader1("AmountPaid")))
                        strSectionCode = ""

                        strSectionCode = SectionDescription(IIf(IsDBNull(MyReader1("ReturnSecCode")) = True, "", MyReader1("ReturnSecCode")))
                        If strSectionCode <> "" Then
                            strSplitVal = Split(strSectionCode, "-")
                            strSectionCode = Trim(strSplitVal(0))
                        End If
                        rowSummary("SectionCode") = strSectionCode

                        rowSummary("NatureOfPayment") = SectionDescription(strSectionCode)

                        rowSummary("DateOfPayment") = IIf(IsDBNull(MyReader1("PaymentDate")) = True, "", MyReader1("PaymentDate"))
                        dtPaymentSummary.Rows.Add(rowSummary)
                    End While
                    MyReader1.Close()
                End If

                'end here insert 
                If Not blnIsMySql Then
                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From " & strCertificateTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & " Where AssesseeNo =" + lblAssesseeNo.Text + " And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "'  And Upper( Left(ModeOfDeposite,1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" + _
                             " Where A.AssesseeNo =" + lblAssesseeNo.Text + " And isnull( A.UpdationMode,'') Not IN ('Delete')  And A.ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "'  And A.Quarter ='" & SqlText(cboQuarter.Text) & "' And PAN = '" & SqlText(strDeducteePAN) & "' Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                    rs1 = Connect.GetReader(strSQL)
                    While rs1.Read()  'Insert Into Annexure1
                        ' Drops groups with no matched challan (NULL date) or a blank deposit
                        ' date.
                        If IIf(IsDBNull(rs1("DateOfDeposit")) = True, "", rs1("DateOfDeposit")) <> "" Then
                            rowAnnexureI = dtAnnexureI.NewRow()
                            '##: Code Modify for the lblAssesseeNo..If Assessee No were in Text then 
                            rowAnnexureI("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowAnnexureI("AY") = txtAY.Text
                            rowAnnexureI("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            rowAnnexureI("CertificateID") = dblMaxCertificateID
                            ' Each row holds the TDS sum for one challan, not the certificate
                            ' total.
                            rowAnnexureI("TotalTaxDeposited") = Val(IIf(IsDBNull(rs1("TotalTaxDeposited")) = True, 0, rs1("TotalTaxDeposited")))
                            ' The challan's BSR code is stored in ReceiptNoOf24G and its challan
                            ' number in DDOSequenceNo.
                            rowAnnexureI("ReceiptNoOf24G") = IIf(IsDBNull(rs1("BSRCode")) = True, "", rs1("BSRCode"))
                            rowAnnexureI("DDOSequenceNo") = IIf(IsDBNull(rs1("ChallanNo")) = True, "", rs1("ChallanNo"))
                            rowAnnexureI("DateOfDeposit") = IIf(IsDBNull(rs1("DateOfDeposit")) = True, "__/__/____", rs1("DateOfDeposit"))
                            dtAnnexureI.Rows.Add(rowAnnexureI)
                        End If
                    End While
                    rs1.Close()
                Else
                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From " & strCertificateTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & " Where AssesseeNo =" + lblAssesseeNo.Text + " And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "'  And Upper( Left(ModeOfDeposite,1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" + _
                          " Where A.AssesseeNo =" + lblAssesseeNo.Text + " And ifnull( A.UpdationMode,'') Not IN ('Delete')  And A.ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "'  And A.Quarter ='" & SqlText(cboQuarter.Text) & "' And PAN = '" & SqlText(strDeducteePAN) & "' Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                    MyReader1 = Connect.GetReaderMysql(strSQL)
                    While MyReader1.Read()  'Insert Into Annexure1
                        ' Same filter as the SQL Server branch: only groups with a matched, dated
                        ' challan become rows.
                        If IIf(IsDBNull(MyReader1("DateOfDeposit")) = True, "", MyReader1("DateOfDeposit")) <> "" Then
                            rowAnnexureI = dtAnnexureI.NewRow()
                            '##: Code Modify for the lblAssesseeNo..If Assessee No were in Text then 
                            rowAnnexureI("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowAnnexureI("AY") = txtAY.Text
                            rowAnnexureI("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            rowAnnexureI("CertificateID") = dblMaxCertificateID
                            rowAnnexureI("TotalTaxDeposited") = Val(IIf(IsDBNull(MyReader1("TotalTaxDeposited")) = True, 0, MyReader1("TotalTaxDeposited")))
                            rowAnnexureI("ReceiptNoOf24G") = IIf(IsDBNull(MyReader1("BSRCode")) = True, "", MyReader1("BSRCode"))
                            rowAnnexureI("DDOSequenceNo") = IIf(IsDBNull(MyReader1("ChallanNo")) = True, "", MyReader1("ChallanNo"))
                            rowAnnexureI("DateOfDeposit") = IIf(IsDBNull(MyReader1("DateOfDeposit")) = True, "__/__/____", MyReader1("DateOfDeposit"))
                            dtAnnexureI.Rows.Add(rowAnnexureI)
                        End If
                    End While
                    MyReader1.Close()
                End If


                If Not blnIsMySql Then
                    ' Annexure II is the counterpart for challans whose mode starts with C or c,
                    ' or is NULL or empty, so a challan whose mode starts with any other letter
                    ' appears in neither annexure. In the example above, the 50 on the cash
                    ' challan becomes one row here and the 300 group is dropped for lack of a
                    ' match.
                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From " & strCertificateTable & " A Left Join  (Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & " Where AssesseeNo =" + lblAssesseeNo.Text + " And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "'  " + _
                             " AND ( Upper(Left(ModeOfDeposite,1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" + _
                             " Where A.AssesseeNo =" + lblAssesseeNo.Text + " And isnull(A.UpdationMode,'') Not IN ('Delete')  And A.ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "' " + _
                             " And A.Quarter='" & SqlText(cboQuarter.Text) & "' And PAN = '" & SqlText(strDeducteePAN) & "' Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                    rs1 = Connect.GetReader(strSQL)

                    While rs1.Read()
                        ' As with Annexure I, a group whose challan did not match the mode filter
                        ' has a NULL date and is skipped.
                        If IIf(IsDBNull(rs1("DateOfDeposit")) = True, "", rs1("DateOfDeposit")) <> "" Then
                            rowAnnexureII = dtAnnexureII.NewRow()
                            rowAnnexureII("AssesseeNo") = Me.lblAssesseeNo.Text
                            rowAnnexureII("AY") = txtAY.Text
                            rowAnnexureII("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            rowAnnexureII("CertificateID") = dblMaxCertificateID
                            rowAnnexureII("TotalTaxDeposited") = Val(IIf(IsDBNull(rs1("TotalTaxDeposited")) = True, 0, rs1("TotalTaxDeposited")))
                            ' Here the BSR code goes to BankBranchCode and the challan number to
                            ' ChallanSerialNo.
                            rowAnnexureII("BankBranchCode") = IIf(IsDBNull(rs1("BSRCode")) = True, "", rs1("BSRCode"))
                            ' A NULL date becomes an empty string here, rather than the
                            ' '__/__/____' text used for Annexure I.
                            rowAnnexureII("DateOfDeposit") = IIf(IsDBNull(rs1("DateOfDeposit")) = True, "", rs1("DateOfDeposit"))
                            rowAnnexureII("ChallanSerialNo") = IIf(IsDBNull(rs1("ChallanNo")) = True, "", rs1("ChallanNo"))
                            dtAnnexureII.Rows.Add(rowAnnexureII)
                        End If
                    End While
                    rs1.Close()
                Else
                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From " & strCertificateTable & " A Left Join  (Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & " Where AssesseeNo =" + lblAssesseeNo.Text + " And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "'  " + _
                            " AND ( Upper(Left(ModeOfDeposite,1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" + _
                            " Where A.AssesseeNo =" + lblAssesseeNo.Text + " And ifnull(A.UpdationMode,'') Not IN ('Delete')  And A.ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "' " + _
                            " And A.Quarter='" & SqlText(cboQuarter.Text) & "' And PAN = '" & SqlText(strDeducteePAN) & "' Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                    MyReader1 = Connect.GetReaderMysql(strSQL)

                    While MyReader1.Read()
                        If IIf(IsDBNull(MyReader1("DateOfDeposit")) = True, "", MyReader1("DateOfDeposit")) <> "" Then
                            rowAnnexureII = dtAnnexureII.NewRow()
                            rowAnnexureII("AssesseeNo") = Me.lblAssesseeNo.Text
                            rowAnnexureII("AY") = txtAY.Text
                            rowAnnexureII("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            rowAnnexureII("CertificateID") = dblMaxCertificateID
                            rowAnnexureII("TotalTaxDeposited") = Val(IIf(IsDBNull(MyReader1("TotalTaxDeposited")) = True, 0, MyReader1("TotalTaxDeposited")))
                            rowAnnexureII("BankBranchCode") = IIf(IsDBNull(MyReader1("BSRCode")) = True, "", MyReader1("BSRCode"))
                            rowAnnexureII("DateOfDeposit") = IIf(IsDBNull(MyReader1("DateOfDeposit")) = True, "", MyReader1("DateOfDeposit"))
                            rowAnnexureII("ChallanSerialNo") = IIf(IsDBNull(MyReader1("ChallanNo")) = True, "", MyReader1("ChallanNo"))
                            dtAnnexureII.Rows.Add(rowAnnexureII)
                        End If
                    End While
                    MyReader1.Close()
                End If

' Target of the duplicate-PAN skip. i still advances, so the first-row tests apply only once per
' loop.
NextDeducteePAN:
                i = i + 1
            Next

            If Not blnIsMySql Then
                ' The second pass covers deductees known only by name: rows whose PAN is a
                ' placeholder, ordered by name so repeats of one name sit together. Deleted rows
                ' are excluded as in the PAN pass.
                strSQL = "Select Distinct DeducteeName, PAN From " & strCertificateTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") & "' And Quarter ='" & SqlText(cboQuarter.Text) & "' And isnull(UpdationMode,'') Not IN ('Delete')  AND PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Order By DeducteeName"
            Else
                strSQL = "Select Distinct DeducteeName, PAN From " & strCertificateTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") & "' And Quarter ='" & SqlText(cboQuarter.Text) & "' And ifnull(UpdationMode,'') Not IN ('Delete')  AND PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Order By DeducteeName"
            End If
            Dim dtDed1 As New DataTable
            DataGateway.CheckDatabaseConnection()
            dtDed1 = Connect.GetTable(strSQL)
            Dim rowDed1 As DataRow
            ' i restarts at 1 so the first name row always takes a new ID.
            i = 1

            For x As Long = 0 To dtDed1.Rows.Count - 1
                rowDed1 = dtDed1.Rows(x)
                ' Unlike the PAN loop, the name is not trimmed here; it is compared as read in the
                ' queries below.
                strDeducteeName = IIf(IsDBNull(rowDed1("DeducteeName")) = True, "", rowDed1("DeducteeName"))
                strDeducteePAN = IIf(IsDBNull(rowDed1("PAN")) = True, "", rowDed1("PAN"))

                ' A new ID comes with a new name or on the first row. The first-row test matters
                ' because strPrevDeducteeName still holds the last name from the PAN loop. If that
                ' deductee was 'ABC' with ID 42 and the first placeholder row is also 'ABC', the
                ' name test alone would keep 42 and skip the row; with it the row gets 43. A name
                ' listed with both '' and 'PANAPPLIED' keeps one ID, and its second row is
                ' skipped.
                If strPrevDeducteeName <> strDeducteeName Or i = 1 Then
                    dblMaxCertificateID = dblMaxCertificateID + 1
                    If i = 1 Then dblPrevCertificate = -1
                End If
                If dblMaxCertificateID = dblPrevCertificate Then GoTo NextDeducteeName
                dblPrevCertificate = dblMaxCertificateID
                strPrevDeducteeName = strDeducteeName
                ' The PAN is remembered, but only the name drives the ID in this loop.
                strPrevDeducteePAN = strDeducteePAN

                rowCertificate = dtCertificate.NewRow()

                '##: Code Modify for the lblAssesseeNo..If Assessee No were in Text then 
                rowCertificate("AssesseeNo") = Val(lblAssesseeNo.Text)


                rowCertificate("AY") = txtAY.Text
                ' IDs continue from where the PAN loop stopped, so the two passes never share an
                ' ID.
                rowCertificate("CertificateID") = dblMaxCertificateID
                dblAutoCertificateNo = dblAutoCertificateNo + 1
                rowCertificate("AutoCertificateNumber") = dblAutoCertificateNo
                rowCertificate("CertificateNumber") = txtCertificateNo.Text
                rowCertificate("CertificateStatus") = "Prepared"
                rowCertificate("CertificateGeneratedFrom") = strCertificateGeneratedFrom

                rowCertificate("GenerationType") = "Bulk"

                rowCertificate("MonthlyCertificate") = 0
                rowCertificate("AsPerName") = 0
                rowCertificate("AsPerPAN") = 0


                rowCertificate("DeducteeName") = strDeducteeName
                ' Name-only certificates get no address, because the address lookup is keyed by
                ' PAN.
                strDeducteeAddress = ""
                rowCertificate("DeducteeAddress") = strDeducteeAddress
                ' The stored PAN is the placeholder of whichever row for this name came first.
                rowCertificate("DeducteePAN") = strDeducteePAN
                rowCertificate("PeriodFrom") = Me.mskPeriodFrom.Text
                rowCertificate("PeriodTo") = Me.mskPeriodTo.Text
                rowCertificate("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                rowCertificate("ReceiptNumber") = txtReceiptNumber.Text


                If Not blnIsMySql Then
                    ' The totals match on the name and any placeholder PAN. The two rows of a name
                    ' listed with both '' and 'PANAPPLIED' are therefore summed into its single
                    ' certificate. Both totals again come from the same Sum(TotalTDS).
                    strSQL = "Select Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strCertificateTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "' And isnull(UpdationMode,'') <> 'Delete' And DeducteeName = '" & SqlText(strDeducteeName) & "' And PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')"
                    rs1 = Connect.GetReader(strSQL)
                    If rs1.Read() Then
                        rowCertificate("TotalTaxDeducted") = Val(IIf(IsDBNull(rs1("TotalTaxDeducted")) = True, 0, rs1("TotalTaxDeducted")))
                        rowCertificate("TotalTaxDeposited") = Val(IIf(IsDBNull(rs1("TotalTaxDeposited")) = True, 0, rs1("TotalTaxDeposited")))
                        rowCertificate("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(rs1("TotalTaxDeducted")) = True, 0, rs1("TotalTaxDeducted"))))
                    End If
                    rs1.Close()
                Else
                    strSQL = "Select Sum(TotalTDS)as TotalTaxDeducted, sum(TotalTDS) As TotalTaxDeposited From " & strCertificateTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "' And ifnull(UpdationMode,'') <> 'Delete' And DeducteeName = '" & SqlText(strDeducteeName) & "' And PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID')"
                    MyReader1 = Connect.GetReaderMysql(strSQL)
                    If MyReader1.Read() Then
                        rowCertificate("TotalTaxDeducted") = Val(IIf(IsDBNull(MyReader1("TotalTaxDeducted")) = True, 0, MyReader1("TotalTaxDeducted")))
                        rowCertificate("TotalTaxDeposited") = Val(IIf(IsDBNull(MyReader1("TotalTaxDeposited")) = True, 0, MyReader1("TotalTaxDeposited")))
                        rowCertificate("AmtToWord") = AmtToWords(Val(IIf(IsDBNull(MyReader1("TotalTaxDeducted")) = True, 0, MyReader1("TotalTaxDeducted"))))
                    End If
                    MyReader1.Close()
                End If


                rowCertificate("FormPlace") = txtPlace.Text
                rowCertificate("FormDate") = mskDate.Text
                dtCertificate.Rows.Add(rowCertificate)
                If Not blnIsMySql Then
                    ' Payment summary for a name-only deductee follows the same rules as the PAN
                    ' pass, matched on the name as read plus any placeholder PAN. The return
                    ' section column is aliased SectionCode here, so the reads below use that
                    ' name.
                    strSQL = "Select A.AmountPaid, A.ReturnSecCode as SectionCode, A.PaymentDate From " & strCertificateTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID From " & strChallanTable & " Where AssesseeNo =" + lblAssesseeNo.Text + " And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "'  ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" + _
                             " Where A.AssesseeNo =" + lblAssesseeNo.Text + " And A.ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "' And A.Quarter='" & SqlText(cboQuarter.Text) & "' And DeducteeName = '" & SqlText(strDeducteeName) & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') And isnull(A.UpdationMode,'') Not IN ('Delete') "
                    rs1 = Connect.GetReader(strSQL)

                    While rs1.Read()
                        rowSummary = dtPaymentSummary.NewRow()
                        '##: Code Modify for the lblAssesseeNo..If Assessee No were in Text then 
                        rowSummary("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowSummary("AY") = txtAY.Text
                        rowSummary("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                        rowSummary("CertificateID") = dblMaxCertificateID
                        rowSummary("AmountPaid") = Val(IIf(IsDBNull(rs1("AmountPaid")) = True, 0, rs1("AmountPaid")))

                        strSectionCode = ""
                        ' Same two-step section lookup as in the PAN pass: the code is the part
                        ' before the first '-', and the nature of payment is looked up from that
                        ' code.
                        strSectionCode = SectionDescription(IIf(IsDBNull(rs1("SectionCode")) = True, "", rs1("SectionCode")))
                        If strSectionCode <> "" Then
                            strSplitVal = Split(strSectionCode, "-")
                            strSectionCode = Trim(strSplitVal(0))
                        End If
                        rowSummary("SectionCode") = strSectionCode
                        rowSummary("NatureOfPayment") = SectionDescription(strSectionCode)

                        rowSummary("DateOfPayment") = IIf(IsDBNull(rs1("PaymentDate")) = True, "", rs1("PaymentDate"))
                        dtPaymentSummary.Rows.Add(rowSummary)
                    End While
                    rs1.Close()

                Else
                    strSQL = "Select A.AmountPaid, A.ReturnSecCode as SectionCode, A.PaymentDate From " & strCertificateTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID From " & strChallanTable & " Where AssesseeNo =" + lblAssesseeNo.Text + " And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "'  ) B on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" + _
                             " Where A.AssesseeNo =" + lblAssesseeNo.Text + " And A.ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "' And A.Quarter='" & SqlText(cboQuarter.Text) & "' And DeducteeName = '" & SqlText(strDeducteeName) & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') And ifnull(A.UpdationMode,'') Not IN ('Delete') "
                    MyReader1 = Connect.GetReaderMysql(strSQL)

                    While MyReader1.Read()
                        rowSummary = dtPaymentSummary.NewRow()
                        '##: Code Modify for the lblAssesseeNo..If Assessee No were in Text then 
                        rowSummary("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowSummary("AY") = txtAY.Text
                        rowSummary("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                        rowSummary("CertificateID") = dblMaxCertificateID
                        rowSummary("AmountPaid") = Val(IIf(IsDBNull(MyReader1("AmountPaid")) = True, 0, MyReader1("AmountPaid")))

                        strSectionCode = ""
                        strSectionCode = SectionDescription(IIf(IsDBNull(MyReader1("SectionCode")) = True, "", MyReader1("SectionCode")))
                        If strSectionCode <> "" Then
                            strSplitVal = Split(strSectionCode, "-")
                            strSectionCode = Trim(strSplitVal(0))
                        End If
                        rowSummary("SectionCode") = strSectionCode
                        rowSummary("NatureOfPayment") = SectionDescription(strSectionCode)

                        rowSummary("DateOfPayment") = IIf(IsDBNull(MyReader1("PaymentDate")) = True, "", MyReader1("PaymentDate"))
                        dtPaymentSummary.Rows.Add(rowSummary)
                    End While
                    MyReader1.Close()
                End If


                'end here insert in Payment Summary Annexure

                If Not blnIsMySql Then
                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From " & strCertificateTable & " A Left Join  (Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & " Where AssesseeNo =" + lblAssesseeNo.Text + " And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "'  And Upper( Left(ModeOfDeposite,1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo And  A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" + _
                             " Where A.AssesseeNo =" + lblAssesseeNo.Text + " And  isnull(A.UpdationMode,'') Not IN ('Delete')  And A.ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "'  And A.Quarter ='" & SqlText(cboQuarter.Text) & "' And RTrim(LTrim(DeducteeName)) = '" & SqlText(strDeducteeName) & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                    rs1 = Connect.GetReader(strSQL)

                    While rs1.Read()
                        ' Groups whose tagged challan is not a book challan have a NULL date here
                        ' and are left out.
                        If IIf(IsDBNull(rs1("DateOfDeposit")) = True, "", rs1("DateOfDeposit")) <> "" Then

                            '##: Code Modify for the lblAssesseeNo..If Assessee No were in Text then 
                            rowAnnexureI = dtAnnexureI.NewRow()
                            '##: Code Modify for the lblAssesseeNo..If Assessee No were in Text then 

                            rowAnnexureI("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowAnnexureI("AY") = txtAY.Text
                            rowAnnexureI("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            rowAnnexureI("CertificateID") = dblMaxCertificateID

                            ' Summed TDS of this name's placeholder-PAN transactions on one
                            ' challan.
                            rowAnnexureI("TotalTaxDeposited") = Val(IIf(IsDBNull(rs1("TotalTaxDeposited")) = True, 0, rs1("TotalTaxDeposited")))
                            rowAnnexureI("ReceiptNoOf24G") = IIf(IsDBNull(rs1("BSRCode")) = True, "", rs1("BSRCode"))
                            rowAnnexureI("DDOSequenceNo") = IIf(IsDBNull(rs1("ChallanNo")) = True, "", rs1("ChallanNo"))
                            rowAnnexureI("DateOfDeposit") = IIf(IsDBNull(rs1("DateOfDeposit")) = True, "__/__/____", rs1("DateOfDeposit"))

                            dtAnnexureI.Rows.Add(rowAnnexureI)
                        End If
                    End While
                    rs1.Close()
                Else
                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From " & strCertificateTable & " A Left Join  (Select AssesseeNo,  ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & " Where AssesseeNo =" + lblAssesseeNo.Text + " And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "'  And Upper( Left(ModeOfDeposite,1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo And  A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" + _
                             " Where A.AssesseeNo =" + lblAssesseeNo.Text + " And  ifnull(A.UpdationMode,'') Not IN ('Delete')  And A.ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "'  And A.Quarter ='" & SqlText(cboQuarter.Text) & "' And RTrim(LTrim(DeducteeName)) = '" & SqlText(strDeducteeName) & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                    MyReader1 = Connect.GetReaderMysql(strSQL)

                    While MyReader1.Read()
                        If IIf(IsDBNull(MyReader1("DateOfDeposit")) = True, "", MyReader1("DateOfDeposit")) <> "" Then

                            '##: Code Modify for the lblAssesseeNo..If Assessee No were in Text then 
                            rowAnnexureI = dtAnnexureI.NewRow()
                            '##: Code Modify for the lblAssesseeNo..If Assessee No were in Text then 

                            rowAnnexureI("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowAnnexureI("AY") = txtAY.Text
                            rowAnnexureI("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            rowAnnexureI("CertificateID") = dblMaxCertificateID

                            rowAnnexureI("TotalTaxDeposited") = Val(IIf(IsDBNull(MyReader1("TotalTaxDeposited")) = True, 0, MyReader1("TotalTaxDeposited")))
                            rowAnnexureI("ReceiptNoOf24G") = IIf(IsDBNull(MyReader1("BSRCode")) = True, "", MyReader1("BSRCode"))
                            rowAnnexureI("DDOSequenceNo") = IIf(IsDBNull(MyReader1("ChallanNo")) = True, "", MyReader1("ChallanNo"))
                            rowAnnexureI("DateOfDeposit") = IIf(IsDBNull(MyReader1("DateOfDeposit")) = True, "__/__/____", MyReader1("DateOfDeposit"))

                            dtAnnexureI.Rows.Add(rowAnnexureI)
                        End If
                    End While
                    MyReader1.Close()
                End If
                If Not blnIsMySql Then
                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From " & strCertificateTable & " A Left Join  (Select AssesseeNo, BSRCode, DateOfDeposit, ChallanID,ReturnType, ChallanNo From " & strChallanTable & " Where AssesseeNo =" + lblAssesseeNo.Text + " And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "' " + _
                             " And ( Upper( Left(ModeOfDeposite,1) ) = 'C' Or ModeOfDeposite IS NULL or Upper( ModeOfDeposite ) = ''  )) B on A.AssesseeNo = B.AssesseeNo and  A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" + _
                             " Where A.AssesseeNo =" + lblAssesseeNo.Text + " And isnull(A.UpdationMode,'') Not IN ('Delete')  And A.ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "' " + _
                             " And A.Quarter ='" & SqlText(cboQuarter.Text) & "' " + _
                             " And RTrim(LTrim(DeducteeName)) = '" & SqlText(strDeducteeName) & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                    rs1 = Connect.GetReader(strSQL)

                    While rs1.Read()
                        ' A NULL or blank deposit date means no qualifying challan, so no row is
                        ' added.
                        If IIf(IsDBNull(rs1("DateOfDeposit")) = True, "", rs1("DateOfDeposit")) <> "" Then
                            rowAnnexureII = dtAnnexureII.NewRow()
                            '##: Code Modify for the lblAssesseeNo..If Assessee No were in Text then 
                            rowAnnexureII("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowAnnexureII("AY") = txtAY.Text
                            rowAnnexureII("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            rowAnnexureII("CertificateID") = dblMaxCertificateID
                            ' Summed TDS per challan, with NULL stored as 0.
                            rowAnnexureII("TotalTaxDeposited") = Val(IIf(IsDBNull(rs1("TotalTaxDeposited")) = True, 0, rs1("TotalTaxDeposited")))
                            rowAnnexureII("BankBranchCode") = IIf(IsDBNull(rs1("BSRCode")) = True, "", rs1("BSRCode"))
                            rowAnnexureII("DateOfDeposit") = IIf(IsDBNull(rs1("DateOfDeposit")) = True, "", rs1("DateOfDeposit"))
                            rowAnnexureII("ChallanSerialNo") = IIf(IsDBNull(rs1("ChallanNo")) = True, "", rs1("ChallanNo"))

                            dtAnnexureII.Rows.Add(rowAnnexureII)
                        End If
                    End While
                    rs1.Close()
                Else

                    strSQL = "Select A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited  From " & strCertificateTable & " A Left Join  (Select AssesseeNo, BSRCode, DateOfDeposit, ChallanID,ReturnType, ChallanNo From " & strChallanTable & " Where AssesseeNo =" + lblAssesseeNo.Text + " And ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "' " + _
                            " And ( Upper( Left(ModeOfDeposite,1) ) = 'C' Or ModeOfDeposite IS NULL or Upper( ModeOfDeposite ) = ''  )) B on A.AssesseeNo = B.AssesseeNo and  A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" + _
                            " Where A.AssesseeNo =" + lblAssesseeNo.Text + " And ifnull(A.UpdationMode,'') Not IN ('Delete')  And A.ReturnType = '" + IIf(blnRevised = True, "Revised", "Original") + "' " + _
                            " And A.Quarter ='" & SqlText(cboQuarter.Text) & "' " + _
                            " And RTrim(LTrim(DeducteeName)) = '" & SqlText(strDeducteeName) & "' And A.PAN IN ('','PANNOTAVBL','PANAPPLIED','PANINVALID') Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                    MyReader1 = Connect.GetReaderMysql(strSQL)

                    While MyReader1.Read()
                        If IIf(IsDBNull(MyReader1("DateOfDeposit")) = True, "", MyReader1("DateOfDeposit")) <> "" Then
                            rowAnnexureII = dtAnnexureII.NewRow()
                            '##: Code Modify for the lblAssesseeNo..If Assessee No were in Text then 
                            rowAnnexureII("AssesseeNo") = Val(lblAssesseeNo.Text)
                            rowAnnexureII("AY") = txtAY.Text
                            rowAnnexureII("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                            rowAnnexureII("CertificateID") = dblMaxCertificateID
                            rowAnnexureII("TotalTaxDeposited") = Val(IIf(IsDBNull(MyReader1("TotalTaxDeposited")) = True, 0, MyReader1("TotalTaxDeposited")))
                            rowAnnexureII("BankBranchCode") = IIf(IsDBNull(MyReader1("BSRCode")) = True, "", MyReader1("BSRCode"))
                            rowAnnexureII("DateOfDeposit") = IIf(IsDBNull(MyReader1("DateOfDeposit")) = True, "", MyReader1("DateOfDeposit"))
                            rowAnnexureII("ChallanSerialNo") = IIf(IsDBNull(MyReader1("ChallanNo")) = True, "", MyReader1("ChallanNo"))

                            dtAnnexureII.Rows.Add(rowAnnexureII)
                        End If
                    End While
                    MyReader1.Close()
                End If

' Target of the duplicate-name skip.
NextDeducteeName:
                i = i + 1
            Next
            ' The saves run in order: certificates first, then the payment summary and both
            ' annexures. Each call is given the same select text the table was loaded from.
            Connect.UpdateDataSet(ssql1, dtCertificate)
            Connect.UpdateDataSet(SqlPaymentSummary, dtPaymentSummary)
            Connect.UpdateDataSet(SqlAnnexureI, dtAnnexureI)
            Connect.UpdateDataSet(SqlAnnexureII, dtAnnexureII)
            ' Clearing the parent copy marks the certificates as saved. If the message or the list
            ' reload below then fails, the handler receives Nothing for TDS_Form16A.
            dtOld16A = Nothing

            MsgBox("Certificate Generated Successfully", MsgBoxStyle.Information)
            LoadSavedList()
        End If
' Shared exit for normal completion and for the handler's Resume, which clears the error state
' before leaving.
ExitProc:
        Exit Sub
ErrHandler:
        ' The message names the routine and the error text. The restore call below receives
        ' whichever copies exist; any not yet taken are still Nothing.
        MsgBox("Error at frmForm131_16A : GenerateFromNonSalaryTDSComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' The certificates deleted above are put back, as the new ones were not saved.
        RestoreDeletedCertificates(dtOldSummary, dtOldAnnexureI, dtOldAnnexureII, dtOld16A)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Escapes a value for use inside single quotes in the SQL built above. On MySQL it goes
    ''' through MySqlHelper.EscapeString, which escapes quotes and other special characters with
    ''' backslashes. On SQL Server each single quote is doubled, so O'Neil becomes O''Neil. Nothing
    ''' returns an empty string, which yields the literal ''.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        If strValue Is Nothing Then Return ""
        If blnIsMySql Then
            Return MySqlHelper.EscapeString(strValue)
        End If
        Return Replace(strValue, "'", "''")
    End Function

End Class
