' Fills the Form 16 certificate screen whenever a certificate is picked from the list. The
' selected item's first column becomes the certificate number. A run of queries keyed by assessee
' number, the first four characters of the assessment-year box and form type '16' then loads the
' deductor header, the signatory trailer, the employee details, the quarterly payment summary and
' two annexure grids. Before each query it calls CheckDatabaseConnection, then branches on
' blnIsMySql to read through GetReader (SQL Server) or GetReaderMysql, while both grids load
' through GetTable. Header and trailer rows are not filtered by certificate, so every certificate
' of one assessee and year shows the same deductor data. After the grids are bound, Part B is
' cleared and reloaded from the employee PAN and certificate number, and annexure totals are
' recalculated last.
Imports CrystalDecisions.CrystalReports.Engine
Imports MySql.Data.MySqlClient

Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every selection change of the certificate combo, including changes raised while the
    ''' list is being filled, which is why the guards below come first.
    ''' </summary>
    Private Sub cboCertificateList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCertificateList.SelectedIndexChanged

        ' Set before the guards so that any failure in them also goes to err_Handler, which shows
        ' a message and leaves through exit_handler.
        On Error GoTo err_Handler
        Dim strSql As String
        ' While blnLoadList is True the handler returns at once, so selection changes raised
        ' during that time load nothing.
        If blnLoadList = True Then Exit Sub
        ' An index of -1 means no item is selected, so there is no certificate to read.
        If cboCertificateList.SelectedIndex = -1 Then Exit Sub
        ' When a bound combo shows the item's type name instead of a value, the selection carries
        ' no usable certificate text and is ignored.
        If cboCertificateList.Text = "System.Data.DataRowView" Then Exit Sub

        ' Reading column 0 of the selected item is done with errors skipped. If the read fails,
        ' the assignment is skipped and the box keeps whatever text it held before.
        On Error Resume Next
        txtCertificateNo.Text = Trim((cboCertificateList.Items(cboCertificateList.SelectedIndex)(0)).ToString)
        ' With no certificate number every later query would match nothing, so the handler stops
        ' here and leaves the form as it was.
        If txtCertificateNo.Text = "" Then Exit Sub

        ' From here on, a failed query or field read jumps to err_Handler. Whatever was already
        ' filled stays on the form.
        On Error GoTo err_Handler

        ' Val turns the assessee label into a number, and non-numeric text becomes 0. Only the
        ' first four characters of the AY box are used, so "12345678" becomes '1234'. Single
        ' quotes are doubled so the year text cannot end the SQL literal early.
        strSql = "Select * From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(Strings.Left(Me.txtAY.Text, 4), "'", "''") & "' And FormType='16'"
        Dim strAddress As String
        ' Called before each query below. blnIsMySql then picks which reader type and
        ' concatenation style is used.
        CheckDatabaseConnection()
        If blnIsMySql = False Then
            Dim rsHeader As SqlClient.SqlDataReader
            rsHeader = GetReader(strSql)
            ' Only the first matching row is read. With no row, none of the employer, CIT or
            ' period fields are cleared, so they keep the previous values.
            If rsHeader.Read Then
                ' IIf evaluates both of its arguments, so the column is read either way. The
                ' IsDBNull test only swaps a database null for an empty string.
                txtEmployerName.Text = IIf(IsDBNull(rsHeader("DeductorName")), "", rsHeader("DeductorName"))
                strAddress = ""
                strAddress = IIf(IsDBNull(rsHeader("DeductorAddress1")), "", rsHeader("DeductorAddress1")) + ","
                If IIf(IsDBNull(rsHeader("DeductorAddress2")), "", rsHeader("DeductorAddress2")) <> "" Then
                    strAddress = strAddress + IIf(IsDBNull(rsHeader("DeductorAddress2")), "", rsHeader("DeductorAddress2")) + ", "
                End If
                If IIf(IsDBNull(rsHeader("DeductorAddress3")), "", rsHeader("DeductorAddress3")) <> "" Then
                    strAddress = strAddress + IIf(IsDBNull(rsHeader("DeductorAddress3")), "", rsHeader("DeductorAddress3")) + ", "
                End If
                If IIf(IsDBNull(rsHeader("DeductorAddress4")), "", rsHeader("DeductorAddress4")) <> "" Then
                    strAddress = strAddress & vbCrLf + IIf(IsDBNull(rsHeader("DeductorAddress4")), "", rsHeader("DeductorAddress4")) + ", "
                End If
                If IIf(IsDBNull(rsHeader("DeductorAddress5")), "", rsHeader("DeductorAddress5")) <> "" Then
                    strAddress = strAddress + IIf(IsDBNull(rsHeader("DeductorAddress5")), "", rsHeader("DeductorAddress5"))
                End If
                If IIf(IsDBNull(rsHeader("DeductorPincode")), "", rsHeader("DeductorPincode")) <> "" Then
                    strAddress = strAddress + " - " + IIf(IsDBNull(rsHeader("DeductorPincode")), "", rsHeader("DeductorPincode")) + "  "
                End If
                If IIf(IsDBNull(rsHeader("DeductorState")), "", rsHeader("DeductorState")) <> "" Then
                    strAddress = strAddress + IIf(IsDBNull(rsHeader("DeductorState")), "", rsHeader("DeductorState"))
                End If
                ' The phone goes on its own line with "+(91)" in front. The email, if any, follows
                ' in parentheses after two spaces.
                If IIf(IsDBNull(rsHeader("DeductorPhone")), "", rsHeader("DeductorPhone")) <> "" Then
                    strAddress = strAddress & vbCrLf + "+(91)" & IIf(IsDBNull(rsHeader("DeductorPhone")), "", rsHeader("DeductorPhone"))
                End If
                If IIf(IsDBNull(rsHeader("DeductorEmail")), "", rsHeader("DeductorEmail")) <> "" Then
                    strAddress = strAddress & "  (" & IIf(IsDBNull(rsHeader("DeductorEmail")), "", rsHeader("DeductorEmail")) + ")"
                End If
                txtEmployerAddress.Text = strAddress
                ' PAN and TAN are copied as stored, with no trimming or format check.
                txtEmployerPAN.Text = IIf(IsDBNull(rsHeader("DeductorPAN")), "", rsHeader("DeductorPAN"))
                txtTAN.Text = IIf(IsDBNull(rsHeader("DeductorTAN")), "", rsHeader("DeductorTAN"))
                ' The CIT block starts with the name. Address1 goes on a new line, and every
                ' non-empty part from 1 to 5 is followed by a bare comma. Example: name "N",
                ' Address1 "X", Address2 "Y" gives "N", a new line, then "X,Y,".
                txtCITAddress.Text = IIf(IsDBNull(rsHeader("CITName")), "", rsHeader("CITName"))
                If IIf(IsDBNull(rsHeader("CITAddress1")), "", rsHeader("CITAddress1")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text & vbCrLf + IIf(IsDBNull(rsHeader("CITAddress1")), "", rsHeader("CITAddress1")) + ","
                End If
                If IIf(IsDBNull(rsHeader("CITAddress2")), "", rsHeader("CITAddress2")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsHeader("CITAddress2")), "", rsHeader("CITAddress2")) + ","
                End If
                If IIf(IsDBNull(rsHeader("CITAddress3")), "", rsHeader("CITAddress3")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsHeader("CITAddress3")), "", rsHeader("CITAddress3")) + ","
                End If
                If IIf(IsDBNull(rsHeader("CITAddress4")), "", rsHeader("CITAddress4")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsHeader("CITAddress4")), "", rsHeader("CITAddress4")) + ","
                End If
                If IIf(IsDBNull(rsHeader("CITAddress5")), "", rsHeader("CITAddress5")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsHeader("CITAddress5")), "", rsHeader("CITAddress5")) + ","
                End If
                ' City and pin go to their own boxes rather than into the CIT address text.
                txtCITCity.Text = IIf(IsDBNull(rsHeader("CitCity")), "", rsHeader("CitCity"))
                txtCITPin.Text = IIf(IsDBNull(rsHeader("CITPin")), "", rsHeader("CITPin"))
                ' Each date is written only when IsDate accepts the value, and is then shown as
                ' dd/MM/yyyy. A null or unparsable value leaves the masked box unchanged. The
                ' column name LastUudatedOn is used as it stands.
                If IsDate(IIf(IsDBNull(rsHeader("PeriodFrom")), "", rsHeader("PeriodFrom"))) = True Then
                    mskPeriodFrom.Text = CDate(IIf(IsDBNull(rsHeader("PeriodFrom")), "", rsHeader("PeriodFrom"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rsHeader("PeriodTo")), "", rsHeader("PeriodTo"))) = True Then
                    mskPeriodTo.Text = CDate(IIf(IsDBNull(rsHeader("PeriodTo")), "", rsHeader("PeriodTo"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rsHeader("LastUudatedOn")), "", rsHeader("LastUudatedOn"))) = True Then
                    mskLastUpdated.Text = CDate(IIf(IsDBNull(rsHeader("LastUudatedOn")), "", rsHeader("LastUudatedOn"))).ToString("dd/MM/yyyy")
                End If
            End If
            ' Closed whether or not a row was found, before the next query is issued.
            rsHeader.Close()
        Else
            ' The MySQL branch builds the same text with & instead of +. The separators and field
            ' order match the SQL Server branch.
            Dim rsHeaderMYsql As MySqlDataReader
            rsHeaderMYsql = GetReaderMysql(strSql)
            If rsHeaderMYsql.Read Then
                txtEmployerName.Text = IIf(IsDBNull(rsHeaderMYsql("DeductorName")), "", rsHeaderMYsql("DeductorName"))
                strAddress = ""
                ' Same address layout as the SQL Server branch: trailing comma after Address1, ",
                ' " after parts 2 to 4, a new line before part 4, then pin, state, phone and
                ' email.
                strAddress = IIf(IsDBNull(rsHeaderMYsql("DeductorAddress1")), "", rsHeaderMYsql("DeductorAddress1")) & ","
                If IIf(IsDBNull(rsHeaderMYsql("DeductorAddress2")), "", rsHeaderMYsql("DeductorAddress2")) <> "" Then
                    strAddress = strAddress & IIf(IsDBNull(rsHeaderMYsql("DeductorAddress2")), "", rsHeaderMYsql("DeductorAddress2")) & ", "
                End If
                If IIf(IsDBNull(rsHeaderMYsql("DeductorAddress3")), "", rsHeaderMYsql("DeductorAddress3")) <> "" Then
                    strAddress = strAddress & IIf(IsDBNull(rsHeaderMYsql("DeductorAddress3")), "", rsHeaderMYsql("DeductorAddress3")) & ", "
                End If
                If IIf(IsDBNull(rsHeaderMYsql("DeductorAddress4")), "", rsHeaderMYsql("DeductorAddress4")) <> "" Then
                    strAddress = strAddress & vbCrLf & IIf(IsDBNull(rsHeaderMYsql("DeductorAddress4")), "", rsHeaderMYsql("DeductorAddress4")) & ", "
                End If
                If IIf(IsDBNull(rsHeaderMYsql("DeductorAddress5")), "", rsHeaderMYsql("DeductorAddress5")) <> "" Then
                    strAddress = strAddress & IIf(IsDBNull(rsHeaderMYsql("DeductorAddress5")), "", rsHeaderMYsql("DeductorAddress5"))
                End If
                If IIf(IsDBNull(rsHeaderMYsql("DeductorPincode")), "", rsHeaderMYsql("DeductorPincode")) <> "" Then
                    strAddress = strAddress & " - " & IIf(IsDBNull(rsHeaderMYsql("DeductorPincode")), "", rsHeaderMYsql("DeductorPincode")) & "  "
                End If
                If IIf(IsDBNull(rsHeaderMYsql("DeductorState")), "", rsHeaderMYsql("DeductorState")) <> "" Then
                    strAddress = strAddress & IIf(IsDBNull(rsHeaderMYsql("DeductorState")), "", rsHeaderMYsql("DeductorState"))
                End If
                If IIf(IsDBNull(rsHeaderMYsql("DeductorPhone")), "", rsHeaderMYsql("DeductorPhone")) <> "" Then
                    strAddress = strAddress & vbCrLf & "+(91)" & IIf(IsDBNull(rsHeaderMYsql("DeductorPhone")), "", rsHeaderMYsql("DeductorPhone"))
                End If
                If IIf(IsDBNull(rsHeaderMYsql("DeductorEmail")), "", rsHeaderMYsql("DeductorEmail")) <> "" Then
                    strAddress = strAddress & "  (" & IIf(IsDBNull(rsHeaderMYsql("DeductorEmail")), "", rsHeaderMYsql("DeductorEmail")) + ")"
                End If
                txtEmployerAddress.Text = strAddress
                txtEmployerPAN.Text = IIf(IsDBNull(rsHeaderMYsql("DeductorPAN")), "", rsHeaderMYsql("DeductorPAN"))
                txtTAN.Text = IIf(IsDBNull(rsHeaderMYsql("DeductorTAN")), "", rsHeaderMYsql("DeductorTAN"))

                ' The CIT text is built the same way as in the SQL Server branch, name first and
                ' parts separated by bare commas.
                txtCITAddress.Text = IIf(IsDBNull(rsHeaderMYsql("CITName")), "", rsHeaderMYsql("CITName"))
                If IIf(IsDBNull(rsHeaderMYsql("CITAddress1")), "", rsHeaderMYsql("CITAddress1")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text & vbCrLf + IIf(IsDBNull(rsHeaderMYsql("CITAddress1")), "", rsHeaderMYsql("CITAddress1")) + ","
                End If
                If IIf(IsDBNull(rsHeaderMYsql("CITAddress2")), "", rsHeaderMYsql("CITAddress2")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsHeaderMYsql("CITAddress2")), "", rsHeaderMYsql("CITAddress2")) + ","
                End If
                If IIf(IsDBNull(rsHeaderMYsql("CITAddress3")), "", rsHeaderMYsql("CITAddress3")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsHeaderMYsql("CITAddress3")), "", rsHeaderMYsql("CITAddress3")) + ","
                End If
                If IIf(IsDBNull(rsHeaderMYsql("CITAddress4")), "", rsHeaderMYsql("CITAddress4")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsHeaderMYsql("CITAddress4")), "", rsHeaderMYsql("CITAddress4")) + ","
                End If
                If IIf(IsDBNull(rsHeaderMYsql("CITAddress5")), "", rsHeaderMYsql("CITAddress5")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsHeaderMYsql("CITAddress5")), "", rsHeaderMYsql("CITAddress5")) + ","
                End If
                txtCITCity.Text = IIf(IsDBNull(rsHeaderMYsql("CitCity")), "", rsHeaderMYsql("CitCity"))
                txtCITPin.Text = IIf(IsDBNull(rsHeaderMYsql("CITPin")), "", rsHeaderMYsql("CITPin"))

                ' Dates come through IsDate and CDate here too, so the displayed form is
                ' dd/MM/yyyy whatever type the MySQL column returns.
                If IsDate(IIf(IsDBNull(rsHeaderMYsql("PeriodFrom")), "", rsHeaderMYsql("PeriodFrom"))) = True Then
                    mskPeriodFrom.Text = CDate(IIf(IsDBNull(rsHeaderMYsql("PeriodFrom")), "", rsHeaderMYsql("PeriodFrom"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rsHeaderMYsql("PeriodTo")), "", rsHeaderMYsql("PeriodTo"))) = True Then
                    mskPeriodTo.Text = CDate(IIf(IsDBNull(rsHeaderMYsql("PeriodTo")), "", rsHeaderMYsql("PeriodTo"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rsHeaderMYsql("LastUudatedOn")), "", rsHeaderMYsql("LastUudatedOn"))) = True Then
                    mskLastUpdated.Text = CDate(IIf(IsDBNull(rsHeaderMYsql("LastUudatedOn")), "", rsHeaderMYsql("LastUudatedOn"))).ToString("dd/MM/yyyy")
                End If

            End If
            ' The MySQL reader is closed before the trailer query runs.
            rsHeaderMYsql.Close()
        End If

        ' The trailer uses the same key as the header and no certificate number, so the signatory
        ' data is per assessee and year.
        strSql = "Select * From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(Strings.Left(Me.txtAY.Text, 4), "'", "''") & "' And FormType='16'"
        CheckDatabaseConnection()
        ' Only the SQL Server path reads the trailer. On MySQL the responsible person, relation,
        ' capacity and place boxes keep their previous text.
        If blnIsMySql = False Then
            Dim rsFooter As SqlClient.SqlDataReader
            rsFooter = GetReader(strSql)
            ' Only the first trailer row is used. If there is none, the four signatory boxes are
            ' not cleared.
            If rsFooter.Read Then
                txtPersonResponsibleName.Text = IIf(IsDBNull(rsFooter("AuthorizePerson")), "", rsFooter("AuthorizePerson"))
                txtSonOrDaughterOf.Text = IIf(IsDBNull(rsFooter("AuthorizePersonFatherName")), "", rsFooter("AuthorizePersonFatherName"))
                txtCapacity.Text = IIf(IsDBNull(rsFooter("Designation")), "", rsFooter("Designation"))
                txtPlace.Text = IIf(IsDBNull(rsFooter("CityPlace")), "", rsFooter("CityPlace"))
            End If
            rsFooter.Close()
        Else

        End If


        ' Unlike the header and trailer, this query also matches CertificateNo, with quotes
        ' doubled as in the year filter.
        strSql = "Select * From TDS_TRACES_Certificate_Info_16 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(Strings.Left(Me.txtAY.Text, 4), "'", "''") & "' And FormType='16' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "'"
        CheckDatabaseConnection()
        ' Cleared before the read so that a certificate with no info row shows blanks rather than
        ' the previous employee.
        txtEmployeeName.Text = ""
        txtEmployeePAN.Text = ""
        txtEmployeeAddress.Text = ""
        If blnIsMySql = False Then
            Dim rsDetail As SqlClient.SqlDataReader
            rsDetail = GetReader(strSql)
            If rsDetail.Read Then
                txtEmployeeName.Text = IIf(IsDBNull(rsDetail("DeducteeName")), "", rsDetail("DeducteeName"))
                txtEmployeePAN.Text = IIf(IsDBNull(rsDetail("DeducteePAN")), "", rsDetail("DeducteePAN"))
                strAddress = ""
                strAddress = IIf(IsDBNull(rsDetail("Address1")), "", rsDetail("Address1")) & ","
                If IIf(IsDBNull(rsDetail("Address2")), "", rsDetail("Address2")) <> "" Then
                    strAddress = strAddress + IIf(IsDBNull(rsDetail("Address2")), "", rsDetail("Address2")) + ", "
                End If
                If IIf(IsDBNull(rsDetail("Address3")), "", rsDetail("Address3")) <> "" Then
                    strAddress = strAddress + IIf(IsDBNull(rsDetail("Address3")), "", rsDetail("Address3")) + ", "
                End If
                If IIf(IsDBNull(rsDetail("Address4")), "", rsDetail("Address4")) <> "" Then
                    strAddress = strAddress & vbCrLf + IIf(IsDBNull(rsDetail("Address4")), "", rsDetail("Address4")) + ", "
                End If
                If IIf(IsDBNull(rsDetail("Address5")), "", rsDetail("Address5")) <> "" Then
                    strAddress = strAddress + IIf(IsDBNull(rsDetail("Address5")), "", rsDetail("Address5"))
                End If
                ' The address box is set only when a row exists. Otherwise it stays empty from the
                ' clearing above.
                txtEmployeeAddress.Text = strAddress
            End If
            rsDetail.Close()
        Else
            ' The MySQL path reads the same columns and builds the address with & in the same
            ' order.
            Dim rsDetail As MySqlDataReader
            rsDetail = GetReaderMysql(strSql)
            If rsDetail.Read Then
                txtEmployeeName.Text = IIf(IsDBNull(rsDetail("DeducteeName")), "", rsDetail("DeducteeName"))
                txtEmployeePAN.Text = IIf(IsDBNull(rsDetail("DeducteePAN")), "", rsDetail("DeducteePAN"))
                strAddress = ""
                strAddress = IIf(IsDBNull(rsDetail("Address1")), "", rsDetail("Address1")) & ","
                If IIf(IsDBNull(rsDetail("Address2")), "", rsDetail("Address2")) <> "" Then
                    strAddress = strAddress & IIf(IsDBNull(rsDetail("Address2")), "", rsDetail("Address2")) & ", "
                End If
                If IIf(IsDBNull(rsDetail("Address3")), "", rsDetail("Address3")) <> "" Then
                    strAddress = strAddress & IIf(IsDBNull(rsDetail("Address3")), "", rsDetail("Address3")) & ", "
                End If
                If IIf(IsDBNull(rsDetail("Address4")), "", rsDetail("Address4")) <> "" Then
                    strAddress = strAddress & vbCrLf & IIf(IsDBNull(rsDetail("Address4")), "", rsDetail("Address4")) & ", "
                End If
                If IIf(IsDBNull(rsDetail("Address5")), "", rsDetail("Address5")) <> "" Then
                    strAddress = strAddress & IIf(IsDBNull(rsDetail("Address5")), "", rsDetail("Address5"))
                End If
                ' With no matching row, name, PAN and address all stay blank. The blank PAN is
                ' then passed on to the Part B load.
                txtEmployeeAddress.Text = strAddress
            End If
            rsDetail.Close()
        End If
        ' All sixteen quarterly boxes are blanked first, so a quarter with no summary row shows
        ' empty instead of stale values.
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
        ' Rows come back ordered by Quarter, and each row is routed by its Quarter text. A second
        ' row for the same quarter overwrites the first.
        strSql = "Select * From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(Strings.Left(Me.txtAY.Text, 4), "'", "''") & "' And FormType='16' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' Order by Quarter"
        CheckDatabaseConnection()
        If blnIsMySql = False Then
            Dim rsTDSSummary As SqlClient.SqlDataReader
            rsTDSSummary = GetReader(strSql)
            While rsTDSSummary.Read
                ' Convert.ToString turns the value into text. Null becomes "", and any value other
                ' than Q1 to Q4 matches no case, so that row is skipped.
                Select Case Convert.ToString(IIf(IsDBNull(rsTDSSummary("Quarter")), "", rsTDSSummary("Quarter")))
                    Case "Q1"
                        txtReceiptNumber1.Text = IIf(IsDBNull(rsTDSSummary("ReceiptNo")), "", rsTDSSummary("ReceiptNo"))
                        ' Val then Math.Round to 2 places: a stored "1234.567" shows as 1234.57. A
                        ' null amount goes through Val("") and shows 0, unlike a missing quarter,
                        ' which stays blank.
                        txtAmtPaid1.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("AmtPaid")), "", rsTDSSummary("AmtPaid"))), 2)
                        txtTotalTaxDeducted1.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeducted")), "", rsTDSSummary("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited1.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeposited")), "", rsTDSSummary("TaxAmtDeposited"))), 2)
                    Case "Q2"
                        txtReceiptNumber2.Text = IIf(IsDBNull(rsTDSSummary("ReceiptNo")), "", rsTDSSummary("ReceiptNo"))
                        txtAmtPaid2.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("AmtPaid")), "", rsTDSSummary("AmtPaid"))), 2)
                        txtTotalTaxDeducted2.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeducted")), "", rsTDSSummary("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited2.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeposited")), "", rsTDSSummary("TaxAmtDeposited"))), 2)
                    Case "Q3"
                        txtReceiptNumber3.Text = IIf(IsDBNull(rsTDSSummary("ReceiptNo")), "", rsTDSSummary("ReceiptNo"))
                        txtAmtPaid3.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("AmtPaid")), "", rsTDSSummary("AmtPaid"))), 2)
                        txtTotalTaxDeducted3.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeducted")), "", rsTDSSummary("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited3.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeposited")), "", rsTDSSummary("TaxAmtDeposited"))), 2)
                    Case "Q4"
                        txtReceiptNumber4.Text = IIf(IsDBNull(rsTDSSummary("ReceiptNo")), "", rsTDSSummary("ReceiptNo"))
                        txtAmtPaid4.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("AmtPaid")), "", rsTDSSummary("AmtPaid"))), 2)
                        txtTotalTaxDeducted4.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeducted")), "", rsTDSSummary("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited4.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeposited")), "", rsTDSSummary("TaxAmtDeposited"))), 2)
                End Select
            End While
            ' The summary reader is closed once all rows have been routed.
            rsTDSSummary.Close()
        Else
            Dim rsTDSSummary As MySqlDataReader
            rsTDSSummary = GetReaderMysql(strSql)
            ' The MySQL path routes quarters and rounds amounts exactly as above.
            While rsTDSSummary.Read
                Select Case Convert.ToString(IIf(IsDBNull(rsTDSSummary("Quarter")), "", rsTDSSummary("Quarter")))
                    Case "Q1"
                        txtReceiptNumber1.Text = IIf(IsDBNull(rsTDSSummary("ReceiptNo")), "", rsTDSSummary("ReceiptNo"))
                        txtAmtPaid1.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("AmtPaid")), "", rsTDSSummary("AmtPaid"))), 2)
                        txtTotalTaxDeducted1.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeducted")), "", rsTDSSummary("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited1.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeposited")), "", rsTDSSummary("TaxAmtDeposited"))), 2)
                    Case "Q2"
                        txtReceiptNumber2.Text = IIf(IsDBNull(rsTDSSummary("ReceiptNo")), "", rsTDSSummary("ReceiptNo"))
                        txtAmtPaid2.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("AmtPaid")), "", rsTDSSummary("AmtPaid"))), 2)
                        txtTotalTaxDeducted2.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeducted")), "", rsTDSSummary("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited2.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeposited")), "", rsTDSSummary("TaxAmtDeposited"))), 2)
                    Case "Q3"
                        txtReceiptNumber3.Text = IIf(IsDBNull(rsTDSSummary("ReceiptNo")), "", rsTDSSummary("ReceiptNo"))
                        txtAmtPaid3.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("AmtPaid")), "", rsTDSSummary("AmtPaid"))), 2)
                        txtTotalTaxDeducted3.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeducted")), "", rsTDSSummary("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited3.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeposited")), "", rsTDSSummary("TaxAmtDeposited"))), 2)
                    Case "Q4"
                        txtReceiptNumber4.Text = IIf(IsDBNull(rsTDSSummary("ReceiptNo")), "", rsTDSSummary("ReceiptNo"))
                        txtAmtPaid4.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("AmtPaid")), "", rsTDSSummary("AmtPaid"))), 2)
                        txtTotalTaxDeducted4.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeducted")), "", rsTDSSummary("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited4.Text = Math.Round(Val(IIf(IsDBNull(rsTDSSummary("TaxAmtDeposited")), "", rsTDSSummary("TaxAmtDeposited"))), 2)
                End Select
            End While
            ' Closed before the annexure tables are fetched through GetTable.
            rsTDSSummary.Close()
        End If

        ' The two dialects filter and sort differently. SQL Server drops null and empty deposit
        ' dates and sorts by converting the text with style 103 (day/month/year) to smalldatetime.
        ' The MySQL query drops only nulls and sorts by str_to_date on the stored text.
        If blnIsMySql = False Then
            strSql = "Select TaxDeposited, ReceiptNo0f24G,DDOSeqNo,TaxDepositedDate,BookingStatus From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(Strings.Left(Me.txtAY.Text, 4), "'", "''") & "' And FormType='16' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And isnull(TaxDepositedDate,'')<>''  Order by Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            strSql = "Select TaxDeposited, ReceiptNo0f24G,DDOSeqNo,TaxDepositedDate,BookingStatus From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(Strings.Left(Me.txtAY.Text, 4), "'", "''") & "' And FormType='16' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And TaxDepositedDate IS NOT NULL  Order by str_to_date(TaxDepositedDate,'%d/%m/%YYYY')"
        End If
        ' GetTable is used on both database types, so this grid needs no reader branch.
        Dim rsAnnexure1 As New DataTable
        CheckDatabaseConnection()
        rsAnnexure1 = GetTable(strSql)
        ' Setting the row count to 0 drops the previous certificate's rows before the sheet is
        ' sized to the new result and bound to the table.
        sprAnnexureI_Sheet1.RowCount = 0
        sprAnnexureI_Sheet1.RowCount = rsAnnexure1.Rows.Count
        sprAnnexureI_Sheet1.DataSource = rsAnnexure1
        ' Annexure II uses the same filter and date ordering rules as Annexure I, but selects the
        ' BSR code and challan serial columns.
        If blnIsMySql = False Then
            strSql = "Select TaxDeposited,BankBranchBSRCode,TaxDepositedDate,ChallanSrNo,BookingStatus From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(Strings.Left(Me.txtAY.Text, 4), "'", "''") & "' And FormType='16' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And isnull(TaxDepositedDate,'') <> '' Order by Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            strSql = "Select TaxDeposited,BankBranchBSRCode,TaxDepositedDate,ChallanSrNo,BookingStatus From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(Strings.Left(Me.txtAY.Text, 4), "'", "''") & "' And FormType='16' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And TaxDepositedDate IS NOT NULL Order by str_to_date(TaxDepositedDate,'%d/%m/%YYYY')"
        End If

        Dim rsAnnexureII As New DataTable
        CheckDatabaseConnection()
        rsAnnexureII = GetTable(strSql)
        sprAnnexureII_Sheet1.RowCount = 0
        sprAnnexureII_Sheet1.RowCount = rsAnnexureII.Rows.Count
        sprAnnexureII_Sheet1.DataSource = rsAnnexureII
        ' Part B is cleared before loading, so a PAN or certificate with no Part B data leaves it
        ' empty. The PAN is trimmed and comes from the info query above.
        ClearPartB()
        LoadForm16PartB(Trim(txtEmployeePAN.Text), txtCertificateNo.Text)

        ' Runs last, after both annexure grids have been bound to the new data.
        CalculateAnnexureTotal()
' The normal exit, also reached through Resume from the error handler.
exit_handler:
        Exit Sub
err_Handler:
        ' The message names the form and handler and adds Err.Description. It is shown as
        ' information, and the fields filled before the failure stay on screen.
        MsgBox("Error at frmForm16Traces : cboCertificateList_SelectedIndexChanged " + vbCrLf + Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and leaves through exit_handler, so the handler never
        ' continues past a failed step.
        Resume exit_handler
    End Sub
End Class
