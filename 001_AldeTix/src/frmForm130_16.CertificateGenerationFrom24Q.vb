' Generates Form 16 certificate data for one assessee from the fourth-quarter salary annexure,
' which is stored in a separate table for each financial year. The routine first rewrites one
' file-header row and one trailer row. It then builds one certificate-info row per annexure row,
' each with a generated certificate number, deductee details and payment totals. Every target
' table is keyed by assessee number, the first four characters of the AY text and a form-type
' suffix picked by the radio buttons, and each is cleared by a delete on that key before rows are
' added. Helper imports run for each row inside the loop, while the info rows are saved in one
' batch after it.
Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once the loop finishes, even when the annexure query yields no rows; the early
    ''' exit for a missing table leaves the Boolean default, False.
    ''' </summary>
    Private Function GenerateCertificateFrom24Q() As Boolean
        Dim tblTable As String
        Dim strSql As String
        Dim lngPayCount As Long
        Dim dblAmount As Double, dblTDSAmount As Double
        Dim lngRows As Long
        Dim blnRevised As Boolean
        Dim strCertificateSuffix As String

        ' The table name carries the financial year from the assessee index form with hyphens
        ' swapped for underscores, so a year text "A-B" selects
        ' TDS_AnnualSalaryTDSTransactionNew_A_B.
        tblTable = "TDS_AnnualSalaryTDSTransactionNew_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If CheckTableExist(tblTable) = False Then
            MsgBox("Form 24Q - Quarter-4- Salary Annexure not present for the selected AY. Certificate can not be generated")
            Exit Function
        End If

        ' When no radio button is checked the suffix stays empty, so the deletes and inserts below
        ' use FormType ''.
        strCertificateSuffix = ""
        If radManual.Checked = True Then
            strCertificateSuffix = "16New-Manual"
        ElseIf rad24Q.Checked = True Then
            strCertificateSuffix = "16New-24Q"
        ElseIf radComputation.Checked = True Then
            strCertificateSuffix = "16New-Corporate"
        End If

        ' The delete runs before the select below, so that select returns no rows and only gives
        ' the DataTable its column schema for the new row; rerunning therefore replaces the header
        ' rather than duplicating it.
        strSql = "Delete From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And " & _
                 "AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strCertificateSuffix & "'"
        RunSql(strSql)

        Dim tblTRACESFileHeader_16 As New Data.DataTable
        strSql = "Select * From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And " & _
             "AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strCertificateSuffix & "'"
        tblTRACESFileHeader_16 = GetTable(strSql)
        ' Only name, first address line, PAN, TAN, CIT name and city, and the period come from the
        ' form; the other header columns are stored as empty strings.
        Dim rowTRACESFileHeader_16 As DataRow = tblTRACESFileHeader_16.NewRow
        rowTRACESFileHeader_16.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        rowTRACESFileHeader_16.Item("AY") = Strings.Left(txtAY.Text, 4)
        rowTRACESFileHeader_16.Item("DeductorName") = txtEmployerName.Text
        rowTRACESFileHeader_16.Item("DeductorAddress1") = txtEmployerAddress.Text
        rowTRACESFileHeader_16.Item("DeductorAddress2") = ""
        rowTRACESFileHeader_16.Item("DeductorAddress3") = ""
        rowTRACESFileHeader_16.Item("DeductorAddress4") = ""
        rowTRACESFileHeader_16.Item("DeductorAddress5") = ""
        rowTRACESFileHeader_16.Item("DeductorState") = ""
        rowTRACESFileHeader_16.Item("DeductorPincode") = ""
        rowTRACESFileHeader_16.Item("DeductorPhone") = ""
        rowTRACESFileHeader_16.Item("DeductorEmail") = ""
        rowTRACESFileHeader_16.Item("DeductorPAN") = txtEmployerPAN.Text
        rowTRACESFileHeader_16.Item("DeductorTAN") = txtTAN.Text
        rowTRACESFileHeader_16.Item("ProvReceiptNo") = ""
        rowTRACESFileHeader_16.Item("CITName") = txtCITAddress.Text
        rowTRACESFileHeader_16.Item("CITAddress1") = ""
        rowTRACESFileHeader_16.Item("CITAddress2") = ""
        rowTRACESFileHeader_16.Item("CITAddress3") = ""
        rowTRACESFileHeader_16.Item("CITAddress4") = ""
        rowTRACESFileHeader_16.Item("CITAddress5") = ""
        rowTRACESFileHeader_16.Item("CITCity") = txtCITCity.Text
        rowTRACESFileHeader_16.Item("PeriodFrom") = mskPeriodFrom.Text
        rowTRACESFileHeader_16.Item("PeriodTo") = mskPeriodTo.Text
        rowTRACESFileHeader_16.Item("LastUudatedOn") = ""
        rowTRACESFileHeader_16.Item("FormType") = strCertificateSuffix
        tblTRACESFileHeader_16.Rows.Add(rowTRACESFileHeader_16)

        ' The same select text is passed so the update can map the added row back to the header
        ' table.
        UpdateDataSet(strSql, tblTRACESFileHeader_16)

        ' The trailer follows the same pattern as the header: delete, select for schema, add one
        ' row, update.
        strSql = "Delete From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And " & _
                    "AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strCertificateSuffix & "'"
        RunSql(strSql)

        Dim tblTRACESFileTraler_16 As New Data.DataTable
        strSql = "Select * From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And " & _
                "AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strCertificateSuffix & "'"
        tblTRACESFileTraler_16 = GetTable(strSql)
        Dim rowTRACESFileTraler_16 As DataRow = tblTRACESFileTraler_16.NewRow
        rowTRACESFileTraler_16.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        rowTRACESFileTraler_16.Item("AY") = Strings.Left(txtAY.Text, 4)
        rowTRACESFileTraler_16.Item("FormType") = strCertificateSuffix
        ' Records the running application's product version.
        rowTRACESFileTraler_16.Item("UtilityVersion") = Application.ProductVersion
        rowTRACESFileTraler_16.Item("AuthorizePerson") = txtPersonResponsibleName.Text
        rowTRACESFileTraler_16.Item("AuthorizePersonFatherName") = txtSonOrDaughterOf.Text
        rowTRACESFileTraler_16.Item("Designation") = txtCapacity.Text
        rowTRACESFileTraler_16.Item("CityPlace") = txtPlace.Text
        tblTRACESFileTraler_16.Rows.Add(rowTRACESFileTraler_16)

        UpdateDataSet(strSql, tblTRACESFileTraler_16)

        ' Only the exact text "Revised" selects revised returns; any other value of cboQ4,
        ' including blank, reads rows with ReturnType 'Original'.
        blnRevised = False
        If cboQ4.Text = "Revised" Then
            blnRevised = True
        Else
            blnRevised = False
        End If

        ' Info rows are deleted now, but the new ones are saved only after the loop, so an error
        ' partway through leaves this key with no info rows.
        strSql = "Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And " & _
                  "AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strCertificateSuffix & "'"
        RunSql(strSql)

        Dim tblTraces As New DataTable
        Dim rowTraces As DataRow
        Dim strSqlTraces As String = "Select * From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And " & _
                 "AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strCertificateSuffix & "'"
        tblTraces = GetTable(strSqlTraces)

        lngPayCount = 0
        ' The two branches differ only in the null function: isnull for SQL Server, ifnull for
        ' MySQL. Rows with UpdationMode 'Delete' are skipped, a null mode counts as not deleted,
        ' and ordering by SrNo fixes the certificate numbering sequence.
        If blnIsMySql = False Then
            strSql = "Select * From " & tblTable & "  where AssesseeNo = " & lblAssesseeNo.Text & " And isnull(UpdationMode,'') Not IN ('Delete')  And " & _
                    "ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' Order by SrNo"
        Else
            strSql = "Select * From " & tblTable & "  where AssesseeNo = " & lblAssesseeNo.Text & " And ifnull(UpdationMode,'') Not IN ('Delete')  And " & _
                     "ReturnType = '" & IIf(blnRevised, "Revised", "Original") & "' Order by SrNo"
        End If
        Dim tblTraces_26Q As New DataTable
        Dim rowTraces_26Q As DataRow
        tblTraces_26Q = GetTable(strSql)
        Dim strDeducteePAN As String = ""
        Dim strNameOfDepositer As String = ""
        ' Declared outside the loop, so if no radio button is checked it stays "" for every row.
        Dim strCertificateNo As String = ""
        lngRows = tblTraces_26Q.Rows.Count - 1
        For lngPayCount = 0 To lngRows
            rowTraces_26Q = tblTraces_26Q.Rows(lngPayCount)

            rowTraces = tblTraces.NewRow
            rowTraces.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowTraces.Item("AY") = Strings.Left(txtAY.Text, 4)
            rowTraces.Item("FormType") = strCertificateSuffix

            ' The number is a prefix letter, the first three TAN characters, the FY text and a
            ' 1-based position. For example, the third row (index 2) under the 24Q option, with a
            ' TAN starting "ABC" and FY text "X-Y", yields "E-ABC-X-Y-3". Numbers therefore follow
            ' SrNo order and restart at 1 on every run.
            If radManual.Checked = True Then
                strCertificateNo = "M-" & Strings.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & lngPayCount + 1
            Else
                If rad24Q.Checked = True Then
                    strCertificateNo = "E-" & Strings.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & lngPayCount + 1
                Else
                    If radComputation.Checked = True Then
                        strCertificateNo = "C-" & Strings.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & lngPayCount + 1
                    End If
                End If
            End If
            rowTraces.Item("CertificateNo") = strCertificateNo

            ' A null name column becomes an empty string before trimming.
            strNameOfDepositer = IIf(IsDBNull(rowTraces_26Q.Item("EmployeeName")) = True, "", rowTraces_26Q.Item("EmployeeName")).ToString.Trim
            ' A null PeriodFrom becomes "" and fails IsDate, as does any non-date text, so the
            ' form's period-from is used instead; both paths store the dd-MMM-yyyy text form.
            If IsDate(IIf(IsDBNull(rowTraces_26Q.Item("PeriodFrom")) = True, "", rowTraces_26Q.Item("PeriodFrom")).ToString.Trim) = True Then
                rowTraces.Item("PeriodFrom") = CDate(IIf(IsDBNull(rowTraces_26Q.Item("PeriodFrom")) = True, "", rowTraces_26Q.Item("PeriodFrom")).ToString.Trim).ToString("dd-MMM-yyyy")
            Else
                rowTraces.Item("PeriodFrom") = CDate(mskPeriodFrom.Text).ToString("dd-MMM-yyyy")
            End If
            ' The end of the period uses the same fallback, taking the form's period-to.
            If IsDate(IIf(IsDBNull(rowTraces_26Q.Item("PeriodTo")) = True, "", rowTraces_26Q.Item("PeriodTo")).ToString.Trim) = True Then
                rowTraces.Item("PeriodTo") = CDate(IIf(IsDBNull(rowTraces_26Q.Item("PeriodTo")) = True, "", rowTraces_26Q.Item("PeriodTo")).ToString.Trim).ToString("dd-MMM-yyyy")
            Else
                rowTraces.Item("PeriodTo") = CDate(mskPeriodTo.Text).ToString("dd-MMM-yyyy")
            End If

            rowTraces.Item("DeducteeName") = strNameOfDepositer
            strDeducteePAN = IIf(IsDBNull(rowTraces_26Q.Item("PAN")) = True, "", rowTraces_26Q.Item("PAN")).ToString.Trim
            rowTraces.Item("DeducteePAN") = strDeducteePAN
            ' The address lookup runs only for a PAN that passes CheckPan; every other row gets
            ' all five address fields blank. The deductee is matched by assessee, PAN and FormNo
            ' '24Q', and only the first returned row is read.
            If CheckPan(strDeducteePAN) = True Then
                Dim strSqlAddress As String = "Select Address1,Address2,Address3,Pin From TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And PAN='" & strDeducteePAN & "' And FormNo='24Q'"

                If blnIsMySql = False Then

                    Dim rstTemp As SqlClient.SqlDataReader

                    ' GetReader serves SQL Server; the MySQL branch below does the same field
                    ' mapping through GetReaderMysql.
                    rstTemp = GetReader(strSqlAddress)
                    If rstTemp.Read = True Then
                        rowTraces.Item("Address1") = IIf(IsDBNull(rstTemp.Item("Address1")) = True, "", rstTemp.Item("Address1"))
                        rowTraces.Item("Address2") = IIf(IsDBNull(rstTemp.Item("Address2")) = True, "", rstTemp.Item("Address2"))
                        rowTraces.Item("Address3") = IIf(IsDBNull(rstTemp.Item("Address3")) = True, "", rstTemp.Item("Address3"))
                        ' The pin code is stored in Address4, and Address5 is always blank.
                        rowTraces.Item("Address4") = IIf(IsDBNull(rstTemp.Item("Pin")) = True, "", rstTemp.Item("Pin"))
                        rowTraces.Item("Address5") = ""
                    Else
                        rowTraces.Item("Address1") = ""
                        rowTraces.Item("Address2") = ""
                        rowTraces.Item("Address3") = ""
                        rowTraces.Item("Address4") = ""
                        rowTraces.Item("Address5") = ""
                    End If
                    ' The reader is closed within the same pass, before any query for the next row
                    ' is issued.
                    rstTemp.Close()
                    rstTemp = Nothing
                Else
                    Dim rstTemp As MySql.Data.MySqlClient.MySqlDataReader
                    rstTemp = GetReaderMysql(strSqlAddress)
                    If rstTemp.Read = True Then
                        rowTraces.Item("Address1") = IIf(IsDBNull(rstTemp.Item("Address1")) = True, "", rstTemp.Item("Address1"))
                        rowTraces.Item("Address2") = IIf(IsDBNull(rstTemp.Item("Address2")) = True, "", rstTemp.Item("Address2"))
                        rowTraces.Item("Address3") = IIf(IsDBNull(rstTemp.Item("Address3")) = True, "", rstTemp.Item("Address3"))
                        rowTraces.Item("Address4") = IIf(IsDBNull(rstTemp.Item("Pin")) = True, "", rstTemp.Item("Pin"))
                        rowTraces.Item("Address5") = ""
                    Else
                        rowTraces.Item("Address1") = ""
                        rowTraces.Item("Address2") = ""
                        rowTraces.Item("Address3") = ""
                        rowTraces.Item("Address4") = ""
                        rowTraces.Item("Address5") = ""
                    End If
                    rstTemp.Close()
                    rstTemp = Nothing
                End If
            Else
                rowTraces.Item("Address1") = ""
                rowTraces.Item("Address2") = ""
                rowTraces.Item("Address3") = ""
                rowTraces.Item("Address4") = ""
                rowTraces.Item("Address5") = ""
            End If
            ' Both totals are zeroed for each row so that values from the previous deductee are
            ' not carried over through these variables; the row is filled from them after
            ' ImportPaymentSummary returns.
            dblAmount = 0
            dblTDSAmount = 0
            ImportPaymentSummary(strDeducteePAN, strNameOfDepositer, strCertificateNo, dblAmount, dblTDSAmount)
            rowTraces.Item("TotalTDSDeposited") = dblAmount
            ' CLng rounds to the nearest whole number with halves going to even, so 1234.5 is
            ' written in words as 1234 and 1235.5 as 1236.
            rowTraces.Item("AmtToWord") = AmtToWords(CLng(dblAmount))
            rowTraces.Item("TotalTDSDeducted") = dblTDSAmount
            tblTraces.Rows.Add(rowTraces)

            ' The annexure and Part B imports receive the same PAN, name and certificate number as
            ' the info row, which ties their output to this certificate; Part B also gets the
            ' deposited amount.
            ImportAnnexureI(strDeducteePAN, strNameOfDepositer, strCertificateNo)
            ImportAnnexureII(strDeducteePAN, strNameOfDepositer, strCertificateNo)
            Import16PARTBNew(strDeducteePAN, strNameOfDepositer, strCertificateNo, dblAmount)
        Next
        ' All info rows built in the loop are written in one update using the original select
        ' text.
        UpdateDataSet(strSqlTraces, tblTraces)
        Return True
    End Function

End Class
