' Fills the certificate screen with stored Form 16 data for the certificate picked in the list.
' The handler takes a form type from three radio buttons and a certificate number from the
' selected list row. It then reads the file header, the trailer, the certificate info, a quarterly
' payment summary and two annexure tables, each filtered by assessee number, the first four
' characters of the year text and the form type. The reader sections branch on blnIsMySql with the
' same field mapping in both. Once both grids are bound, it calls ResetForm, LoadForm16PartB and
' CalculateAnnexureTotal in that order.
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread

Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of the selected certificate and issues six queries of its own, so the
    ''' three guards below stop it early whenever there is no usable selection.
    ''' </summary>
    Private Sub cboCertificateList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCertificateList.SelectedIndexChanged
        ' From here on any failure jumps to ErrorHandler, apart from the short Resume Next span
        ' around reading the certificate number.
        On Error GoTo ErrorHandler
        ' While blnLoadList is True the handler returns before any query, so code that sets that
        ' flag can refill or reselect the list without loading a certificate.
        If blnLoadList = True Then Exit Sub
        If cboCertificateList.SelectedIndex = -1 Then Exit Sub
        ' A text equal to the DataRowView type name means the list is showing row objects rather
        ' than a display column, so there is no certificate text to use yet and the handler stops.
        If cboCertificateList.Text = "System.Data.DataRowView" Then
            Exit Sub
        End If

        Dim strSQL As String
        ' Both readers start as Nothing and stay so until their first query; ErrorHandler relies
        ' on that to skip a reader that was never opened.
        Dim rsOnline As SqlClient.SqlDataReader
        Dim rsOnlineMySql As MySql.Data.MySqlClient.MySqlDataReader

        Dim strTemp As String = ""
        ' If none of the three radio buttons is checked this stays empty, and every query below
        ' then matches only rows whose FormType is the empty string.
        Dim strFormType As String = ""
        ' The checks run in this order and each jumps to FormType on a match, so if more than one
        ' button were checked, Manual would win over 24Q and 24Q over Computation.
        If radManual.Checked = True Then
            strFormType = "16New-Manual"
            GoTo FormType
        End If
        If rad24Q.Checked = True Then
            strFormType = "16New-24Q"
            GoTo FormType
        End If
        If radComputation.Checked = True Then
            strFormType = "16New-Corporate"
            GoTo FormType
        End If
