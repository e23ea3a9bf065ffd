' Regenerates Form 16 certificates for the current assessee, assessment year and certificate kind.
' The button handler asks for confirmation and clears the nine per-certificate tables for that
' key. It then calls GenerateCertificateFrom24Q or GenerateCertificateFromComputation and reloads
' the saved list. The computation path rewrites the file header, trailer and certificate-info rows
' and creates one certificate per annual salary row. For each certificate it calls the payment
' summary, annexure and Part B importers with the same PAN, name and number. Both methods read the
' key from the same radio buttons and the first four characters of txtAY.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any error in this handler or in the generator it calls lands at L1, which also skips the
    ''' success message and the list reload.
    ''' </summary>
    Private Sub btnGenerateCertificate_Click(sender As Object, e As EventArgs) Handles btnGenerateCertificate.Click
        On Error GoTo L1
        Dim sqlstring As String
        Dim strFormType As String = ""

        ' When no radio button is checked, strFormType stays "" and the deletes below match rows
        ' whose FormType is empty.
        If radManual.Checked Then
            strFormType = "16-Manual"
        ElseIf rad24Q.Checked Then
            strFormType = "16-24Q"
        ElseIf radComputation.Checked Then
            strFormType = "16-Corporate"
        End If


        ' Nothing is deleted or generated unless the user answers Yes.
        If MsgBox("This will delete all existing generated certificate for the selected criterion and generate the certificate freshly. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' Every delete uses the same key: the assessee number as a bare numeric literal, the
            ' AY cut to four characters (for example "2020-2021" gives "2020"), and the form type.
            sqlstring = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
            Connect.RunSql(sqlstring)

            sqlstring = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
            Connect.RunSql(sqlstring)

            sqlstring = "Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
            Connect.RunSql(sqlstring)

            sqlstring = "Delete From TDS_TRACES_Form_16_PartB Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
            Connect.RunSql(sqlstring)

            sqlstring = "Delete From TDS_TRACES_Form16_ChapVIA_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
            Connect.RunSql(sqlstring)

            sqlstring = "Delete From TDS_TRACES_Form16_Deduction10_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
            Connect.RunSql(sqlstring)

            sqlstring = "Delete From TDS_TRACES_Form16_Investment_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
            Connect.RunSql(sqlstring)

            sqlstring = "Delete From TDS_TRACES_Form16_Other_Income_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
            Connect.RunSql(sqlstring)

            sqlstring = "Delete From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
            Connect.RunSql(sqlstring)

            ' Only the 24Q option uses the 24Q generator. Manual and Corporate both go through the
            ' computation generator, which tells them apart by strFormType and the certificate
            ' prefix.
            If rad24Q.Checked Then
                GenerateCertificateFrom24Q()
            Else
                GenerateCertificateFromComputation()
            End If
            ' This is also reached when the generator returns early because the salary table is
            ' missing.
            MsgBox("Certificate Generate Successfully")
            LoadSavedList()
        End If

L0:
        Exit Sub
L1:
        ' The message names this handler. Resume L0 then leaves the sub without reloading the
        ' list.
        MsgBox("Error at frmForm16 : btnGenerateCertificate_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' The certificate-info rows are collected in memory and written once after the loop. The
    ''' header and trailer are written straight away.
    ''' </summary>
    Private Sub GenerateCertificateFromComputation()

        Dim sqlstring As String
        On Error GoTo L1
        ' The source table name ends in the FY text from the assessee index form. For example, FY
        ' "2019-2020" gives "TDS_AnnualSalaryTDSTransaction_2019-2020".
        Dim strTableName As String = "TDS_AnnualSalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' A missing table ends the method with a message instead of an error, so the caller
        ' continues normally.
        If CheckTableExist(strTableName) = False Then
            MsgBox("Annual Salary Details Not Present in Computation Module for Selected AY. Certificate can not be generated")
            Exit Sub
        End If

        Dim rsComputation As SqlDataReader

        Dim strFormType As String = ""
        If radManual.Checked Then
            strFormType = "16-Manual"
        ElseIf rad24Q.Checked Then
            strFormType = "16-24Q"
        ElseIf radComputation.Checked Then
            strFormType = "16-Corporate"
        End If

        ' The header is replaced rather than updated. The select that follows runs after the
        ' delete, so it returns an empty table that still has the column layout for NewRow.
        sqlstring = "Delete From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
        CheckDatabaseConnection()
        RunSql(sqlstring)
        Dim rsFileHeader16 As New DataTable
        sqlstring = "Select * From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
        rsFileHeader16 = GetTable(sqlstring)
        Dim newRowFileHeader16 As DataRow
        newRowFileHeader16 = rsFileHeader16.NewRow
        ' Address lines, state, pin, phone and email are stored as empty strings. Only the name
        ' and first address line come from the form.
        newRowFileHeader16("AssesseeNo") = Val(lblAssesseeNo.Text)
        newRowFileHeader16("AY") = Strings.Left(txtAY.Text, 4)
        newRowFileHeader16("DeductorName") = txtEmployerName.Text
        newRowFileHeader16("DeductorAddress1") = txtEmployerAddress.Text
        newRowFileHeader16("DeductorAddress2") = ""
        newRowFileHeader16("DeductorAddress3") = ""
        newRowFileHeader16("DeductorAddress4") = ""
        newRowFileHeader16("DeductorAddress5") = ""
        newRowFileHeader16("DeductorState") = ""
        newRowFileHeader16("DeductorPincode") = ""
        newRowFileHeader16("DeductorPhone") = ""
        newRowFileHeader16("DeductorEmail") = ""
        newRowFileHeader16("DeductorPAN") = txtEmployerPAN.Text
        newRowFileHeader16("DeductorTAN") = txtTAN.Text
        newRowFileHeader16("ProvReceiptNo") = ""
        newRowFileHeader16("CITName") = txtCITAddress.Text
        newRowFileHeader16("CITAddress1") = ""
        newRowFileHeader16("CITAddress2") = ""
        newRowFileHeader16("CITAddress3") = ""
        newRowFileHeader16("CITAddress4") = ""
        newRowFileHeader16("CITAddress5") = ""
        newRowFileHeader16("CITCity") = txtCITCity.Text
        newRowFileHeader16("CITPin") = txtCITPin.Text
        newRowFileHeader16("PeriodFrom") = mskPeriodFrom.Text
        newRowFileHeader16("PeriodTo") = mskPeriodTo.Text
        newRowFileHeader16("LastUudatedOn") = ""
        newRowFileHeader16("FormType") = strFormType
        rsFileHeader16.Rows.Add(newRowFileHeader16)
        ' The same select text goes to UpdateDataSet with the table that now holds the single new
        ' row.
        UpdateDataSet(sqlstring, rsFileHeader16)

        '----------------------------------End of File Header----------------------------------------------

        '-----------------------------------File Trailer----------------------------------------------------
        sqlstring = "Delete From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
        ' The trailer follows the header pattern: delete the key, fetch the empty shape, then add
        ' one row.
        CheckDatabaseConnection()
        RunSql(sqlstring)
        Dim rsFileTrailer As New DataTable
        sqlstring = "Select * From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
        rsFileTrailer = GetTable(sqlstring)
        Dim newRowFileTrailer As DataRow
        newRowFileTrailer = rsFileTrailer.NewRow
        newRowFileTrailer("AssesseeNo") = Val(lblAssesseeNo.Text)
        newRowFileTrailer("AY") = Strings.Left(txtAY.Text, 4)
        newRowFileTrailer("FormType") = strFormType
        ' The running program's product version is written as the utility version.
        newRowFileTrailer("UtilityVersion") = Application.ProductVersion
        newRowFileTrailer("AuthorizePerson") = txtPersonResponsibleName.Text
        newRowFileTrailer("AuthorizePersonFatherName") = txtSonOrDaughterOf.Text
        newRowFileTrailer("Designation") = txtCapacity.Text
        newRowFileTrailer("CityPlace") = txtPlace.Text
        rsFileTrailer.Rows.Add(newRowFileTrailer)
        UpdateDataSet(sqlstring, rsFileTrailer)


        ' Only an exact "Revised" in the Q4 box selects revised salary rows. Every other value,
        ' blank included, selects "Original".
        Dim blnRevisedReturn As Boolean = False
        If cboQ4.Text = "Revised" Then
            blnRevisedReturn = True
        Else
            blnRevisedReturn = False
        End If

        ' The click handler has already deleted these rows. Repeating the delete here keeps the
        ' table empty even when this method is called on its own.
        sqlstring = "Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
        CheckDatabaseConnection()
        RunSql(sqlstring)
        Dim rsCertificateInfo As New DataTable
        sqlstring = "Select * From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
        ' sqlstring is reused for the salary and deductee queries below, so the certificate-info
        ' select is kept here for the final UpdateDataSet.
        Dim strInfoSQL As String = sqlstring
        rsCertificateInfo = GetTable(sqlstring)
        Dim newRowCertificate As DataRow

        Dim lngCount As Long = 0

        ' Both dialects treat a null UpdationMode as "" and leave out rows marked 'Delete'.
        ' Ordering by ID fixes the certificate numbering order.
        If Not blnIsMySql Then
            sqlstring = "Select * From " & strTableName & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Isnull(UpdationMode,'') Not IN ('Delete')  And ReturnType = '" & IIf(blnRevisedReturn, "Revised", "Original") & "' Order by ID"
        Else
            sqlstring = "Select * From " & strTableName & "  where AssesseeNo = " & lblAssesseeNo.Text & " And Ifnull(UpdationMode,'') Not IN ('Delete')  And ReturnType = '" & IIf(blnRevisedReturn, "Revised", "Original") & "' Order by ID"
        End If
        Dim rsComputationList As New DataTable
        rsComputationList = GetTable(sqlstring)
        Dim RowComputation As DataRow

        Dim strPAN As String = ""
        Dim strDeducteeName As String = ""
        Dim sglTotalTDSDeposited As Double = 0
        Dim sglTotalTDSDeducted As Double = 0
        Dim strCertificateNo As String = ""


        ' Each surviving salary row becomes one certificate. An empty result produces none, and
        ' only the header and trailer are written.
        For lngCount = 0 To rsComputationList.Rows.Count - 1
            RowComputation = rsComputationList.Rows(lngCount)

            newRowCertificate = rsCertificateInfo.NewRow
            newRowCertificate("AssesseeNo") = Val(lblAssesseeNo.Text)
            newRowCertificate("AY") = Strings.Left(txtAY.Text, 4)
            newRowCertificate("FormType") = strFormType

            If radManual.Checked = True Then
                ' The + binds tighter than &, so the serial is lngCount + 1. For example, with TAN
                ' "MUMA12345B", FY "2019-2020" and the third row, the Corporate number is
                ' "C-MUM-2019-2020-3".
                strCertificateNo = "M-" & Strings.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & lngCount + 1
            ElseIf rad24Q.Checked Then
                strCertificateNo = "E-" & Strings.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & lngCount + 1
            ElseIf radComputation.Checked Then
                strCertificateNo = "C-" & Strings.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & lngCount + 1
            End If

            newRowCertificate("CertificateNo") = strCertificateNo

            ' A null name becomes "", and spaces at either end are trimmed.
            strDeducteeName = IIf(IsDBNull(RowComputation("EmployeeName")), "", RowComputation("EmployeeName")).ToString.Trim
            newRowCertificate("DeducteeName") = strDeducteeName

            ' A date stored on the salary row is used if it parses, formatted like "01-Apr-2019".
            ' Otherwise the form's period is used.
            If IsDate(IIf(IsDBNull(RowComputation("PeriodFrom")), "", RowComputation("PeriodFrom")).ToString.Trim) = True Then
                newRowCertificate("PeriodFrom") = CDate(IIf(IsDBNull(RowComputation("PeriodFrom")), "", RowComputation("PeriodFrom")).ToString.Trim).ToString("dd-MMM-yyyy")
            Else
                ' CDate throws when the masked box does not hold a date, and the method jumps to
                ' L1.
                newRowCertificate("PeriodFrom") = CDate(Me.mskPeriodFrom.Text).ToString("dd-MMM-yyyy")
            End If
            If IsDate(IIf(IsDBNull(RowComputation("PeriodTo")), "", RowComputation("PeriodTo")).ToString.Trim) = True Then
                newRowCertificate("PeriodTo") = CDate(IIf(IsDBNull(RowComputation("PeriodTo")), "", RowComputation("PeriodTo")).ToString.Trim).ToString("dd-MMM-yyyy")
            Else
                newRowCertificate("PeriodTo") = CDate(Me.mskPeriodTo.Text).ToString("dd-MMM-yyyy")
            End If

            ' The trimmed PAN links this certificate to the deductee lookup and to all four
            ' importer calls below.
            strPAN = IIf(IsDBNull(RowComputation("PAN")), "", RowComputation("PAN")).ToString.Trim

            newRowCertificate("DeducteePAN") = strPAN

            ' The address is looked up only when CheckPan accepts the PAN. Only the first matching
            ' 24Q deductee row is read.
            If CheckPan(strPAN) Then
                sqlstring = "Select Address1,Address2,Address3,Pin ,Designation From TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And PAN='" & strPAN & "' And FormNo='24Q'"

                If Not blnIsMySql Then

                    rsComputation = GetReader(sqlstring)
                    If rsComputation.Read = True Then
                        newRowCertificate("Address1") = IIf(IsDBNull(rsComputation("Address1")), "", rsComputation("Address1"))
                        newRowCertificate("Address2") = IIf(IsDBNull(rsComputation("Address2")), "", rsComputation("Address2"))
                        newRowCertificate("Address3") = IIf(IsDBNull(rsComputation("Address3")), "", rsComputation("Address3"))
                        ' The pin code is stored in the fourth address slot.
                        newRowCertificate("Address4") = IIf(IsDBNull(rsComputation("Pin")), "", rsComputation("Pin"))
                        If rsComputation("Designation").ToString <> "" Then
                            ' A non-empty designation is saved with its label, for example ",
                            ' Designation:Manager". An empty one leaves the fifth slot blank.
                            newRowCertificate("Address5") = ", Designation:" & rsComputation("Designation").ToString
                        Else
                            newRowCertificate("Address5") = ""
                        End If

                    Else
                        newRowCertificate("Address1") = ""
                        newRowCertificate("Address2") = ""
                        newRowCertificate("Address3") = ""
                        newRowCertificate("Address4") = ""
                        newRowCertificate("Address5") = ""
                    End If
                    rsComputation.Close()
                    If rsComputation IsNot Nothing Then rsComputation.Close()
                Else
                    Dim rsComputationMysql As MySqlDataReader = GetReaderMysql(sqlstring)
                    If rsComputationMysql.Read = True Then
                        newRowCertificate("Address1") = IIf(IsDBNull(rsComputationMysql("Address1")), "", rsComputationMysql("Address1"))
                        newRowCertificate("Address2") = IIf(IsDBNull(rsComputationMysql("Address2")), "", rsComputationMysql("Address2"))
                        newRowCertificate("Address3") = IIf(IsDBNull(rsComputationMysql("Address3")), "", rsComputationMysql("Address3"))
                        newRowCertificate("Address4") = IIf(IsDBNull(rsComputationMysql("Pin")), "", rsComputationMysql("Pin"))
                        If rsComputationMysql("Designation").ToString <> "" Then
                            newRowCertificate("Address5") = ", Designation:" & rsComputationMysql("Designation").ToString
                        Else
                            newRowCertificate("Address5") = ""
                        End If
                    Else
                        newRowCertificate("Address1") = ""
                        newRowCertificate("Address2") = ""
                        newRowCertificate("Address3") = ""
                        newRowCertificate("Address4") = ""
                        newRowCertificate("Address5") = ""
                    End If
                    rsComputationMysql.Close()
                    If rsComputationMysql IsNot Nothing Then rsComputationMysql.Close()

                End If

            Else
                ' A PAN rejected by CheckPan gets five blank address lines and no lookup.
                newRowCertificate("Address1") = ""
                newRowCertificate("Address2") = ""
                newRowCertificate("Address3") = ""
                newRowCertificate("Address4") = ""
                newRowCertificate("Address5") = ""
            End If

            ' Both totals are reset for each deductee. Whatever they hold after
            ' ImportPaymentSummaryComputation returns is stored on the certificate and passed to
            ' the Part B import.
            sglTotalTDSDeposited = 0
            sglTotalTDSDeducted = 0
            ImportPaymentSummaryComputation(strPAN, strDeducteeName, strCertificateNo, sglTotalTDSDeposited, sglTotalTDSDeducted)

            newRowCertificate("TotalTDSDeposited") = sglTotalTDSDeposited
            ' CLng rounds to the nearest whole number, with halves going to the even number. So
            ' 1234.5 is worded as 1234 and 1235.5 as 1236.
            newRowCertificate("AmtToWord") = AmtToWords(CLng(sglTotalTDSDeposited))

            newRowCertificate("TotalTDSDeducted") = sglTotalTDSDeducted


            ' The row is only added in memory here. It is saved after the loop finishes.
            rsCertificateInfo.Rows.Add(newRowCertificate)

            '----------------------------------------------------------------------------------------------------------------------
            ImportAnnexureIComputation(strPAN, strDeducteeName, strCertificateNo)
            ' The annexure and Part B imports use the same PAN, name and certificate number as the
            ' info row, which keeps the tables linked by CertificateNo.
            ImportAnnexureIIComputation(strPAN, strDeducteeName, strCertificateNo)
            Import16PARTBNewComputation(strPAN, strDeducteeName, strCertificateNo, sglTotalTDSDeposited)


        Next
        ' A failure earlier in the loop jumps to L1 before this line, so no certificate-info row
        ' from this run is saved.
        UpdateDataSet(strInfoSQL, rsCertificateInfo)

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm16 : GenerateCertificateFromComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' After showing its own message, the method raises the error again. The click handler's L1
        ' then shows a second message and skips the success message.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub


End Class
