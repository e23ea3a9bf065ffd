' Builds the stored Form 16 certificate data for one assessee from the annual salary computation
' table of the selected financial year. A header row and a trailer row are replaced first. Then
' each non-deleted transaction row becomes one certificate info row with a generated certificate
' number and deductee address. That same loop calls the payment summary, annexure and Part B
' import routines. The three certificate tables are keyed by assessee number, the first four
' characters of txtAY and the form type. Existing rows for that key are deleted before new ones
' are written.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form

    Private Sub GenerateCertificateFromComputation()

        ' Any runtime error jumps to L1, shows a message and leaves the method, so earlier writes
        ' stay in place.
        On Error GoTo L1

        Dim tstr As String
        Dim tnStr As String

        Dim rsTrafficDetails As DataTable
        Dim drTrafficDetails As DataRow

        Dim TransactionTable As String

        ' Hyphens in the year text become underscores to form the table name. On MySQL the name is
        ' wrapped in backticks for the later SELECT.
        If blnIsMySql = False Then
            TransactionTable = "TDS_AnnualSalaryTDSTransactionNew_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        Else
            TransactionTable = "`TDS_AnnualSalaryTDSTransactionNew_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "`"
        End If

        ' Trim removes the backticks from both ends, so the existence check always receives the
        ' bare table name.
        If CheckTableExist(TransactionTable.Trim("`"c)) = False Then
            MsgBox("Annual Salary Details Not Present in Computation Module for Selected AY. Certificate can not be generated")
            Exit Sub
        End If

        Dim FormType As String
        FormType = ""

        ' If no option is checked, FormType stays empty and the delete and select below match only
        ' rows whose FormType is an empty string.
        If radManual.Checked = True Then
            FormType = "16New-Manual"
        ElseIf rad24Q.Checked = True Then
            FormType = "16New-24Q"
        ElseIf radComputation.Checked = True Then
            FormType = "16New-Corporate"
        End If

        '****************FHR**********************************************
        tstr = "Delete From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "' And FormType='" & FormType & "'"
        ' Deleting first means the SELECT below returns no rows. It only supplies the table's
        ' columns for NewRow, and UpdateDataSet then inserts exactly one header row.
        RunSql(tstr)

        rsTrafficDetails = New DataTable
        tstr = "Select * From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "' And FormType='" & FormType & "'"
        rsTrafficDetails = GetTable(tstr)

        drTrafficDetails = rsTrafficDetails.NewRow
        drTrafficDetails("AssesseeNo") = Val(lblAssesseeNo.Text)
        drTrafficDetails("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)

        drTrafficDetails("DeductorName") = txtEmployerName.Text
        drTrafficDetails("DeductorAddress1") = txtEmployerAddress.Text
        drTrafficDetails("DeductorAddress2") = ""
        drTrafficDetails("DeductorAddress3") = ""
        drTrafficDetails("DeductorAddress4") = ""
        drTrafficDetails("DeductorAddress5") = ""
        drTrafficDetails("DeductorState") = ""
        drTrafficDetails("DeductorPincode") = ""
        drTrafficDetails("DeductorPhone") = ""
        drTrafficDetails("DeductorEmail") = ""
        drTrafficDetails("DeductorPAN") = txtEmployerPAN.Text
        drTrafficDetails("DeductorTAN") = txtTAN.Text
        drTrafficDetails("ProvReceiptNo") = ""

        drTrafficDetails("CITName") = txtCITAddress.Text
        drTrafficDetails("CITAddress1") = ""
        drTrafficDetails("CITAddress2") = ""
        drTrafficDetails("CITAddress3") = ""
        drTrafficDetails("CITAddress4") = ""
        drTrafficDetails("CITAddress5") = ""
        drTrafficDetails("CITCity") = txtCITCity.Text

        drTrafficDetails("PeriodFrom") = mskPeriodFrom.Text
        drTrafficDetails("PeriodTo") = mskPeriodTo.Text
        drTrafficDetails("LastUudatedOn") = ""

        drTrafficDetails("FormType") = FormType
        rsTrafficDetails.Rows.Add(drTrafficDetails)
        ' The same SELECT text is passed so UpdateDataSet can work out the target table and
        ' columns for the insert.
        UpdateDataSet(tstr, rsTrafficDetails)

        tstr = "Delete From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "' And FormType='" & FormType & "'"
        RunSql(tstr)

        rsTrafficDetails = New DataTable
        tstr = "Select * From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "' And FormType='" & FormType & "'"
        rsTrafficDetails = GetTable(tstr)

        drTrafficDetails = rsTrafficDetails.NewRow
        drTrafficDetails("AssesseeNo") = Val(lblAssesseeNo.Text)
        drTrafficDetails("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
        drTrafficDetails("FormType") = FormType

        ' The trailer records the running application's product version.
        drTrafficDetails("UtilityVersion") = Application.ProductVersion()

        drTrafficDetails("AuthorizePerson") = txtPersonResponsibleName.Text
        drTrafficDetails("AuthorizePersonFatherName") = txtSonOrDaughterOf.Text

        drTrafficDetails("Designation") = txtCapacity.Text
        drTrafficDetails("CityPlace") = txtPlace.Text
        rsTrafficDetails.Rows.Add(drTrafficDetails)
        UpdateDataSet(tstr, rsTrafficDetails)
        '*******************************FTR******************************************
        '*******************************FTR******************************************
        '*******************************FTR******************************************
        '*******************************FTR******************************************


        Dim blIsRevised As Boolean
        blIsRevised = False

        ' Only the exact text "Revised" selects revised rows. Any other Q4 value, including blank,
        ' reads the original return.
        If cboQ4.Text = "Revised" Then
            blIsRevised = True
        Else
            blIsRevised = False
        End If


        Dim Q2 As Long

        Q2 = 0

        If blnIsMySql = False Then
            ' Rows whose UpdationMode is 'Delete' are excluded, and a NULL mode counts as not
            ' deleted. Ordering by ID fixes the sequence that numbers the certificates.
            tnStr = "Select * From [" & TransactionTable & "]  where AssesseeNo = " & lblAssesseeNo.Text & " And Isnull(UpdationMode,'') Not IN ('Delete')  And ReturnType = '" & IIf(blIsRevised = True, "Revised", "Original") & "' Order by ID"
        Else
            tnStr = "Select * From " & TransactionTable & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Ifnull(UpdationMode,'') Not IN ('Delete')  And ReturnType = '" & IIf(blIsRevised = True, "Revised", "Original") & "' Order by ID"
        End If

        Dim rsAnnualSummary As DataTable = GetTable(tnStr)
        Dim rAnnualSummary As DataRow

        ' Every row is checked before any info row is removed. A row passes if its own date or the
        ' form's date is valid, separately for the start and the end. The header and trailer are
        ' already rewritten when this check exits.
        For Q2 = 0 To rsAnnualSummary.Rows.Count - 1
            rAnnualSummary = rsAnnualSummary.Rows(Q2)
            If (IsDate(rAnnualSummary("PeriodFrom").ToString.Trim) = False And IsDate(mskPeriodFrom.Text) = False) Or (IsDate(rAnnualSummary("PeriodTo").ToString.Trim) = False And IsDate(mskPeriodTo.Text) = False) Then
                MsgBox("Valid Period From / Period To required. Certificate can not be generated")
                Exit Sub
            End If
        Next Q2

        ' Info rows are deleted only after validation passes, so a failed check keeps the previous
        ' certificates.
        tstr = "Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "' And FormType='" & FormType & "'"
        RunSql(tstr)

        rsTrafficDetails = New DataTable
        tstr = "Select * From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "' And FormType='" & FormType & "'"
        rsTrafficDetails = GetTable(tstr)

        ' tstr is reused for the deductee lookup inside the loop, so the info SELECT is kept here
        ' for the single write after the loop.
        Dim tInfoStr As String = tstr

        Dim tDeducteePAN As String = ""
        Dim tDeducteeName As String = ""
        Dim CertificateToPassed As String = ""

        For Q2 = 0 To rsAnnualSummary.Rows.Count - 1
            rAnnualSummary = rsAnnualSummary.Rows(Q2)

            drTrafficDetails = rsTrafficDetails.NewRow
            drTrafficDetails("AssesseeNo") = Val(lblAssesseeNo.Text)
            drTrafficDetails("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
            drTrafficDetails("FormType") = FormType

            ' The number is a mode letter, the first three TAN characters, the raw year text and a
            ' one-based position. For TAN starting "XYZ", year "2025-26", Computation mode and the
            ' third row, it is "C-XYZ-2025-26-3". With no option checked, the previous value is
            ' kept.
            If radManual.Checked = True Then
                CertificateToPassed = "M" & "-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & (Q2 + 1)
            ElseIf rad24Q.Checked = True Then
                CertificateToPassed = "E" & "-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & (Q2 + 1)
            ElseIf radComputation.Checked = True Then
                CertificateToPassed = "C" & "-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & (Q2 + 1)
            End If


            drTrafficDetails("CertificateNo") = CertificateToPassed


            ' A NULL name becomes an empty string, and the result is trimmed.
            tDeducteeName = IIf(IsDBNull(rAnnualSummary("EmployeeName")) = True, "", rAnnualSummary("EmployeeName")).ToString.Trim
            drTrafficDetails("DeducteeName") = tDeducteeName

            ' The row's own date is preferred and the form's date is the fallback. The check above
            ' guarantees one of them parses, and both are stored as text in dd-MMM-yyyy form.
            If IsDate((IIf(IsDBNull(rAnnualSummary("PeriodFrom")) = True, "", rAnnualSummary("PeriodFrom"))).ToString.Trim) = True Then
                drTrafficDetails("PeriodFrom") = CDate((IIf(IsDBNull(rAnnualSummary("PeriodFrom")) = True, "", rAnnualSummary("PeriodFrom"))).ToString.Trim).ToString("dd-MMM-yyyy")
            Else
                drTrafficDetails("PeriodFrom") = CDate(mskPeriodFrom.Text).ToString("dd-MMM-yyyy")
            End If
            If IsDate((IIf(IsDBNull(rAnnualSummary("PeriodTo")) = True, "", rAnnualSummary("PeriodTo"))).ToString.Trim) = True Then
                drTrafficDetails("PeriodTo") = CDate((IIf(IsDBNull(rAnnualSummary("PeriodTo")) = True, "", rAnnualSummary("PeriodTo"))).ToString.Trim).ToString("dd-MMM-yyyy")
            Else
                drTrafficDetails("PeriodTo") = CDate(mskPeriodTo.Text).ToString("dd-MMM-yyyy")
            End If

            tDeducteePAN = IIf(IsDBNull(rAnnualSummary("PAN")) = True, "", rAnnualSummary("PAN")).ToString.Trim
            drTrafficDetails("DeducteePAN") = tDeducteePAN

            Dim dblTotalTDSDeposited As Double
            Dim TotalTDSDeducted As Double

            ' The address is looked up only for a PAN that CheckPan accepts. Otherwise all five
            ' address fields are stored blank.
            If CheckPan(tDeducteePAN) = True Then
                ' Only the first matching 24Q deductee record for this assessee and PAN is read.
                tstr = "Select Address1,Address2,Address3,Pin ,Designation From TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And PAN='" & tDeducteePAN & "' And FormNo='24Q'"
                    If blnIsMySql = False Then
                        Dim dr As SqlClient.SqlDataReader = GetReader(tstr)
                        If dr.Read = True Then
                            drTrafficDetails("Address1") = IIf(IsDBNull(dr("Address1")) = True, "", dr("Address1"))
                            drTrafficDetails("Address2") = IIf(IsDBNull(dr("Address2")) = True, "", dr("Address2"))
                            drTrafficDetails("Address3") = IIf(IsDBNull(dr("Address3")) = True, "", dr("Address3"))
                            ' The PIN goes into Address4. The designation, when present, goes into
                            ' Address5 as ", Designation:" followed by its text.
                            drTrafficDetails("Address4") = IIf(IsDBNull(dr("Pin")) = True, "", dr("Pin"))
                            If dr("Designation").ToString <> "" Then
                                drTrafficDetails("Address5") = ", Designation:" & dr("Designation").ToString
                            Else
                                drTrafficDetails("Address5") = ""
                            End If
                        Else
                            drTrafficDetails("Address1") = ""
                            drTrafficDetails("Address2") = ""
                            drTrafficDetails("Address3") = ""
                            drTrafficDetails("Address4") = ""
                            drTrafficDetails("Address5") = ""
                        End If
                        dr.Close()
                        If dr IsNot Nothing Then
                            dr.Close()
                        End If

                    Else
                        Dim datareader As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(tstr)
                        If datareader.Read = True Then
                            drTrafficDetails("Address1") = IIf(IsDBNull(datareader("Address1")) = True, "", datareader("Address1"))
                            drTrafficDetails("Address2") = IIf(IsDBNull(datareader("Address2")) = True, "", datareader("Address2"))
                            drTrafficDetails("Address3") = IIf(IsDBNull(datareader("Address3")) = True, "", datareader("Address3"))
                            drTrafficDetails("Address4") = IIf(IsDBNull(datareader("Pin")) = True, "", datareader("Pin"))
                            If datareader("Designation").ToString <> "" Then
                                drTrafficDetails("Address5") = ", Designation:" & datareader("Designation").ToString
                            Else
                                drTrafficDetails("Address5") = ""
                            End If
                        Else
                            drTrafficDetails("Address1") = ""
                            drTrafficDetails("Address2") = ""
                            drTrafficDetails("Address3") = ""
                            drTrafficDetails("Address4") = ""
                            drTrafficDetails("Address5") = ""
                        End If
                        datareader.Close()
                        If datareader IsNot Nothing Then
                            datareader.Close()
                        End If
                    End If
            Else
                drTrafficDetails("Address1") = ""
                drTrafficDetails("Address2") = ""
                drTrafficDetails("Address3") = ""
                drTrafficDetails("Address4") = ""
                drTrafficDetails("Address5") = ""

            End If

            ' Both totals are zeroed for every row and passed to the payment summary import. The
            ' values they hold after that call are what the info row stores.
            dblTotalTDSDeposited = 0
            TotalTDSDeducted = 0

            ImportPaymentSummaryComputation(tDeducteePAN, tDeducteeName, CertificateToPassed, dblTotalTDSDeposited, TotalTDSDeducted)
            drTrafficDetails("TotalTDSDeposited") = dblTotalTDSDeposited
            ' CLng rounds to the nearest whole number and sends halves to the even neighbour. So
            ' 1234.5 is written out as 1234 and 1235.5 as 1236, while the stored deposit keeps its
            ' fraction.
            drTrafficDetails("AmtToWord") = AmtToWords(CLng(dblTotalTDSDeposited))
            drTrafficDetails("TotalTDSDeducted") = TotalTDSDeducted
            rsTrafficDetails.Rows.Add(drTrafficDetails)

            ' These imports run per deductee inside the loop, before the info rows are saved. An
            ' error in a later row therefore leaves earlier annexure data written but no info
            ' rows.
            ImportAnnexureIComputation(tDeducteePAN, tDeducteeName, CertificateToPassed)

            ImportAnnexureIIComputation(tDeducteePAN, tDeducteeName, CertificateToPassed)

            Import16PARTBNewComputation(tDeducteePAN, tDeducteeName, CertificateToPassed, dblTotalTDSDeposited)
        Next Q2

        ' All info rows are inserted in one update after the loop, through the SELECT text saved
        ' before the loop.
        UpdateDataSet(tInfoStr, rsTrafficDetails)

L0:
        Exit Sub
' The message names the method and the error text. Resume L0 then clears the error and exits.
L1:     MsgBox("Error at frmForm130_16 : GenerateCertificateFromComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
