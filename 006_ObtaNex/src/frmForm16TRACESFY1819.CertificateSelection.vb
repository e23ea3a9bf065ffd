' Fills the certificate screen with stored data whenever a certificate number is picked from the
' combo box. The handler runs six queries in a fixed order: the deductor header, the trailer with
' the responsible person, the employee's certificate row, the quarterly payment summary, and two
' annexure grids. All are keyed on assessee number, the first four characters of the assessment
' year and strFormType, and the last four also on the certificate number. blnIsMySql picks SQL
' Server or MySQL readers with identical field mapping, and blnLoadList suppresses the whole
' refresh while the list is being filled. Part B is then cleared and reloaded, and annexure totals
' are recalculated last.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports HtmlAgilityPack
Imports System.ServiceModel

Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every exit before the queries leaves all fields as they were, so the form keeps showing the
    ''' previous certificate until a usable selection arrives.
    ''' </summary>
    Private Sub cboCertificateList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCertificateList.SelectedIndexChanged
        ' Errors raised from here to the end of the handler jump to ErrHand, which shows a message
        ' box and leaves through ExitHere, except in the short Resume Next stretch around reading
        ' the selected item.
        On Error GoTo ErrHand
        Dim strSqlQry As String
        ' While blnLoadList is True the combo is being refilled, and each intermediate index
        ' change would otherwise trigger the full set of database reads.
        If blnLoadList = True Then Exit Sub
        ' An index of -1 means nothing is selected, for example right after the list is cleared,
        ' so there is no item to index below.
        If cboCertificateList.SelectedIndex = -1 Then Exit Sub
        ' A bound combo whose display column is not yet set shows the row object's type name as
        ' its text, and that text is not a certificate number.
        If cboCertificateList.Text = "System.Data.DataRowView" Then Exit Sub

        ' Errors are ignored while the item is read, so a selected item that cannot be indexed
        ' leaves the certificate box unchanged instead of reaching the error message.
        On Error Resume Next

        ' The selected item is indexed by its first column, and that value becomes the certificate
        ' number used in the filter of every later certificate-specific query.
        txtCertificateNo.Text = cboCertificateList.Items(cboCertificateList.SelectedIndex)(0).ToString
        ' An empty certificate number would match no certificate rows, so the handler stops before
        ' any query runs.
        If txtCertificateNo.Text = "" Then Exit Sub
        ' Normal error handling is restored, so every failure from here on ends in the message box
        ' at ErrHand.
        On Error GoTo ErrHand
        Dim rsTan As SqlDataReader
        Dim rsTanMysql As MySqlDataReader
        ' Each filter value is built into the SQL text. Val turns the assessee label into a
        ' number, so "12" gives 12 and a blank label gives 0. VB.Left keeps the first four
        ' characters of the year, so "2019-20" becomes "2019". Replace doubles each single quote,
        ' so A'B becomes A''B inside the literal. This header query does not filter on certificate
        ' number, so every certificate in the list shows the same deductor block.
        strSqlQry = "Select * From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(VB.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & Replace(strFormType, "'", "''") & "'"
        ' The connection check runs before every query in this handler, and each reader is closed
        ' before the next query is opened.
        DataGateway.CheckDatabaseConnection()
        Dim strDeductorAddress As String
        ' The SQL Server branch and the MySQL branch after Else map the same columns to the same
        ' controls, so a change to one mapping must be repeated in the other.
        If Not blnIsMySql Then
            rsTan = Connect.GetReader(strSqlQry)
            If rsTan.Read Then
                ' Every read follows the IIf(IsDBNull(x), "", x) pattern, so a database null shows
                ' as an empty box rather than raising a conversion error.
                txtEmployerName.Text = IIf(IsDBNull(rsTan("DeductorName")), "", rsTan("DeductorName"))
                strDeductorAddress = ""
                ' Address1 always gets a trailing comma, even when it is empty. The later parts
                ' are appended only when they are non-empty, each followed by ", ".
                strDeductorAddress = IIf(IsDBNull(rsTan("DeductorAddress1")), "", rsTan("DeductorAddress1")) + ","
                ' Worked example: with Address1 "A1", Address2 empty, Address3 "A3", Address4
                ' "A4", Address5 empty, pincode "P" and state "S", the result is "A1,A3, " then a
                ' line break, then "A4,  - P  S".
                If IIf(IsDBNull(rsTan("DeductorAddress2")), "", rsTan("DeductorAddress2")) <> "" Then
                    strDeductorAddress = strDeductorAddress + IIf(IsDBNull(rsTan("DeductorAddress2")), "", rsTan("DeductorAddress2")) + ", "
                End If
                If IIf(IsDBNull(rsTan("DeductorAddress3")), "", rsTan("DeductorAddress3")) <> "" Then
                    strDeductorAddress = strDeductorAddress + IIf(IsDBNull(rsTan("DeductorAddress3")), "", rsTan("DeductorAddress3")) + ", "
                End If
                If IIf(IsDBNull(rsTan("DeductorAddress4")), "", rsTan("DeductorAddress4")) <> "" Then
                    ' Address4 starts a new line, so the address block shows on two lines whenever
                    ' that part is present.
                    strDeductorAddress = strDeductorAddress + vbCrLf + IIf(IsDBNull(rsTan("DeductorAddress4")), "", rsTan("DeductorAddress4")) + ", "
                End If
                If IIf(IsDBNull(rsTan("DeductorAddress5")), "", rsTan("DeductorAddress5")) <> "" Then
                    ' Address5 is appended with no separator after it. The pincode, state, phone
                    ' and email added below supply their own spacing.
                    strDeductorAddress = strDeductorAddress + IIf(IsDBNull(rsTan("DeductorAddress5")), "", rsTan("DeductorAddress5"))

                End If
                If IIf(IsDBNull(rsTan("DeductorPincode")), "", rsTan("DeductorPincode")) <> "" Then
                    ' The pincode is wrapped as " - P  " with two trailing spaces, so the state
                    ' name follows directly after those spaces.
                    strDeductorAddress = strDeductorAddress + " - " + IIf(IsDBNull(rsTan("DeductorPincode")), "", rsTan("DeductorPincode")) + "  "

                End If
                If IIf(IsDBNull(rsTan("DeductorState")), "", rsTan("DeductorState")) <> "" Then
                    strDeductorAddress = strDeductorAddress + IIf(IsDBNull(rsTan("DeductorState")), "", rsTan("DeductorState"))
                End If
                If IIf(IsDBNull(rsTan("DeductorPhone")), "", rsTan("DeductorPhone")) <> "" Then
                    ' The phone goes on its own line with the "+(91)" prefix, and the email
                    ' follows in parentheses on that same line.
                    strDeductorAddress = strDeductorAddress + vbCrLf + "+(91)" + IIf(IsDBNull(rsTan("DeductorPhone")), "", rsTan("DeductorPhone"))
                End If
                If IIf(IsDBNull(rsTan("DeductorEmail")), "", rsTan("DeductorEmail")) <> "" Then
                    strDeductorAddress = strDeductorAddress + "  (" + IIf(IsDBNull(rsTan("DeductorEmail")), "", rsTan("DeductorEmail")) + ")"
                End If
                ' If the header query finds no row, none of the deductor or CIT boxes are written,
                ' and they keep whatever the previous selection put there.
                txtEmployerAddress.Text = strDeductorAddress
                txtEmployerPAN.Text = IIf(IsDBNull(rsTan("DeductorPAN")), "", rsTan("DeductorPAN"))
                txtTAN.Text = IIf(IsDBNull(rsTan("DeductorTAN")), "", rsTan("DeductorTAN"))
                ' The CIT box starts with the name. Only CITAddress1 is preceded by a line break,
                ' and every non-empty address part is followed by a comma, so the text ends with a
                ' comma when any part exists.
                txtCITAddress.Text = IIf(IsDBNull(rsTan("CITName")), "", rsTan("CITName"))
                If IIf(IsDBNull(rsTan("CITAddress1")), "", rsTan("CITAddress1")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + vbCrLf + IIf(IsDBNull(rsTan("CITAddress1")), "", rsTan("CITAddress1")) + ","
                End If
                If IIf(IsDBNull(rsTan("CITAddress2")), "", rsTan("CITAddress2")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsTan("CITAddress2")), "", rsTan("CITAddress2")) + ","
                End If
                If IIf(IsDBNull(rsTan("CITAddress3")), "", rsTan("CITAddress3")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsTan("CITAddress3")), "", rsTan("CITAddress3")) + ","
                End If
                If IIf(IsDBNull(rsTan("CITAddress4")), "", rsTan("CITAddress4")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsTan("CITAddress4")), "", rsTan("CITAddress4")) + ","
                End If
                If IIf(IsDBNull(rsTan("CITAddress5")), "", rsTan("CITAddress5")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsTan("CITAddress5")), "", rsTan("CITAddress5")) + ","
                End If
                ' City and pin go to separate boxes and are not part of the combined CIT address
                ' text.
                txtCITCity.Text = IIf(IsDBNull(rsTan("CitCity")), "", rsTan("CitCity"))
                txtCITPin.Text = IIf(IsDBNull(rsTan("CITPin")), "", rsTan("CITPin"))
                ' Dates are written as dd/MM/yyyy only when IsDate accepts the stored value.
                ' Otherwise the masked box keeps its current text, so 31 March of 2019 shows as
                ' "31/03/2019".
                If IsDate(IIf(IsDBNull(rsTan("PeriodFrom")), "", rsTan("PeriodFrom"))) = True Then
                    mskPeriodFrom.Text = CDate(IIf(IsDBNull(rsTan("PeriodFrom")), "", rsTan("PeriodFrom"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rsTan("PeriodTo")), "", rsTan("PeriodTo"))) = True Then
                    mskPeriodTo.Text = CDate(IIf(IsDBNull(rsTan("PeriodTo")), "", rsTan("PeriodTo"))).ToString("dd/MM/yyyy")
                End If

                ' The column name LastUudatedOn must match the table exactly for the lookup to
                ' succeed.
                If IsDate(IIf(IsDBNull(rsTan("LastUudatedOn")), "", rsTan("LastUudatedOn"))) = True Then
                    mskLastUpdated.Text = CDate(IIf(IsDBNull(rsTan("LastUudatedOn")), "", rsTan("LastUudatedOn"))).ToString("dd/MM/yyyy")
                End If
            End If
            ' The reader is closed before the next query runs.
            rsTan.Close()
        Else
            ' The MySQL path repeats the SQL Server mapping above field for field, including the
            ' address assembly and the date formatting.
            rsTanMysql = Connect.GetReaderMysql(strSqlQry)
            If rsTanMysql.Read Then
                txtEmployerName.Text = IIf(IsDBNull(rsTanMysql("DeductorName")), "", rsTanMysql("DeductorName"))
                strDeductorAddress = ""
                strDeductorAddress = IIf(IsDBNull(rsTanMysql("DeductorAddress1")), "", rsTanMysql("DeductorAddress1")) + ","
                If IIf(IsDBNull(rsTanMysql("DeductorAddress2")), "", rsTanMysql("DeductorAddress2")) <> "" Then
                    strDeductorAddress = strDeductorAddress + IIf(IsDBNull(rsTanMysql("DeductorAddress2")), "", rsTanMysql("DeductorAddress2")) + ", "
                End If
                If IIf(IsDBNull(rsTanMysql("DeductorAddress3")), "", rsTanMysql("DeductorAddress3")) <> "" Then
                    strDeductorAddress = strDeductorAddress + IIf(IsDBNull(rsTanMysql("DeductorAddress3")), "", rsTanMysql("DeductorAddress3")) + ", "
                End If
                If IIf(IsDBNull(rsTanMysql("DeductorAddress4")), "", rsTanMysql("DeductorAddress4")) <> "" Then
                    strDeductorAddress = strDeductorAddress + vbCrLf + IIf(IsDBNull(rsTanMysql("DeductorAddress4")), "", rsTanMysql("DeductorAddress4")) + ", "
                End If
                If IIf(IsDBNull(rsTanMysql("DeductorAddress5")), "", rsTanMysql("DeductorAddress5")) <> "" Then
                    strDeductorAddress = strDeductorAddress + IIf(IsDBNull(rsTanMysql("DeductorAddress5")), "", rsTanMysql("DeductorAddress5"))

                End If
                If IIf(IsDBNull(rsTanMysql("DeductorPincode")), "", rsTanMysql("DeductorPincode")) <> "" Then
                    strDeductorAddress = strDeductorAddress + " - " + IIf(IsDBNull(rsTanMysql("DeductorPincode")), "", rsTanMysql("DeductorPincode")) + "  "

                End If
                If IIf(IsDBNull(rsTanMysql("DeductorState")), "", rsTanMysql("DeductorState")) <> "" Then
                    strDeductorAddress = strDeductorAddress + IIf(IsDBNull(rsTanMysql("DeductorState")), "", rsTanMysql("DeductorState"))
                End If
                If IIf(IsDBNull(rsTanMysql("DeductorPhone")), "", rsTanMysql("DeductorPhone")) <> "" Then
                    strDeductorAddress = strDeductorAddress + vbCrLf + "+(91)" + IIf(IsDBNull(rsTanMysql("DeductorPhone")), "", rsTanMysql("DeductorPhone"))
                End If
                If IIf(IsDBNull(rsTanMysql("DeductorEmail")), "", rsTanMysql("DeductorEmail")) <> "" Then
                    strDeductorAddress = strDeductorAddress + "  (" + IIf(IsDBNull(rsTanMysql("DeductorEmail")), "", rsTanMysql("DeductorEmail")) + ")"
                End If
                txtEmployerAddress.Text = strDeductorAddress
                txtEmployerPAN.Text = IIf(IsDBNull(rsTanMysql("DeductorPAN")), "", rsTanMysql("DeductorPAN"))
                txtTAN.Text = IIf(IsDBNull(rsTanMysql("DeductorTAN")), "", rsTanMysql("DeductorTAN"))

                txtCITAddress.Text = IIf(IsDBNull(rsTanMysql("CITName")), "", rsTanMysql("CITName"))
                If IIf(IsDBNull(rsTanMysql("CITAddress1")), "", rsTanMysql("CITAddress1")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + vbCrLf + IIf(IsDBNull(rsTanMysql("CITAddress1")), "", rsTanMysql("CITAddress1")) + ","
                End If
                If IIf(IsDBNull(rsTanMysql("CITAddress2")), "", rsTanMysql("CITAddress2")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsTanMysql("CITAddress2")), "", rsTanMysql("CITAddress2")) + ","
                End If
                If IIf(IsDBNull(rsTanMysql("CITAddress3")), "", rsTanMysql("CITAddress3")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsTanMysql("CITAddress3")), "", rsTanMysql("CITAddress3")) + ","
                End If
                If IIf(IsDBNull(rsTanMysql("CITAddress4")), "", rsTanMysql("CITAddress4")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsTanMysql("CITAddress4")), "", rsTanMysql("CITAddress4")) + ","
                End If
                If IIf(IsDBNull(rsTanMysql("CITAddress5")), "", rsTanMysql("CITAddress5")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsTanMysql("CITAddress5")), "", rsTanMysql("CITAddress5")) + ","
                End If
                txtCITCity.Text = IIf(IsDBNull(rsTanMysql("CitCity")), "", rsTanMysql("CitCity"))
                txtCITPin.Text = IIf(IsDBNull(rsTanMysql("CITPin")), "", rsTanMysql("CITPin"))

                If IsDate(IIf(IsDBNull(rsTanMysql("PeriodFrom")), "", rsTanMysql("PeriodFrom"))) = True Then
                    mskPeriodFrom.Text = CDate(IIf(IsDBNull(rsTanMysql("PeriodFrom")), "", rsTanMysql("PeriodFrom"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rsTanMysql("PeriodTo")), "", rsTanMysql("PeriodTo"))) = True Then
                    mskPeriodTo.Text = CDate(IIf(IsDBNull(rsTanMysql("PeriodTo")), "", rsTanMysql("PeriodTo"))).ToString("dd/MM/yyyy")
                End If

                If IsDate(IIf(IsDBNull(rsTanMysql("LastUudatedOn")), "", rsTanMysql("LastUudatedOn"))) = True Then
                    mskLastUpdated.Text = CDate(IIf(IsDBNull(rsTanMysql("LastUudatedOn")), "", rsTanMysql("LastUudatedOn"))).ToString("dd/MM/yyyy")
                End If

            End If
            rsTanMysql.Close()
        End If

        Dim rsFVU As SqlDataReader
        Dim rsFVUMysql As MySqlDataReader
        ' The trailer query uses the same three keys as the header and no certificate number, so
        ' the responsible-person fields are shared by all certificates of the assessee and year.
        strSqlQry = "Select * From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(VB.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & Replace(strFormType, "'", "''") & "'"
        DataGateway.CheckDatabaseConnection()
        ' As in the header, a missing trailer row leaves the four person fields with their earlier
        ' values.
        If Not blnIsMySql Then
            rsFVU = Connect.GetReader(strSqlQry)
            If rsFVU.Read Then
                ' Responsible person name, father's name, designation and place are copied one to
                ' one, with nulls shown as empty text.
                txtPersonResponsibleName.Text = IIf(IsDBNull(rsFVU("AuthorizePerson")), "", rsFVU("AuthorizePerson"))
                txtSonOrDaughterOf.Text = IIf(IsDBNull(rsFVU("AuthorizePersonFatherName")), "", rsFVU("AuthorizePersonFatherName"))
                txtCapacity.Text = IIf(IsDBNull(rsFVU("Designation")), "", rsFVU("Designation"))
                txtPlace.Text = IIf(IsDBNull(rsFVU("CityPlace")), "", rsFVU("CityPlace"))


            End If
            rsFVU.Close()
        Else
            rsFVUMysql = Connect.GetReaderMysql(strSqlQry)
            If rsFVUMysql.Read Then
                txtPersonResponsibleName.Text = IIf(IsDBNull(rsFVUMysql("AuthorizePerson")), "", rsFVUMysql("AuthorizePerson"))
                txtSonOrDaughterOf.Text = IIf(IsDBNull(rsFVUMysql("AuthorizePersonFatherName")), "", rsFVUMysql("AuthorizePersonFatherName"))
                txtCapacity.Text = IIf(IsDBNull(rsFVUMysql("Designation")), "", rsFVUMysql("Designation"))
                txtPlace.Text = IIf(IsDBNull(rsFVUMysql("CityPlace")), "", rsFVUMysql("CityPlace"))


            End If
            rsFVUMysql.Close()
        End If

        Dim rsCertiMysql As MySqlDataReader
        ' This query adds the certificate number as a filter, so it returns the employee of the
        ' selected certificate only.
        strSqlQry = "Select * From TDS_TRACES_Certificate_Info_16 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(VB.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & Replace(strFormType, "'", "''") & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "'"
        DataGateway.CheckDatabaseConnection()
        ' The employee boxes are cleared before the read, so a certificate with no info row shows
        ' blanks instead of the previous employee. This matters because the PAN passed to
        ' LoadForm16PartB at the end comes from txtEmployeePAN.
        txtEmployeeName.Text = ""
        txtEmployeePAN.Text = ""
        txtEmployeeAddress.Text = ""
        If Not blnIsMySql Then
            Dim rsCerti As SqlDataReader
            rsCerti = Connect.GetReader(strSqlQry)
            If rsCerti.Read Then
                txtEmployeeName.Text = IIf(IsDBNull(rsCerti("DeducteeName")), "", rsCerti("DeducteeName"))
                txtEmployeePAN.Text = IIf(IsDBNull(rsCerti("DeducteePAN")), "", rsCerti("DeducteePAN"))
                strDeductorAddress = ""
                ' The employee address uses the same joining rules as the deductor address: a
                ' comma after Address1 always, ", " after the other parts, and a line break before
                ' Address4, but no pincode, state, phone or email.
                strDeductorAddress = IIf(IsDBNull(rsCerti("Address1")), "", rsCerti("Address1")) + ","
                If IIf(IsDBNull(rsCerti("Address2")), "", rsCerti("Address2")) <> "" Then
                    strDeductorAddress = strDeductorAddress + IIf(IsDBNull(rsCerti("Address2")), "", rsCerti("Address2")) + ", "
                End If
                If IIf(IsDBNull(rsCerti("Address3")), "", rsCerti("Address3")) <> "" Then
                    strDeductorAddress = strDeductorAddress + IIf(IsDBNull(rsCerti("Address3")), "", rsCerti("Address3")) + ", "
                End If
                If IIf(IsDBNull(rsCerti("Address4")), "", rsCerti("Address4")) <> "" Then
                    strDeductorAddress = strDeductorAddress + vbCrLf + IIf(IsDBNull(rsCerti("Address4")), "", rsCerti("Address4")) + ", "
                End If
                If IIf(IsDBNull(rsCerti("Address5")), "", rsCerti("Address5")) <> "" Then
                    strDeductorAddress = strDeductorAddress + IIf(IsDBNull(rsCerti("Address5")), "", rsCerti("Address5"))

                End If
                txtEmployeeAddress.Text = strDeductorAddress
            End If
            rsCerti.Close()
        Else
            rsCertiMysql = Connect.GetReaderMysql(strSqlQry)
            If rsCertiMysql.Read Then
                txtEmployeeName.Text = IIf(IsDBNull(rsCertiMysql("DeducteeName")), "", rsCertiMysql("DeducteeName"))
                txtEmployeePAN.Text = IIf(IsDBNull(rsCertiMysql("DeducteePAN")), "", rsCertiMysql("DeducteePAN"))
                strDeductorAddress = ""
                strDeductorAddress = IIf(IsDBNull(rsCertiMysql("Address1")), "", rsCertiMysql("Address1")) + ","
                If IIf(IsDBNull(rsCertiMysql("Address2")), "", rsCertiMysql("Address2")) <> "" Then
                    strDeductorAddress = strDeductorAddress + IIf(IsDBNull(rsCertiMysql("Address2")), "", rsCertiMysql("Address2")) + ", "
                End If
                If IIf(IsDBNull(rsCertiMysql("Address3")), "", rsCertiMysql("Address3")) <> "" Then
                    strDeductorAddress = strDeductorAddress + IIf(IsDBNull(rsCertiMysql("Address3")), "", rsCertiMysql("Address3")) + ", "
                End If
                If IIf(IsDBNull(rsCertiMysql("Address4")), "", rsCertiMysql("Address4")) <> "" Then
                    strDeductorAddress = strDeductorAddress + vbCrLf + IIf(IsDBNull(rsCertiMysql("Address4")), "", rsCertiMysql("Address4")) + ", "
                End If
                If IIf(IsDBNull(rsCertiMysql("Address5")), "", rsCertiMysql("Address5")) <> "" Then
                    strDeductorAddress = strDeductorAddress + IIf(IsDBNull(rsCertiMysql("Address5")), "", rsCertiMysql("Address5"))

                End If
                txtEmployeeAddress.Text = strDeductorAddress
            End If
            rsCertiMysql.Close()
        End If

        ' All sixteen quarterly boxes are blanked first, so a quarter with no summary row shows
        ' empty rather than the figures of the last certificate.
        txtReceiptNumber1.Text = ""
        txtReceiptNumber2.Text = ""
        txtReceiptNumber3.Text = ""
        txtReceiptNumber4.Text = ""

        txtAmtPaid1.Text = ""
        txtAmtPaid2.Text = ""
        txtAmtPaid3.Text = ""
        txtAmtPaid4.Text = ""

        txtTotalTaxDeducted1.Text = ""
        txtTotalTaxDeducted2.Text = ""
        txtTotalTaxDeducted3.Text = ""
        txtTotalTaxDeducted4.Text = ""

        txtTotalTaxDeposited1.Text = ""
        txtTotalTaxDeposited2.Text = ""
        txtTotalTaxDeposited3.Text = ""
        txtTotalTaxDeposited4.Text = ""

        ' Rows are ordered by Quarter, which fixes the order in which they are applied when the
        ' loop below reads them.
        strSqlQry = "Select * From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(VB.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & Replace(strFormType, "'", "''") & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' Order by Quarter"
        DataGateway.CheckDatabaseConnection()
        If Not blnIsMySql Then
            Dim rsPayment As SqlDataReader
            rsPayment = Connect.GetReader(strSqlQry)
            ' Each row fills one column of boxes chosen by its Quarter text. When two rows share a
            ' quarter, the later row overwrites the earlier one.
            Do While rsPayment.Read
                ' Only the exact values "Q1" to "Q4" are matched. A null quarter becomes "" and,
                ' like any other value, is skipped.
                Select Case IIf(IsDBNull(rsPayment("Quarter")), "", rsPayment("Quarter")).ToString
                    Case "Q1"
                        txtReceiptNumber1.Text = IIf(IsDBNull(rsPayment("ReceiptNo")), "", rsPayment("ReceiptNo"))
                        ' Amounts go through Val and Math.Round to two places, so 1234.567 shows
                        ' as "1234.57" and a null amount shows as "0". Val stops at the first
                        ' character it cannot read as part of a number.
                        txtAmtPaid1.Text = Math.Round(Val(IIf(IsDBNull(rsPayment("AmtPaid")), "", rsPayment("AmtPaid"))), 2)
                        txtTotalTaxDeducted1.Text = Math.Round(Val(IIf(IsDBNull(rsPayment("TaxAmtDeducted")), "", rsPayment("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited1.Text = Math.Round(Val(IIf(IsDBNull(rsPayment("TaxAmtDeposited")), "", rsPayment("TaxAmtDeposited"))), 2)
                    Case "Q2"
                        txtReceiptNumber2.Text = IIf(IsDBNull(rsPayment("ReceiptNo")), "", rsPayment("ReceiptNo"))
                        txtAmtPaid2.Text = Math.Round(Val(IIf(IsDBNull(rsPayment("AmtPaid")), "", rsPayment("AmtPaid"))), 2)
                        txtTotalTaxDeducted2.Text = Math.Round(Val(IIf(IsDBNull(rsPayment("TaxAmtDeducted")), "", rsPayment("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited2.Text = Math.Round(Val(IIf(IsDBNull(rsPayment("TaxAmtDeposited")), "", rsPayment("TaxAmtDeposited"))), 2)
                    Case "Q3"
                        txtReceiptNumber3.Text = IIf(IsDBNull(rsPayment("ReceiptNo")), "", rsPayment("ReceiptNo"))
                        txtAmtPaid3.Text = Math.Round(Val(IIf(IsDBNull(rsPayment("AmtPaid")), "", rsPayment("AmtPaid"))), 2)
                        txtTotalTaxDeducted3.Text = Math.Round(Val(IIf(IsDBNull(rsPayment("TaxAmtDeducted")), "", rsPayment("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited3.Text = Math.Round(Val(IIf(IsDBNull(rsPayment("TaxAmtDeposited")), "", rsPayment("TaxAmtDeposited"))), 2)
                    Case "Q4"
                        txtReceiptNumber4.Text = IIf(IsDBNull(rsPayment("ReceiptNo")), "", rsPayment("ReceiptNo"))
                        txtAmtPaid4.Text = Math.Round(Val(IIf(IsDBNull(rsPayment("AmtPaid")), "", rsPayment("AmtPaid"))), 2)
                        txtTotalTaxDeducted4.Text = Math.Round(Val(IIf(IsDBNull(rsPayment("TaxAmtDeducted")), "", rsPayment("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited4.Text = Math.Round(Val(IIf(IsDBNull(rsPayment("TaxAmtDeposited")), "", rsPayment("TaxAmtDeposited"))), 2)
                End Select
            Loop
            rsPayment.Close()
        Else
            Dim rsPaymentMysql As MySqlDataReader
            rsPaymentMysql = Connect.GetReaderMysql(strSqlQry)
            ' The MySQL loop applies the same quarter mapping and rounding as the SQL Server loop
            ' above.
            Do While rsPaymentMysql.Read
                Select Case IIf(IsDBNull(rsPaymentMysql("Quarter")), "", rsPaymentMysql("Quarter")).ToString
                    Case "Q1"
                        txtReceiptNumber1.Text = IIf(IsDBNull(rsPaymentMysql("ReceiptNo")), "", rsPaymentMysql("ReceiptNo"))
                        txtAmtPaid1.Text = Math.Round(Val(IIf(IsDBNull(rsPaymentMysql("AmtPaid")), "", rsPaymentMysql("AmtPaid"))), 2)
                        txtTotalTaxDeducted1.Text = Math.Round(Val(IIf(IsDBNull(rsPaymentMysql("TaxAmtDeducted")), "", rsPaymentMysql("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited1.Text = Math.Round(Val(IIf(IsDBNull(rsPaymentMysql("TaxAmtDeposited")), "", rsPaymentMysql("TaxAmtDeposited"))), 2)
                    Case "Q2"
                        txtReceiptNumber2.Text = IIf(IsDBNull(rsPaymentMysql("ReceiptNo")), "", rsPaymentMysql("ReceiptNo"))
                        txtAmtPaid2.Text = Math.Round(Val(IIf(IsDBNull(rsPaymentMysql("AmtPaid")), "", rsPaymentMysql("AmtPaid"))), 2)
                        txtTotalTaxDeducted2.Text = Math.Round(Val(IIf(IsDBNull(rsPaymentMysql("TaxAmtDeducted")), "", rsPaymentMysql("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited2.Text = Math.Round(Val(IIf(IsDBNull(rsPaymentMysql("TaxAmtDeposited")), "", rsPaymentMysql("TaxAmtDeposited"))), 2)
                    Case "Q3"
                        txtReceiptNumber3.Text = IIf(IsDBNull(rsPaymentMysql("ReceiptNo")), "", rsPaymentMysql("ReceiptNo"))
                        txtAmtPaid3.Text = Math.Round(Val(IIf(IsDBNull(rsPaymentMysql("AmtPaid")), "", rsPaymentMysql("AmtPaid"))), 2)
                        txtTotalTaxDeducted3.Text = Math.Round(Val(IIf(IsDBNull(rsPaymentMysql("TaxAmtDeducted")), "", rsPaymentMysql("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited3.Text = Math.Round(Val(IIf(IsDBNull(rsPaymentMysql("TaxAmtDeposited")), "", rsPaymentMysql("TaxAmtDeposited"))), 2)
                    Case "Q4"
                        txtReceiptNumber4.Text = IIf(IsDBNull(rsPaymentMysql("ReceiptNo")), "", rsPaymentMysql("ReceiptNo"))
                        txtAmtPaid4.Text = Math.Round(Val(IIf(IsDBNull(rsPaymentMysql("AmtPaid")), "", rsPaymentMysql("AmtPaid"))), 2)
                        txtTotalTaxDeducted4.Text = Math.Round(Val(IIf(IsDBNull(rsPaymentMysql("TaxAmtDeducted")), "", rsPaymentMysql("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited4.Text = Math.Round(Val(IIf(IsDBNull(rsPaymentMysql("TaxAmtDeposited")), "", rsPaymentMysql("TaxAmtDeposited"))), 2)
                End Select
            Loop
            rsPaymentMysql.Close()
        End If

        ' The two dialects need different SQL here: SQL Server uses isnull and Convert with style
        ' 103, and MySQL uses ifnull and str_to_date with '%d/%m/%Y'. Both read the text date as
        ' day/month/year.
        If Not blnIsMySql Then
            ' Rows without a deposit date are excluded. Sorting on the parsed date gives calendar
            ' order: "20/12/2018" comes before "05/01/2019", although as plain text "05/01/2019"
            ' would sort first.
            strSqlQry = "Select TaxDeposited, ReceiptNo0f24G,DDOSeqNo,TaxDepositedDate,BookingStatus From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(VB.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & Replace(strFormType, "'", "''") & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And isnull(TaxDepositedDate,'')<>''  Order by Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            strSqlQry = "Select TaxDeposited, ReceiptNo0f24G,DDOSeqNo,TaxDepositedDate,BookingStatus From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(VB.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & Replace(strFormType, "'", "''") & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And ifnull(TaxDepositedDate,'')<>''  Order by str_to_date(TaxDepositedDate,'%d/%m/%Y')"
        End If

        Dim mdtAnnexureI As New DataTable
        DataGateway.CheckDatabaseConnection()
        mdtAnnexureI = Connect.GetTable(strSqlQry)

        ' RowCount is set to zero first, which drops the rows left by the previous certificate.
        ' The sheet is then sized to the new table's row count before the table is bound.
        Me.sprAnnexureI_Sheet1.RowCount = 0
        Me.sprAnnexureI_Sheet1.RowCount = mdtAnnexureI.Rows.Count
        Me.sprAnnexureI_Sheet1.DataSource = mdtAnnexureI

        ' Annexure II uses the same date filter and day/month/year ordering as Annexure I, with
        ' the challan columns instead of the 24G receipt columns.
        If Not blnIsMySql Then
            strSqlQry = "Select TaxDeposited,BankBranchBSRCode,TaxDepositedDate,ChallanSrNo,BookingStatus From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(VB.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & Replace(strFormType, "'", "''") & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And isnull(TaxDepositedDate,'') <> '' Order by Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            strSqlQry = "Select TaxDeposited,BankBranchBSRCode,TaxDepositedDate,ChallanSrNo,BookingStatus From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(VB.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & Replace(strFormType, "'", "''") & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And ifnull(TaxDepositedDate,'') <> '' Order by str_to_date(TaxDepositedDate,'%d/%m/%Y')"
        End If

        Dim mdtAnnexureII As New DataTable
        DataGateway.CheckDatabaseConnection()
        mdtAnnexureII = Connect.GetTable(strSqlQry)
        ' Same reset, resize and bind sequence as Annexure I, so an empty result leaves the sheet
        ' with no rows.
        Me.sprAnnexureII_Sheet1.RowCount = 0
        Me.sprAnnexureII_Sheet1.RowCount = mdtAnnexureII.Rows.Count
        Me.sprAnnexureII_Sheet1.DataSource = mdtAnnexureII

        ' Part B is cleared before it is reloaded, so nothing from the previous certificate stays
        ' in fields the reload does not write.
        ClearPartB()
        ' The employee PAN and certificate number passed here come from the boxes filled above.
        ' With no certificate info row, the PAN passed is empty.
        LoadForm16PartB(txtEmployeePAN.Text, txtCertificateNo.Text)
        ' Totals are recalculated last, after both annexure sheets are bound and Part B is
        ' reloaded.
        CalculateAnnexureTotal()
ExitHere:
        Exit Sub
' When an error reaches here, the fields filled before the failure keep their new values. Any
' reader still open at that point is not closed by this handler.
ErrHand:
        ' The message names the form and handler and adds Err.Description, so the failing step can
        ' be traced from the text shown to the user.
        MsgBox("Error at frmForm16TRACESFY1819 : cboCertificateList_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume ExitHere clears the error state and leaves the handler through the normal Exit
        ' Sub.
        Resume ExitHere

    End Sub

End Class