FormType:
        ' Items(index)(0) is late-bound and reads the first column of the selected row; if that
        ' read raises, the error is skipped and txtCertificateNo keeps the text it already had, so
        ' the empty check below stops only when that text is empty.
        On Error Resume Next
        txtCertificateNo.Text = cboCertificateList.Items(cboCertificateList.SelectedIndex)(0).ToString
        If txtCertificateNo.Text = "" Then Exit Sub
        ' Restores the handler so later failures reach ErrorHandler instead of being skipped line
        ' by line.
        On Error GoTo ErrorHandler

        'Form 16 Part A - Form Header
        strSQL = "Select * From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "'"
        ' The header and trailer queries carry no certificate number, so every certificate of one
        ' assessee, year and form type shares them, and only the first row read is used. The year
        ' filter is Left of txtAY, which is the first four characters or the whole text if
        ' shorter, with single quotes doubled. lblAssesseeNo.Text goes in unquoted, so it must
        ' hold a numeric literal for the statement to parse.
        If blnIsMySql = False Then
            rsOnline = Connect.GetReader(strSQL)
            ' When no row comes back, none of the boxes below are touched and they keep whatever
            ' the previous certificate put there. Null columns become "" through IIf, and a column
            ' missing from the result makes Item raise, sending control to ErrorHandler with the
            ' later sections not loaded.
            If rsOnline.Read Then
                txtEmployerName.Text = IIf(IsDBNull(rsOnline.Item("DeductorName")) = True, "", rsOnline.Item("DeductorName"))
                strTemp = ""
                ' Address1 starts the text with no separator after it. Parts 2 and 3 are each
                ' followed by ", ", part 4 begins a new line, part 5 has no separator, then come "
                ' - " with the pincode, the state, a new line with "+(91)" before the phone, and
                ' the email in brackets. Address1 "A", Address2 "B", Address4 "D", pincode "P" and
                ' state "S" give "AB, ", a line break, then "D,  - P  S".
                strTemp = IIf(IsDBNull(rsOnline.Item("DeductorAddress1")) = True, "", rsOnline.Item("DeductorAddress1"))
                If IIf(IsDBNull(rsOnline.Item("DeductorAddress2")) = True, "", rsOnline.Item("DeductorAddress2")) <> "" Then
                    strTemp = strTemp + IIf(IsDBNull(rsOnline.Item("DeductorAddress2")) = True, "", rsOnline.Item("DeductorAddress2")) + ", "
                End If
                If IIf(IsDBNull(rsOnline.Item("DeductorAddress3")) = True, "", rsOnline.Item("DeductorAddress3")) <> "" Then
                    strTemp = strTemp + IIf(IsDBNull(rsOnline.Item("DeductorAddress3")) = True, "", rsOnline.Item("DeductorAddress3")) + ", "
                End If
                If IIf(IsDBNull(rsOnline.Item("DeductorAddress4")) = True, "", rsOnline.Item("DeductorAddress4")) <> "" Then
                    strTemp = strTemp + vbCrLf + IIf(IsDBNull(rsOnline.Item("DeductorAddress4")) = True, "", rsOnline.Item("DeductorAddress4")) + ", "
                End If
                If IIf(IsDBNull(rsOnline.Item("DeductorAddress5")) = True, "", rsOnline.Item("DeductorAddress5")) <> "" Then
                    strTemp = strTemp + IIf(IsDBNull(rsOnline.Item("DeductorAddress5")) = True, "", rsOnline.Item("DeductorAddress5"))
                End If
                If IIf(IsDBNull(rsOnline.Item("DeductorPincode")) = True, "", rsOnline.Item("DeductorPincode")) <> "" Then
                    strTemp = strTemp + " - " + IIf(IsDBNull(rsOnline.Item("DeductorPincode")) = True, "", rsOnline.Item("DeductorPincode")) + "  "
                End If
                If IIf(IsDBNull(rsOnline.Item("DeductorState")) = True, "", rsOnline.Item("DeductorState")) <> "" Then
                    strTemp = strTemp + IIf(IsDBNull(rsOnline.Item("DeductorState")) = True, "", rsOnline.Item("DeductorState"))
                End If
                If IIf(IsDBNull(rsOnline.Item("DeductorPhone")) = True, "", rsOnline.Item("DeductorPhone")) <> "" Then
                    strTemp = strTemp + vbCrLf + "+(91)" + IIf(IsDBNull(rsOnline.Item("DeductorPhone")) = True, "", rsOnline.Item("DeductorPhone"))
                End If
                If IIf(IsDBNull(rsOnline.Item("DeductorEmail")) = True, "", rsOnline.Item("DeductorEmail")) <> "" Then
                    strTemp = strTemp + "  (" + IIf(IsDBNull(rsOnline.Item("DeductorEmail")) = True, "", rsOnline.Item("DeductorEmail")) + ")"
                End If
                txtEmployerAddress.Text = strTemp
                txtEmployerPAN.Text = IIf(IsDBNull(rsOnline.Item("DeductorPAN")) = True, "", rsOnline.Item("DeductorPAN"))
                txtTAN.Text = IIf(IsDBNull(rsOnline.Item("DeductorTAN")) = True, "", rsOnline.Item("DeductorTAN"))
                ' The CIT box starts with the name. A nonempty CITAddress1 opens a new line, and
                ' each nonempty part is followed by a comma with no space. CITName "N",
                ' CITAddress1 "X" and CITAddress3 "Z" give "N", a line break, then "X,Z,". When
                ' CITAddress1 is empty, parts 2 to 5 follow the name on the same line.
                txtCITAddress.Text = IIf(IsDBNull(rsOnline.Item("CITName")) = True, "", rsOnline.Item("CITName"))
                If IIf(IsDBNull(rsOnline.Item("CITAddress1")) = True, "", rsOnline.Item("CITAddress1")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + vbCrLf + IIf(IsDBNull(rsOnline.Item("CITAddress1")) = True, "", rsOnline.Item("CITAddress1")) + ","
                End If
                If IIf(IsDBNull(rsOnline.Item("CITAddress2")) = True, "", rsOnline.Item("CITAddress2")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsOnline.Item("CITAddress2")) = True, "", rsOnline.Item("CITAddress2")) + ","
                End If
                If IIf(IsDBNull(rsOnline.Item("CITAddress3")) = True, "", rsOnline.Item("CITAddress3")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsOnline.Item("CITAddress3")) = True, "", rsOnline.Item("CITAddress3")) + ","
                End If
                If IIf(IsDBNull(rsOnline.Item("CITAddress4")) = True, "", rsOnline.Item("CITAddress4")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsOnline.Item("CITAddress4")) = True, "", rsOnline.Item("CITAddress4")) + ","
                End If
                If IIf(IsDBNull(rsOnline.Item("CITAddress5")) = True, "", rsOnline.Item("CITAddress5")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsOnline.Item("CITAddress5")) = True, "", rsOnline.Item("CITAddress5")) + ","
                End If
                txtCITCity.Text = IIf(IsDBNull(rsOnline.Item("CitCity")) = True, "", rsOnline.Item("CitCity"))

                ' A null column reaches IsDate as "", which is not a date, so the masked box keeps
                ' its text. Otherwise CDate converts the value and the box gets a two-digit day
                ' and month and a four-digit year. The certificate info section below can
                ' overwrite both period boxes because it runs later.
                If IsDate(IIf(IsDBNull(rsOnline.Item("PeriodFrom")) = True, "", rsOnline.Item("PeriodFrom"))) Then
                    mskPeriodFrom.Text = CDate(IIf(IsDBNull(rsOnline.Item("PeriodFrom")) = True, "", rsOnline.Item("PeriodFrom"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rsOnline.Item("PeriodTo")) = True, "", rsOnline.Item("PeriodTo"))) Then
                    mskPeriodTo.Text = CDate(IIf(IsDBNull(rsOnline.Item("PeriodTo")) = True, "", rsOnline.Item("PeriodTo"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rsOnline.Item("LastUudatedOn")) = True, "", rsOnline.Item("LastUudatedOn"))) Then
                End If
            End If
            ' Each reader section closes its reader before the next query opens another one.
            rsOnline.Close()
        Else
            ' This branch repeats the same columns, separators and line breaks through the MySQL
            ' reader. A change to the text layout in one branch has to be made in the other too,
            ' or the two backends show different text for the same data.
            rsOnlineMySql = Connect.GetReaderMysql(strSQL)
            If rsOnlineMySql.Read Then
                txtEmployerName.Text = IIf(IsDBNull(rsOnlineMySql.Item("DeductorName")) = True, "", rsOnlineMySql.Item("DeductorName"))
                strTemp = ""
                strTemp = IIf(IsDBNull(rsOnlineMySql.Item("DeductorAddress1")) = True, "", rsOnlineMySql.Item("DeductorAddress1"))
                If IIf(IsDBNull(rsOnlineMySql.Item("DeductorAddress2")) = True, "", rsOnlineMySql.Item("DeductorAddress2")) <> "" Then
                    strTemp = strTemp + IIf(IsDBNull(rsOnlineMySql.Item("DeductorAddress2")) = True, "", rsOnlineMySql.Item("DeductorAddress2")) + ", "
                End If
                If IIf(IsDBNull(rsOnlineMySql.Item("DeductorAddress3")) = True, "", rsOnlineMySql.Item("DeductorAddress3")) <> "" Then
                    strTemp = strTemp + IIf(IsDBNull(rsOnlineMySql.Item("DeductorAddress3")) = True, "", rsOnlineMySql.Item("DeductorAddress3")) + ", "
                End If
                If IIf(IsDBNull(rsOnlineMySql.Item("DeductorAddress4")) = True, "", rsOnlineMySql.Item("DeductorAddress4")) <> "" Then
                    strTemp = strTemp + vbCrLf + IIf(IsDBNull(rsOnlineMySql.Item("DeductorAddress4")) = True, "", rsOnlineMySql.Item("DeductorAddress4")) + ", "
                End If
                If IIf(IsDBNull(rsOnlineMySql.Item("DeductorAddress5")) = True, "", rsOnlineMySql.Item("DeductorAddress5")) <> "" Then
                    strTemp = strTemp + IIf(IsDBNull(rsOnlineMySql.Item("DeductorAddress5")) = True, "", rsOnlineMySql.Item("DeductorAddress5"))
                End If
                If IIf(IsDBNull(rsOnlineMySql.Item("DeductorPincode")) = True, "", rsOnlineMySql.Item("DeductorPincode")) <> "" Then
                    strTemp = strTemp + " - " + IIf(IsDBNull(rsOnlineMySql.Item("DeductorPincode")) = True, "", rsOnlineMySql.Item("DeductorPincode")) + "  "
                End If
                If IIf(IsDBNull(rsOnlineMySql.Item("DeductorState")) = True, "", rsOnlineMySql.Item("DeductorState")) <> "" Then
                    strTemp = strTemp + IIf(IsDBNull(rsOnlineMySql.Item("DeductorState")) = True, "", rsOnlineMySql.Item("DeductorState"))
                End If
                If IIf(IsDBNull(rsOnlineMySql.Item("DeductorPhone")) = True, "", rsOnlineMySql.Item("DeductorPhone")) <> "" Then
                    strTemp = strTemp + vbCrLf + "+(91)" + IIf(IsDBNull(rsOnlineMySql.Item("DeductorPhone")) = True, "", rsOnlineMySql.Item("DeductorPhone"))
                End If
                If IIf(IsDBNull(rsOnlineMySql.Item("DeductorEmail")) = True, "", rsOnlineMySql.Item("DeductorEmail")) <> "" Then
                    strTemp = strTemp + "  (" + IIf(IsDBNull(rsOnlineMySql.Item("DeductorEmail")) = True, "", rsOnlineMySql.Item("DeductorEmail")) + ")"
                End If
                txtEmployerAddress.Text = strTemp
                txtEmployerPAN.Text = IIf(IsDBNull(rsOnlineMySql.Item("DeductorPAN")) = True, "", rsOnlineMySql.Item("DeductorPAN"))
                txtTAN.Text = IIf(IsDBNull(rsOnlineMySql.Item("DeductorTAN")) = True, "", rsOnlineMySql.Item("DeductorTAN"))
                txtCITAddress.Text = IIf(IsDBNull(rsOnlineMySql.Item("CITName")) = True, "", rsOnlineMySql.Item("CITName"))
                If IIf(IsDBNull(rsOnlineMySql.Item("CITAddress1")) = True, "", rsOnlineMySql.Item("CITAddress1")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + vbCrLf + IIf(IsDBNull(rsOnlineMySql.Item("CITAddress1")) = True, "", rsOnlineMySql.Item("CITAddress1")) + ","
                End If
                If IIf(IsDBNull(rsOnlineMySql.Item("CITAddress2")) = True, "", rsOnlineMySql.Item("CITAddress2")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsOnlineMySql.Item("CITAddress2")) = True, "", rsOnlineMySql.Item("CITAddress2")) + ","
                End If
                If IIf(IsDBNull(rsOnlineMySql.Item("CITAddress3")) = True, "", rsOnlineMySql.Item("CITAddress3")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsOnlineMySql.Item("CITAddress3")) = True, "", rsOnlineMySql.Item("CITAddress3")) + ","
                End If
                If IIf(IsDBNull(rsOnlineMySql.Item("CITAddress4")) = True, "", rsOnlineMySql.Item("CITAddress4")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsOnlineMySql.Item("CITAddress4")) = True, "", rsOnlineMySql.Item("CITAddress4")) + ","
                End If
                If IIf(IsDBNull(rsOnlineMySql.Item("CITAddress5")) = True, "", rsOnlineMySql.Item("CITAddress5")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text + IIf(IsDBNull(rsOnlineMySql.Item("CITAddress5")) = True, "", rsOnlineMySql.Item("CITAddress5")) + ","
                End If
                txtCITCity.Text = IIf(IsDBNull(rsOnlineMySql.Item("CitCity")) = True, "", rsOnlineMySql.Item("CitCity"))

                If IsDate(IIf(IsDBNull(rsOnlineMySql.Item("PeriodFrom")) = True, "", rsOnlineMySql.Item("PeriodFrom"))) Then
                    mskPeriodFrom.Text = CDate(IIf(IsDBNull(rsOnlineMySql.Item("PeriodFrom")) = True, "", rsOnlineMySql.Item("PeriodFrom"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rsOnlineMySql.Item("PeriodTo")) = True, "", rsOnlineMySql.Item("PeriodTo"))) Then
                    mskPeriodTo.Text = CDate(IIf(IsDBNull(rsOnlineMySql.Item("PeriodTo")) = True, "", rsOnlineMySql.Item("PeriodTo"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rsOnlineMySql.Item("LastUudatedOn")) = True, "", rsOnlineMySql.Item("LastUudatedOn"))) Then
                End If
            End If
            rsOnlineMySql.Close()
        End If

        ' The trailer uses the same three filters with no certificate number and fills the person
        ' responsible block from its first row only.
        strSQL = "Select * From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "'"
        If blnIsMySql = False Then
            rsOnline = Connect.GetReader(strSQL)
            ' With no trailer row, the four boxes keep their previous values.
            If rsOnline.Read Then
                txtPersonResponsibleName.Text = IIf(IsDBNull(rsOnline.Item("AuthorizePerson")) = True, "", rsOnline.Item("AuthorizePerson"))
                txtSonOrDaughterOf.Text = IIf(IsDBNull(rsOnline.Item("AuthorizePersonFatherName")) = True, "", rsOnline.Item("AuthorizePersonFatherName"))
                txtCapacity.Text = IIf(IsDBNull(rsOnline.Item("Designation")) = True, "", rsOnline.Item("Designation"))
                txtPlace.Text = IIf(IsDBNull(rsOnline.Item("CityPlace")) = True, "", rsOnline.Item("CityPlace"))
            End If
            rsOnline.Close()
        Else
            rsOnlineMySql = Connect.GetReaderMysql(strSQL)
            If rsOnlineMySql.Read Then
                txtPersonResponsibleName.Text = IIf(IsDBNull(rsOnlineMySql.Item("AuthorizePerson")) = True, "", rsOnlineMySql.Item("AuthorizePerson"))
                txtSonOrDaughterOf.Text = IIf(IsDBNull(rsOnlineMySql.Item("AuthorizePersonFatherName")) = True, "", rsOnlineMySql.Item("AuthorizePersonFatherName"))
                txtCapacity.Text = IIf(IsDBNull(rsOnlineMySql.Item("Designation")) = True, "", rsOnlineMySql.Item("Designation"))
                txtPlace.Text = IIf(IsDBNull(rsOnlineMySql.Item("CityPlace")) = True, "", rsOnlineMySql.Item("CityPlace"))
            End If
            rsOnlineMySql.Close()
        End If

        'Form 16 Part A - Summary of Tax Deducted (as per Form 27D)

        strSQL = "Select * From TDS_TRACES_Certificate_Info_16 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "'"
        ' This is the first query narrowed to the selected certificate, with its quotes doubled.
        ' The employee PAN set here is what LoadForm16PartB receives below, so if no row matches,
        ' Part B is loaded with whatever PAN the box still shows.
        If blnIsMySql = False Then
            rsOnline = Connect.GetReader(strSQL)
            If rsOnline.Read Then
                txtEmployeeName.Text = IIf(IsDBNull(rsOnline.Item("DeducteeName")) = True, "", rsOnline.Item("DeducteeName"))
                txtEmployeePAN.Text = IIf(IsDBNull(rsOnline.Item("DeducteePAN")) = True, "", rsOnline.Item("DeducteePAN"))
                strTemp = ""
                ' Address1 is always the first line even when it is empty, so a null Address1 with
                ' Address2 "B" gives an empty first line followed by "B".
                strTemp = IIf(IsDBNull(rsOnline.Item("Address1")) = True, "", rsOnline.Item("Address1"))
                If IIf(IsDBNull(rsOnline.Item("Address2")) = True, "", rsOnline.Item("Address2")) <> "" Then
                    strTemp = strTemp + vbCrLf + IIf(IsDBNull(rsOnline.Item("Address2")) = True, "", rsOnline.Item("Address2"))
                End If
                If IIf(IsDBNull(rsOnline.Item("Address3")) = True, "", rsOnline.Item("Address3")) <> "" Then
                    strTemp = strTemp + vbCrLf + IIf(IsDBNull(rsOnline.Item("Address3")) = True, "", rsOnline.Item("Address3"))
                End If
                If IIf(IsDBNull(rsOnline.Item("Address4")) = True, "", rsOnline.Item("Address4")) <> "" Then
                    strTemp = strTemp + vbCrLf + IIf(IsDBNull(rsOnline.Item("Address4")) = True, "", rsOnline.Item("Address4"))
                End If
                If IIf(IsDBNull(rsOnline.Item("Address5")) = True, "", rsOnline.Item("Address5")) <> "" Then
                    strTemp = strTemp + vbCrLf + IIf(IsDBNull(rsOnline.Item("Address5")) = True, "", rsOnline.Item("Address5"))
                End If
                ' Because these assignments run after the header section, a valid period on the
                ' certificate row replaces the header's period in the masked boxes.
                If IsDate(IIf(IsDBNull(rsOnline.Item("PeriodFrom")) = True, "", rsOnline.Item("PeriodFrom"))) Then
                    mskPeriodFrom.Text = CDate(IIf(IsDBNull(rsOnline.Item("PeriodFrom")) = True, "", rsOnline.Item("PeriodFrom"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rsOnline.Item("PeriodTo")) = True, "", rsOnline.Item("PeriodTo"))) Then
                    mskPeriodTo.Text = CDate(IIf(IsDBNull(rsOnline.Item("PeriodTo")) = True, "", rsOnline.Item("PeriodTo"))).ToString("dd/MM/yyyy")
                End If
                ' The employee address is shown one column to a line, as the save splits the box by
                ' line breaks; unlike the employer's, it has no pincode, state, phone or email.
                txtEmployeeAddress.Text = strTemp
            End If
            rsOnline.Close()
        Else
            rsOnlineMySql = Connect.GetReaderMysql(strSQL)
            If rsOnlineMySql.Read Then
                txtEmployeeName.Text = IIf(IsDBNull(rsOnlineMySql.Item("DeducteeName")) = True, "", rsOnlineMySql.Item("DeducteeName"))
                txtEmployeePAN.Text = IIf(IsDBNull(rsOnlineMySql.Item("DeducteePAN")) = True, "", rsOnlineMySql.Item("DeducteePAN"))
                strTemp = ""
                strTemp = IIf(IsDBNull(rsOnlineMySql.Item("Address1")) = True, "", rsOnlineMySql.Item("Address1"))
                If IIf(IsDBNull(rsOnlineMySql.Item("Address2")) = True, "", rsOnlineMySql.Item("Address2")) <> "" Then
                    strTemp = strTemp + vbCrLf + IIf(IsDBNull(rsOnlineMySql.Item("Address2")) = True, "", rsOnlineMySql.Item("Address2"))
                End If
                If IIf(IsDBNull(rsOnlineMySql.Item("Address3")) = True, "", rsOnlineMySql.Item("Address3")) <> "" Then
                    strTemp = strTemp + vbCrLf + IIf(IsDBNull(rsOnlineMySql.Item("Address3")) = True, "", rsOnlineMySql.Item("Address3"))
                End If
                If IIf(IsDBNull(rsOnlineMySql.Item("Address4")) = True, "", rsOnlineMySql.Item("Address4")) <> "" Then
                    strTemp = strTemp + vbCrLf + IIf(IsDBNull(rsOnlineMySql.Item("Address4")) = True, "", rsOnlineMySql.Item("Address4"))
                End If
                If IIf(IsDBNull(rsOnlineMySql.Item("Address5")) = True, "", rsOnlineMySql.Item("Address5")) <> "" Then
                    strTemp = strTemp + vbCrLf + IIf(IsDBNull(rsOnlineMySql.Item("Address5")) = True, "", rsOnlineMySql.Item("Address5"))
                End If
                If IsDate(IIf(IsDBNull(rsOnlineMySql.Item("PeriodFrom")) = True, "", rsOnlineMySql.Item("PeriodFrom"))) Then
                    mskPeriodFrom.Text = CDate(IIf(IsDBNull(rsOnlineMySql.Item("PeriodFrom")) = True, "", rsOnlineMySql.Item("PeriodFrom"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rsOnlineMySql.Item("PeriodTo")) = True, "", rsOnlineMySql.Item("PeriodTo"))) Then
                    mskPeriodTo.Text = CDate(IIf(IsDBNull(rsOnlineMySql.Item("PeriodTo")) = True, "", rsOnlineMySql.Item("PeriodTo"))).ToString("dd/MM/yyyy")
                End If
                txtEmployeeAddress.Text = strTemp
            End If
            rsOnlineMySql.Close()
        End If

        ' All sixteen quarter boxes are cleared before the summary loop, so a quarter with no row
        ' for this certificate shows blank rather than figures left from the previous selection.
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

        ' Each row is placed by its Quarter value rather than its position. The ordering therefore
        ' matters only when one quarter has several rows, and then the last one read overwrites
        ' the others.
        strSQL = "Select * From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' Order by Quarter"
        If blnIsMySql = False Then
            rsOnline = Connect.GetReader(strSQL)
            While rsOnline.Read
                ' A Quarter other than Q1 to Q4, including a null read as "", matches no Case and
                ' the row is skipped.
                Select Case IIf(IsDBNull(rsOnline.Item("Quarter")) = True, "", rsOnline.Item("Quarter")).ToString
                    Case "Q1"
                        txtReceiptNumber1.Text = IIf(IsDBNull(rsOnline.Item("ReceiptNo")) = True, "", rsOnline.Item("ReceiptNo"))
                        ' A null amount becomes "" and Val gives 0, so the box shows 0. Val reads
                        ' up to the first character it cannot parse and takes "." as the decimal
                        ' point, so "1234.567" shows as 1234.57 after rounding to two places,
                        ' while "1,234" reads as 1. The Double reaches Text through implicit
                        ' conversion.
                        txtAmtPaid1.Text = Math.Round(Val(IIf(IsDBNull(rsOnline.Item("AmtPaid")) = True, "", rsOnline.Item("AmtPaid"))), 2)
                        txtTotalTaxDeducted1.Text = Math.Round(Val(IIf(IsDBNull(rsOnline.Item("TaxAmtDeducted")) = True, "", rsOnline.Item("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited1.Text = Math.Round(Val(IIf(IsDBNull(rsOnline.Item("TaxAmtDeposited")) = True, "", rsOnline.Item("TaxAmtDeposited"))), 2)
                    Case "Q2"
                        txtReceiptNumber2.Text = IIf(IsDBNull(rsOnline.Item("ReceiptNo")) = True, "", rsOnline.Item("ReceiptNo"))
                        txtAmtPaid2.Text = Math.Round(Val(IIf(IsDBNull(rsOnline.Item("AmtPaid")) = True, "", rsOnline.Item("AmtPaid"))), 2)
                        txtTotalTaxDeducted2.Text = Math.Round(Val(IIf(IsDBNull(rsOnline.Item("TaxAmtDeducted")) = True, "", rsOnline.Item("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited2.Text = Math.Round(Val(IIf(IsDBNull(rsOnline.Item("TaxAmtDeposited")) = True, "", rsOnline.Item("TaxAmtDeposited"))), 2)
                    Case "Q3"
                        txtReceiptNumber3.Text = IIf(IsDBNull(rsOnline.Item("ReceiptNo")) = True, "", rsOnline.Item("ReceiptNo"))
                        txtAmtPaid3.Text = Math.Round(Val(IIf(IsDBNull(rsOnline.Item("AmtPaid")) = True, "", rsOnline.Item("AmtPaid"))), 2)
                        txtTotalTaxDeducted3.Text = Math.Round(Val(IIf(IsDBNull(rsOnline.Item("TaxAmtDeducted")) = True, "", rsOnline.Item("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited3.Text = Math.Round(Val(IIf(IsDBNull(rsOnline.Item("TaxAmtDeposited")) = True, "", rsOnline.Item("TaxAmtDeposited"))), 2)
                    Case "Q4"
                        txtReceiptNumber4.Text = IIf(IsDBNull(rsOnline.Item("ReceiptNo")) = True, "", rsOnline.Item("ReceiptNo"))
                        txtAmtPaid4.Text = Math.Round(Val(IIf(IsDBNull(rsOnline.Item("AmtPaid")) = True, "", rsOnline.Item("AmtPaid"))), 2)
                        txtTotalTaxDeducted4.Text = Math.Round(Val(IIf(IsDBNull(rsOnline.Item("TaxAmtDeducted")) = True, "", rsOnline.Item("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited4.Text = Math.Round(Val(IIf(IsDBNull(rsOnline.Item("TaxAmtDeposited")) = True, "", rsOnline.Item("TaxAmtDeposited"))), 2)
                End Select
            End While
            rsOnline.Close()
        Else
            rsOnlineMySql = Connect.GetReaderMysql(strSQL)
            ' Same quarter placement and amount conversion as the loop above, read through the
            ' MySQL reader.
            While rsOnlineMySql.Read
                Select Case IIf(IsDBNull(rsOnlineMySql.Item("Quarter")) = True, "", rsOnlineMySql.Item("Quarter")).ToString
                    Case "Q1"
                        txtReceiptNumber1.Text = IIf(IsDBNull(rsOnlineMySql.Item("ReceiptNo")) = True, "", rsOnlineMySql.Item("ReceiptNo"))
                        txtAmtPaid1.Text = Math.Round(Val(IIf(IsDBNull(rsOnlineMySql.Item("AmtPaid")) = True, "", rsOnlineMySql.Item("AmtPaid"))), 2)
                        txtTotalTaxDeducted1.Text = Math.Round(Val(IIf(IsDBNull(rsOnlineMySql.Item("TaxAmtDeducted")) = True, "", rsOnlineMySql.Item("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited1.Text = Math.Round(Val(IIf(IsDBNull(rsOnlineMySql.Item("TaxAmtDeposited")) = True, "", rsOnlineMySql.Item("TaxAmtDeposited"))), 2)
                    Case "Q2"
                        txtReceiptNumber2.Text = IIf(IsDBNull(rsOnlineMySql.Item("ReceiptNo")) = True, "", rsOnlineMySql.Item("ReceiptNo"))
                        txtAmtPaid2.Text = Math.Round(Val(IIf(IsDBNull(rsOnlineMySql.Item("AmtPaid")) = True, "", rsOnlineMySql.Item("AmtPaid"))), 2)
                        txtTotalTaxDeducted2.Text = Math.Round(Val(IIf(IsDBNull(rsOnlineMySql.Item("TaxAmtDeducted")) = True, "", rsOnlineMySql.Item("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited2.Text = Math.Round(Val(IIf(IsDBNull(rsOnlineMySql.Item("TaxAmtDeposited")) = True, "", rsOnlineMySql.Item("TaxAmtDeposited"))), 2)
                    Case "Q3"
                        txtReceiptNumber3.Text = IIf(IsDBNull(rsOnlineMySql.Item("ReceiptNo")) = True, "", rsOnlineMySql.Item("ReceiptNo"))
                        txtAmtPaid3.Text = Math.Round(Val(IIf(IsDBNull(rsOnlineMySql.Item("AmtPaid")) = True, "", rsOnlineMySql.Item("AmtPaid"))), 2)
                        txtTotalTaxDeducted3.Text = Math.Round(Val(IIf(IsDBNull(rsOnlineMySql.Item("TaxAmtDeducted")) = True, "", rsOnlineMySql.Item("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited3.Text = Math.Round(Val(IIf(IsDBNull(rsOnlineMySql.Item("TaxAmtDeposited")) = True, "", rsOnlineMySql.Item("TaxAmtDeposited"))), 2)
                    Case "Q4"
                        txtReceiptNumber4.Text = IIf(IsDBNull(rsOnlineMySql.Item("ReceiptNo")) = True, "", rsOnlineMySql.Item("ReceiptNo"))
                        txtAmtPaid4.Text = Math.Round(Val(IIf(IsDBNull(rsOnlineMySql.Item("AmtPaid")) = True, "", rsOnlineMySql.Item("AmtPaid"))), 2)
                        txtTotalTaxDeducted4.Text = Math.Round(Val(IIf(IsDBNull(rsOnlineMySql.Item("TaxAmtDeducted")) = True, "", rsOnlineMySql.Item("TaxAmtDeducted"))), 2)
                        txtTotalTaxDeposited4.Text = Math.Round(Val(IIf(IsDBNull(rsOnlineMySql.Item("TaxAmtDeposited")) = True, "", rsOnlineMySql.Item("TaxAmtDeposited"))), 2)
                End Select
            End While
            rsOnlineMySql.Close()
        End If

        ' Rows with a null or empty TaxDepositedDate are left out, and the rest are sorted as
        ' dates parsed from day/month/year text, using style 103 on SQL Server and '%d/%m/%Y' on
        ' MySQL. The order is chronological only when the column holds text in that form.
        If blnIsMySql = False Then
            strSQL = "Select TaxDeposited, ReceiptNo0f24G,DDOSeqNo,TaxDepositedDate,BookingStatus From [TDS_TRACES_AnnexureI_BIN_Details_16] Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And isnull(TaxDepositedDate,'')<>''  Order by Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            strSQL = "Select TaxDeposited, ReceiptNo0f24G,DDOSeqNo,TaxDepositedDate,BookingStatus From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And ifnull(TaxDepositedDate,'')<>'' Order by str_to_date(TaxDepositedDate,'%d/%m/%Y')"
        End If

        Dim tblAnnexureI As New DataTable
        ' Both backends go through the same GetTable call, and only the SQL text differs between
        ' them.
        tblAnnexureI = Connect.GetTable(strSQL)

        ' RowCount is set to 0 first so the previous certificate's rows are gone before the new
        ' count and data source apply. When nothing comes back, five empty rows are added so the
        ' grid still has lines to show or fill.
        sprAnnexureI_Sheet1.RowCount = 0
        sprAnnexureI_Sheet1.RowCount = tblAnnexureI.Rows.Count
        sprAnnexureI_Sheet1.DataSource = tblAnnexureI
        If sprAnnexureI_Sheet1.RowCount = 0 Then
            sprAnnexureI_Sheet1.RowCount = sprAnnexureI_Sheet1.RowCount + 5
        End If

        ' Annexure II uses the same filters, the same exclusion of empty deposit dates and the
        ' same day/month/year ordering as Annexure I, with its own column list.
        If blnIsMySql = False Then
            strSQL = "Select TaxDeposited,BankBranchBSRCode,TaxDepositedDate,ChallanSrNo,BookingStatus From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And isnull(TaxDepositedDate,'') <> '' Order by Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            strSQL = "Select TaxDeposited,BankBranchBSRCode,TaxDepositedDate,ChallanSrNo,BookingStatus From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And ifnull(TaxDepositedDate,'') <> '' Order by str_to_date(TaxDepositedDate,'%d/%m/%Y')"
        End If

        Dim tblAnnexureII As New DataTable
        tblAnnexureII = Connect.GetTable(strSQL)

        ' The grid is reset and padded the same way as Annexure I: cleared to zero, bound, and
        ' given five empty rows when the table is empty.
        sprAnnexureII_Sheet1.RowCount = 0
        sprAnnexureII_Sheet1.RowCount = tblAnnexureII.Rows.Count
        sprAnnexureII_Sheet1.DataSource = tblAnnexureII
        If sprAnnexureII_Sheet1.RowCount = 0 Then
            sprAnnexureII_Sheet1.RowCount = sprAnnexureII_Sheet1.RowCount + 5
        End If

        ' ResetForm(True) runs only after every section above has been filled. LoadForm16PartB
        ' then receives the PAN and certificate number as the boxes now show them, and
        ' CalculateAnnexureTotal runs last, after both annexure grids are bound.
        ResetForm(True)

        'Form 16 Part B - Details of Salary as disclosed by Employer - Annexure I

        LoadForm16PartB(txtEmployeePAN.Text, txtCertificateNo.Text)

        CalculateAnnexureTotal()
' The normal end and the error path both leave through this label.
ExitHandler:
        Exit Sub

ErrorHandler:
        ' An error between opening a reader and its Close call skips that Close, so whichever
        ' reader is still open is closed here. Values written to the screen before the error stay
        ' as they are.
        If rsOnline IsNot Nothing AndAlso Not rsOnline.IsClosed Then rsOnline.Close()
        If rsOnlineMySql IsNot Nothing AndAlso Not rsOnlineMySql.IsClosed Then rsOnlineMySql.Close()
        MsgBox("Error at frmForm130_16 : cboCertificateList_SelectedIndexChanged " + vbCrLf + Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and sends control to ExitHandler, so the handler ends
        ' after the message rather than retrying the failing line.
        Resume ExitHandler
    End Sub
End Class
