' Fills the Form 16 screen for the certificate picked in the list by reading the stored records
' for it. Deductor and authority details come from the file header table and the signer from the
' trailer table. Employee details come from the certificate info table, and the quarterly receipt
' and tax figures from the payment summary. Two annexure grids are then bound to deposit rows.
' Every query is keyed on the assessee number, the first four characters of the AY box and a form
' type taken from the checked radio button, and the certificate-level queries also use the
' certificate number. Each read branches on blnIsMySql between the SQL Server and MySQL readers
' with the same field mapping, then ResetForm, LoadForm16PartB and CalculateAnnexureTotal run in
' that order.
Imports System.io
Imports System.ComponentModel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports iTextSharp.text.xml
Imports iTextSharp.text.html.simpleparser
Imports System.Security.Cryptography
Imports System.Security.Principal
Imports System.Data.OleDb
Imports RestSharp
Imports Newtonsoft.Json

Imports RestSharp.Authenticators
Imports RestSharp.Serialization
Imports MySql.Data.MySqlClient

Imports System.Security
Imports MySqlDBBackup
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every selection change and rebuilds the whole screen from the database; the first
    ''' three guards skip passes where no usable row is selected.
    ''' </summary>
    Private Sub cboCertificateList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCertificateList.SelectedIndexChanged
        ' Any runtime error from here on jumps to Errov1, which closes open readers and shows a
        ' message instead of leaving the form half-loaded with an unhandled exception.
        On Error GoTo Errov1
        ' While blnLoadList is True the handler does nothing, so events raised as the list is
        ' filled never trigger database reads.
        If blnLoadList = True Then Exit Sub
        ' SelectedIndex is -1 when nothing is selected; indexing Items with it below would fail.
        If cboCertificateList.SelectedIndex = -1 Then Exit Sub

        ' A bound combo can report the type name of its row object as its text before the display
        ' member applies; such a pass is skipped.
        If cboCertificateList.Text = "System.Data.DataRowView" Then Exit Sub
        Dim strSQL As String, strDedducatorAddress As String
        Dim dtTable As DataTable
        Dim strFormType As String = ""
        ' The form type is taken from whichever radio button is checked; if none is checked,
        ' strFormType stays "" and every query matches FormType=''.
        If radManual.Checked = True Then
            strFormType = "16-Manual"
        ElseIf rad24Q.Checked = True Then
            strFormType = "16-24Q"
        ElseIf radComputation.Checked = True Then
            strFormType = "16-Corporate"
        End If
        ' Resume Next lets a failed read of the selected row fall through: the assignment is
        ' skipped, the box keeps its earlier text, and only an empty box stops the load.
        On Error Resume Next
        ' Each list item is a data row, and its first column holds the certificate number used by
        ' the later queries.
        txtCertificateNo.Text = cboCertificateList.Items(cboCertificateList.SelectedIndex)(0).ToString
        If txtCertificateNo.Text = "" Then Exit Sub
        ' Normal error handling is restored once the certificate number is known.
        On Error GoTo Errov1
        ' lblAssesseeNo is inserted without quotes, so it must hold a numeric value; the AY and
        ' form type are quoted, with single quotes in the AY doubled. This header query has no
        ' certificate number, so it returns the deductor data shared by all certificates of the
        ' assessee, year and form type.
        strSQL = "Select * From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "'"
        ' Both reader variables are declared up front because the error handler tests each one for
        ' Nothing and closes whichever is still open.
        Dim rdoData As Data.SqlClient.SqlDataReader
        Dim rdoMyData As MySql.Data.MySqlClient.MySqlDataReader
        ' blnIsMySql chooses the backend; both branches read the same columns into the same boxes,
        ' so a change to one branch must be repeated in the other.
        If blnIsMySql = False Then

            rdoData = GetReader(strSQL)
            ' Only the first matching row is read; when none is found the deductor boxes are not
            ' cleared and keep the values of the previously shown certificate.
            If rdoData.HasRows = True Then
                rdoData.Read()
                ' IIf evaluates both of its branches, which is harmless here because indexing a
                ' reader with a null column returns DBNull rather than throwing.
                txtEmployerName.Text = IIf(IsDBNull(rdoData("DeductorName")), "", rdoData("DeductorName"))
                strDedducatorAddress = ""
                ' Address1 is shown as it stands: the save keeps the whole box there and "" in
                ' Address2 to Address5.
                strDedducatorAddress = IIf(IsDBNull(rdoData("DeductorAddress1")), "", rdoData("DeductorAddress1"))
                ' Address2 and Address3 are appended directly to Address1 with ", " after each,
                ' and Address4 starts a new line. For Address1 "A", Address2 "B", Address4 "D",
                ' pincode "P" and state "S", the text becomes "AB, " then a line break, then "D,
                ' - P  S".
                If IIf(IsDBNull(rdoData("DeductorAddress2")), "", rdoData("DeductorAddress2")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & IIf(IsDBNull(rdoData("DeductorAddress2")), "", rdoData("DeductorAddress2")) & ", "
                End If
                If IIf(IsDBNull(rdoData("DeductorAddress3")), "", rdoData("DeductorAddress3")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & IIf(IsDBNull(rdoData("DeductorAddress3")), "", rdoData("DeductorAddress3")) & ", "
                End If
                If IIf(IsDBNull(rdoData("DeductorAddress4")), "", rdoData("DeductorAddress4")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & Chr(13) + Chr(10) & IIf(IsDBNull(rdoData("DeductorAddress4")), "", rdoData("DeductorAddress4")) & ", "
                End If
                If IIf(IsDBNull(rdoData("DeductorAddress5")), "", rdoData("DeductorAddress5")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & IIf(IsDBNull(rdoData("DeductorAddress5")), "", rdoData("DeductorAddress5"))
                End If
                If IIf(IsDBNull(rdoData("DeductorPincode")), "", rdoData("DeductorPincode")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & " - " & IIf(IsDBNull(rdoData("DeductorPincode")), "", rdoData("DeductorPincode")) & "  "
                End If
                If IIf(IsDBNull(rdoData("DeductorState")), "", rdoData("DeductorState")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & IIf(IsDBNull(rdoData("DeductorState")), "", rdoData("DeductorState"))
                End If
                ' A phone number goes on its own line prefixed with "+(91)", and an email is added
                ' after two spaces in parentheses.
                If IIf(IsDBNull(rdoData("DeductorPhone")), "", rdoData("DeductorPhone")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & Chr(13) + Chr(10) & "+(91)" & IIf(IsDBNull(rdoData("DeductorPhone")), "", rdoData("DeductorPhone"))
                End If
                If IIf(IsDBNull(rdoData("DeductorEmail")), "", rdoData("DeductorEmail")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & "  (" & IIf(IsDBNull(rdoData("DeductorEmail")), "", rdoData("DeductorEmail")) & ")"
                End If
                txtEmployerAddress.Text = strDedducatorAddress
                txtEmployerPAN.Text = IIf(IsDBNull(rdoData("DeductorPAN")), "", rdoData("DeductorPAN"))
                txtTAN.Text = IIf(IsDBNull(rdoData("DeductorTAN")), "", rdoData("DeductorTAN"))
                ' The authority box starts with the name, and Address1 moves to a new line. Each
                ' address part is followed by a comma without a space, so name "N", CITAddress1
                ' "X" and CITAddress2 "Y" give "N", a line break, then "X,Y,".
                txtCITAddress.Text = IIf(IsDBNull(rdoData("CITName")), "", rdoData("CITName"))
                If IIf(IsDBNull(rdoData("CITAddress1")), "", rdoData("CITAddress1")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text & Chr(13) + Chr(10) & IIf(IsDBNull(rdoData("CITAddress1")), "", rdoData("CITAddress1")) & ","
                End If
                If IIf(IsDBNull(rdoData("CITAddress2")), "", rdoData("CITAddress2")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text & IIf(IsDBNull(rdoData("CITAddress2")), "", rdoData("CITAddress2")) & ","
                End If
                If IIf(IsDBNull(rdoData("CITAddress3")), "", rdoData("CITAddress3")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text & IIf(IsDBNull(rdoData("CITAddress3")), "", rdoData("CITAddress3")) & ","
                End If
                If IIf(IsDBNull(rdoData("CITAddress4")), "", rdoData("CITAddress4")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text & IIf(IsDBNull(rdoData("CITAddress4")), "", rdoData("CITAddress4")) & ","
                End If
                If IIf(IsDBNull(rdoData("CITAddress5")), "", rdoData("CITAddress5")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text & IIf(IsDBNull(rdoData("CITAddress5")), "", rdoData("CITAddress5")) & ","
                End If
                txtCITCity.Text = IIf(IsDBNull(rdoData("CitCity")), "", rdoData("CitCity"))
                txtCITPin.Text = IIf(IsDBNull(rdoData("CITPin")), "", rdoData("CITPin"))
                ' Period dates are written as dd/MM/yyyy only when the stored value parses as a
                ' date; otherwise the masked boxes keep what they held before.
                If IsDate(IIf(IsDBNull(rdoData("PeriodFrom")), "", rdoData("PeriodFrom"))) = True Then
                    mskPeriodFrom.Text = CDate(IIf(IsDBNull(rdoData("PeriodFrom")), "", rdoData("PeriodFrom"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rdoData("PeriodTo")), "", rdoData("PeriodTo"))) = True Then
                    mskPeriodTo.Text = CDate(IIf(IsDBNull(rdoData("PeriodTo")), "", rdoData("PeriodTo"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rdoData("LastUudatedOn")), "", rdoData("LastUudatedOn"))) = True Then
                End If
            End If
            ' Each reader is closed as soon as its row has been read, before the next query opens
            ' a new one.
            rdoData.Close()
        Else
            ' MySQL branch: the same header mapping through GetReaderMysql.
            rdoMyData = GetReaderMysql(strSQL)
            If rdoMyData.HasRows = True Then
                rdoMyData.Read()
                txtEmployerName.Text = IIf(IsDBNull(rdoMyData("DeductorName")), "", rdoMyData("DeductorName"))
                strDedducatorAddress = ""
                strDedducatorAddress = IIf(IsDBNull(rdoMyData("DeductorAddress1")), "", rdoMyData("DeductorAddress1"))
                If IIf(IsDBNull(rdoMyData("DeductorAddress2")), "", rdoMyData("DeductorAddress2")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & IIf(IsDBNull(rdoMyData("DeductorAddress2")), "", rdoMyData("DeductorAddress2")) & ", "
                End If
                If IIf(IsDBNull(rdoMyData("DeductorAddress3")), "", rdoMyData("DeductorAddress3")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & IIf(IsDBNull(rdoMyData("DeductorAddress3")), "", rdoMyData("DeductorAddress3")) & ", "
                End If
                If IIf(IsDBNull(rdoMyData("DeductorAddress4")), "", rdoMyData("DeductorAddress4")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & Chr(13) + Chr(10) & IIf(IsDBNull(rdoMyData("DeductorAddress4")), "", rdoMyData("DeductorAddress4")) & ", "
                End If
                If IIf(IsDBNull(rdoMyData("DeductorAddress5")), "", rdoMyData("DeductorAddress5")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & IIf(IsDBNull(rdoMyData("DeductorAddress5")), "", rdoMyData("DeductorAddress5"))
                End If
                If IIf(IsDBNull(rdoMyData("DeductorPincode")), "", rdoMyData("DeductorPincode")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & " - " & IIf(IsDBNull(rdoMyData("DeductorPincode")), "", rdoMyData("DeductorPincode")) & "  "
                End If
                If IIf(IsDBNull(rdoMyData("DeductorState")), "", rdoMyData("DeductorState")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & IIf(IsDBNull(rdoMyData("DeductorState")), "", rdoMyData("DeductorState"))
                End If
                If IIf(IsDBNull(rdoMyData("DeductorPhone")), "", rdoMyData("DeductorPhone")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & Chr(13) + Chr(10) & "+(91)" & IIf(IsDBNull(rdoMyData("DeductorPhone")), "", rdoMyData("DeductorPhone"))
                End If
                If IIf(IsDBNull(rdoMyData("DeductorEmail")), "", rdoMyData("DeductorEmail")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & "  (" & IIf(IsDBNull(rdoMyData("DeductorEmail")), "", rdoMyData("DeductorEmail")) & ")"
                End If
                txtEmployerAddress.Text = strDedducatorAddress
                txtEmployerPAN.Text = IIf(IsDBNull(rdoMyData("DeductorPAN")), "", rdoMyData("DeductorPAN"))
                txtTAN.Text = IIf(IsDBNull(rdoMyData("DeductorTAN")), "", rdoMyData("DeductorTAN"))
                txtCITAddress.Text = IIf(IsDBNull(rdoMyData("CITName")), "", rdoMyData("CITName"))
                If IIf(IsDBNull(rdoMyData("CITAddress1")), "", rdoMyData("CITAddress1")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text & Chr(13) + Chr(10) & IIf(IsDBNull(rdoMyData("CITAddress1")), "", rdoMyData("CITAddress1")) & ","
                End If
                If IIf(IsDBNull(rdoMyData("CITAddress2")), "", rdoMyData("CITAddress2")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text & IIf(IsDBNull(rdoMyData("CITAddress2")), "", rdoMyData("CITAddress2")) & ","
                End If
                If IIf(IsDBNull(rdoMyData("CITAddress3")), "", rdoMyData("CITAddress3")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text & IIf(IsDBNull(rdoMyData("CITAddress3")), "", rdoMyData("CITAddress3")) & ","
                End If
                If IIf(IsDBNull(rdoMyData("CITAddress4")), "", rdoMyData("CITAddress4")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text & IIf(IsDBNull(rdoMyData("CITAddress4")), "", rdoMyData("CITAddress4")) & ","
                End If
                If IIf(IsDBNull(rdoMyData("CITAddress5")), "", rdoMyData("CITAddress5")) <> "" Then
                    txtCITAddress.Text = txtCITAddress.Text & IIf(IsDBNull(rdoMyData("CITAddress5")), "", rdoMyData("CITAddress5")) & ","
                End If
                txtCITCity.Text = IIf(IsDBNull(rdoMyData("CitCity")), "", rdoMyData("CitCity"))
                txtCITPin.Text = IIf(IsDBNull(rdoMyData("CITPin")), "", rdoMyData("CITPin"))
                If IsDate(IIf(IsDBNull(rdoMyData("PeriodFrom")), "", rdoMyData("PeriodFrom"))) = True Then
                    mskPeriodFrom.Text = CDate(IIf(IsDBNull(rdoMyData("PeriodFrom")), "", rdoMyData("PeriodFrom"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rdoMyData("PeriodTo")), "", rdoMyData("PeriodTo"))) = True Then
                    mskPeriodTo.Text = CDate(IIf(IsDBNull(rdoMyData("PeriodTo")), "", rdoMyData("PeriodTo"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rdoMyData("LastUudatedOn")), "", rdoMyData("LastUudatedOn"))) = True Then
                End If
            End If
            rdoMyData.Close()
        End If
        ' The trailer query uses the same keys as the header, without a certificate number, so one
        ' signer serves every certificate of the assessee, year and form type.
        strSQL = "Select * From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "'"
        If blnIsMySql = False Then

            rdoData = GetReader(strSQL)
            If rdoData.HasRows = True Then
                rdoData.Read()
                ' The signer's name, father's name, designation and place fill the verification
                ' boxes; with no row they keep their earlier values.
                txtPersonResponsibleName.Text = IIf(IsDBNull(rdoData("AuthorizePerson")), "", rdoData("AuthorizePerson"))
                txtSonOrDaughterOf.Text = IIf(IsDBNull(rdoData("AuthorizePersonFatherName")), "", rdoData("AuthorizePersonFatherName"))
                txtCapacity.Text = IIf(IsDBNull(rdoData("Designation")), "", rdoData("Designation"))
                txtPlace.Text = IIf(IsDBNull(rdoData("CityPlace")), "", rdoData("CityPlace"))
            End If
            rdoData.Close()
        Else
            rdoMyData = GetReaderMysql(strSQL)
            If rdoMyData.HasRows = True Then
                rdoMyData.Read()
                txtPersonResponsibleName.Text = IIf(IsDBNull(rdoMyData("AuthorizePerson")), "", rdoMyData("AuthorizePerson"))
                txtSonOrDaughterOf.Text = IIf(IsDBNull(rdoMyData("AuthorizePersonFatherName")), "", rdoMyData("AuthorizePersonFatherName"))
                txtCapacity.Text = IIf(IsDBNull(rdoMyData("Designation")), "", rdoMyData("Designation"))
                txtPlace.Text = IIf(IsDBNull(rdoMyData("CityPlace")), "", rdoMyData("CityPlace"))
            End If
            rdoMyData.Close()
        End If
        ' The certificate number is quoted with its single quotes doubled; this query selects the
        ' single employee row for the chosen certificate.
        strSQL = "Select * From TDS_TRACES_Certificate_Info_16 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "'"
        DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then

            rdoData = GetReader(strSQL)
            If rdoData.HasRows = True Then
                rdoData.Read()
                txtEmployeeName.Text = IIf(IsDBNull(rdoData("DeducteeName")), "", rdoData("DeducteeName"))
                txtEmployeePAN.Text = IIf(IsDBNull(rdoData("DeducteePAN")), "", rdoData("DeducteePAN"))
                strDedducatorAddress = ""
                ' Each non-empty employee address part goes on its own line (Chr(13)+Chr(10) is
                ' the same pair as vbCrLf). For Address1 "A", Address2 "" and Address3 "C", the
                ' result is "A", a line break, then "C".
                strDedducatorAddress = IIf(IsDBNull(rdoData("Address1")), "", rdoData("Address1"))
                If IIf(IsDBNull(rdoData("Address2")), "", rdoData("Address2")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & vbCrLf & IIf(IsDBNull(rdoData("Address2")), "", rdoData("Address2"))
                End If
                If IIf(IsDBNull(rdoData("Address3")), "", rdoData("Address3")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & vbCrLf & IIf(IsDBNull(rdoData("Address3")), "", rdoData("Address3"))
                End If
                If IIf(IsDBNull(rdoData("Address4")), "", rdoData("Address4")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & Chr(13) + Chr(10) & IIf(IsDBNull(rdoData("Address4")), "", rdoData("Address4"))
                End If
                If IIf(IsDBNull(rdoData("Address5")), "", rdoData("Address5")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & vbCrLf & IIf(IsDBNull(rdoData("Address5")), "", rdoData("Address5"))
                End If
                ' These period dates are read after the header ones, so where both parse, the
                ' certificate's own period replaces the header's.
                If IsDate(IIf(IsDBNull(rdoData("PeriodFrom")), "", rdoData("PeriodFrom"))) = True Then
                    mskPeriodFrom.Text = CDate(IIf(IsDBNull(rdoData("PeriodFrom")), "", rdoData("PeriodFrom"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rdoData("PeriodTo")), "", rdoData("PeriodTo"))) = True Then
                    mskPeriodTo.Text = CDate(IIf(IsDBNull(rdoData("PeriodTo")), "", rdoData("PeriodTo"))).ToString("dd/MM/yyyy")
                End If
                txtEmployeeAddress.Text = strDedducatorAddress
            End If
            rdoData.Close()
        Else
            rdoMyData = GetReaderMysql(strSQL)
            If rdoMyData.HasRows = True Then
                rdoMyData.Read()
                txtEmployeeName.Text = IIf(IsDBNull(rdoMyData("DeducteeName")), "", rdoMyData("DeducteeName"))
                txtEmployeePAN.Text = IIf(IsDBNull(rdoMyData("DeducteePAN")), "", rdoMyData("DeducteePAN"))
                strDedducatorAddress = ""
                strDedducatorAddress = IIf(IsDBNull(rdoMyData("Address1")), "", rdoMyData("Address1"))
                If IIf(IsDBNull(rdoMyData("Address2")), "", rdoMyData("Address2")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & vbCrLf & IIf(IsDBNull(rdoMyData("Address2")), "", rdoMyData("Address2"))
                End If
                If IIf(IsDBNull(rdoMyData("Address3")), "", rdoMyData("Address3")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & vbCrLf & IIf(IsDBNull(rdoMyData("Address3")), "", rdoMyData("Address3"))
                End If
                If IIf(IsDBNull(rdoMyData("Address4")), "", rdoMyData("Address4")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & Chr(13) + Chr(10) & IIf(IsDBNull(rdoMyData("Address4")), "", rdoMyData("Address4"))
                End If
                If IIf(IsDBNull(rdoMyData("Address5")), "", rdoMyData("Address5")) <> "" Then
                    strDedducatorAddress = strDedducatorAddress & vbCrLf & IIf(IsDBNull(rdoMyData("Address5")), "", rdoMyData("Address5"))
                End If
                If IsDate(IIf(IsDBNull(rdoMyData("PeriodFrom")), "", rdoMyData("PeriodFrom"))) = True Then
                    mskPeriodFrom.Text = CDate(IIf(IsDBNull(rdoMyData("PeriodFrom")), "", rdoMyData("PeriodFrom"))).ToString("dd/MM/yyyy")
                End If
                If IsDate(IIf(IsDBNull(rdoMyData("PeriodTo")), "", rdoMyData("PeriodTo"))) = True Then
                    mskPeriodTo.Text = CDate(IIf(IsDBNull(rdoMyData("PeriodTo")), "", rdoMyData("PeriodTo"))).ToString("dd/MM/yyyy")
                End If
                txtEmployeeAddress.Text = strDedducatorAddress
            End If
            rdoMyData.Close()
        End If

        ' The quarterly boxes are emptied first so a quarter with no summary row shows blank, not
        ' the figures of the previous certificate.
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

        ' Rows are ordered by Quarter and routed by its text; values other than "Q1" to "Q4" are
        ' ignored, and a second row for the same quarter overwrites the first.
        strSQL = "Select * From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' Order by Quarter"
        DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then

            rdoData = GetReader(strSQL)
            If rdoData.HasRows = True Then
                Do While rdoData.Read()
                    Select Case IIf(IsDBNull(rdoData("Quarter")), "", rdoData("Quarter")).ToString
                        Case "Q1"
                            txtReceiptNumber1.Text = IIf(IsDBNull(rdoData("ReceiptNo")), "", rdoData("ReceiptNo"))
                            ' Val turns a null (read as "") into 0 and stops at the first
                            ' character it cannot parse, so "1,234" reads as 1. The result is then
                            ' rounded to two places, so 1234.567 shows as 1234.57.
                            txtAmtPaid1.Text = Math.Round(Val(IIf(IsDBNull(rdoData("AmtPaid")), "", rdoData("AmtPaid"))), 2)
                            txtTotalTaxDeducted1.Text = Math.Round(Val(IIf(IsDBNull(rdoData("TaxAmtDeducted")), "", rdoData("TaxAmtDeducted"))), 2)
                            txtTotalTaxDeposited1.Text = Math.Round(Val(IIf(IsDBNull(rdoData("TaxAmtDeposited")), "", rdoData("TaxAmtDeposited"))), 2)
                        Case "Q2"
                            txtReceiptNumber2.Text = IIf(IsDBNull(rdoData("ReceiptNo")), "", rdoData("ReceiptNo"))
                            txtAmtPaid2.Text = Math.Round(Val(IIf(IsDBNull(rdoData("AmtPaid")), "", rdoData("AmtPaid"))), 2)
                            txtTotalTaxDeducted2.Text = Math.Round(Val(IIf(IsDBNull(rdoData("TaxAmtDeducted")), "", rdoData("TaxAmtDeducted"))), 2)
                            txtTotalTaxDeposited2.Text = Math.Round(Val(IIf(IsDBNull(rdoData("TaxAmtDeposited")), "", rdoData("TaxAmtDeposited"))), 2)

                        Case "Q3"
                            txtReceiptNumber3.Text = IIf(IsDBNull(rdoData("ReceiptNo")), "", rdoData("ReceiptNo"))
                            txtAmtPaid3.Text = Math.Round(Val(IIf(IsDBNull(rdoData("AmtPaid")), "", rdoData("AmtPaid"))), 2)
                            txtTotalTaxDeducted3.Text = Math.Round(Val(IIf(IsDBNull(rdoData("TaxAmtDeducted")), "", rdoData("TaxAmtDeducted"))), 2)
                            txtTotalTaxDeposited3.Text = Math.Round(Val(IIf(IsDBNull(rdoData("TaxAmtDeposited")), "", rdoData("TaxAmtDeposited"))), 2)

                        Case "Q4"
                            txtReceiptNumber4.Text = IIf(IsDBNull(rdoData("ReceiptNo")), "", rdoData("ReceiptNo"))
                            txtAmtPaid4.Text = Math.Round(Val(IIf(IsDBNull(rdoData("AmtPaid")), "", rdoData("AmtPaid"))), 2)
                            txtTotalTaxDeducted4.Text = Math.Round(Val(IIf(IsDBNull(rdoData("TaxAmtDeducted")), "", rdoData("TaxAmtDeducted"))), 2)
                            txtTotalTaxDeposited4.Text = Math.Round(Val(IIf(IsDBNull(rdoData("TaxAmtDeposited")), "", rdoData("TaxAmtDeposited"))), 2)
                    End Select
                Loop
            End If
            rdoData.Close()
        Else
            rdoMyData = GetReaderMysql(strSQL)
            If rdoMyData.HasRows = True Then
                Do While rdoMyData.Read()
                    Select Case IIf(IsDBNull(rdoMyData("Quarter")), "", rdoMyData("Quarter")).ToString
                        Case "Q1"
                            txtReceiptNumber1.Text = IIf(IsDBNull(rdoMyData("ReceiptNo")), "", rdoMyData("ReceiptNo"))
                            txtAmtPaid1.Text = Math.Round(Val(IIf(IsDBNull(rdoMyData("AmtPaid")), "", rdoMyData("AmtPaid"))), 2)
                            txtTotalTaxDeducted1.Text = Math.Round(Val(IIf(IsDBNull(rdoMyData("TaxAmtDeducted")), "", rdoMyData("TaxAmtDeducted"))), 2)
                            txtTotalTaxDeposited1.Text = Math.Round(Val(IIf(IsDBNull(rdoMyData("TaxAmtDeposited")), "", rdoMyData("TaxAmtDeposited"))), 2)
                        Case "Q2"
                            txtReceiptNumber2.Text = IIf(IsDBNull(rdoMyData("ReceiptNo")), "", rdoMyData("ReceiptNo"))
                            txtAmtPaid2.Text = Math.Round(Val(IIf(IsDBNull(rdoMyData("AmtPaid")), "", rdoMyData("AmtPaid"))), 2)
                            txtTotalTaxDeducted2.Text = Math.Round(Val(IIf(IsDBNull(rdoMyData("TaxAmtDeducted")), "", rdoMyData("TaxAmtDeducted"))), 2)
                            txtTotalTaxDeposited2.Text = Math.Round(Val(IIf(IsDBNull(rdoMyData("TaxAmtDeposited")), "", rdoMyData("TaxAmtDeposited"))), 2)

                        Case "Q3"
                            txtReceiptNumber3.Text = IIf(IsDBNull(rdoMyData("ReceiptNo")), "", rdoMyData("ReceiptNo"))
                            txtAmtPaid3.Text = Math.Round(Val(IIf(IsDBNull(rdoMyData("AmtPaid")), "", rdoMyData("AmtPaid"))), 2)
                            txtTotalTaxDeducted3.Text = Math.Round(Val(IIf(IsDBNull(rdoMyData("TaxAmtDeducted")), "", rdoMyData("TaxAmtDeducted"))), 2)
                            txtTotalTaxDeposited3.Text = Math.Round(Val(IIf(IsDBNull(rdoMyData("TaxAmtDeposited")), "", rdoMyData("TaxAmtDeposited"))), 2)

                        Case "Q4"
                            txtReceiptNumber4.Text = IIf(IsDBNull(rdoMyData("ReceiptNo")), "", rdoMyData("ReceiptNo"))
                            txtAmtPaid4.Text = Math.Round(Val(IIf(IsDBNull(rdoMyData("AmtPaid")), "", rdoMyData("AmtPaid"))), 2)
                            txtTotalTaxDeducted4.Text = Math.Round(Val(IIf(IsDBNull(rdoMyData("TaxAmtDeducted")), "", rdoMyData("TaxAmtDeducted"))), 2)
                            txtTotalTaxDeposited4.Text = Math.Round(Val(IIf(IsDBNull(rdoMyData("TaxAmtDeposited")), "", rdoMyData("TaxAmtDeposited"))), 2)
                    End Select
                Loop
            End If
            rdoMyData.Close()
        End If
        ' Rows with a null or empty TaxDepositedDate are excluded. The text date is parsed as
        ' day/month/year (style 103 on SQL Server, str_to_date with '%d/%m/%Y' on MySQL), so the
        ' rows sort by calendar date rather than as text.
        If blnIsMySql = False Then
            strSQL = "Select TaxDeposited, ReceiptNo0f24G,DDOSeqNo,TaxDepositedDate,BookingStatus From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And isnull(TaxDepositedDate,'')<>'' Order by Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            strSQL = "Select TaxDeposited, ReceiptNo0f24G,DDOSeqNo,TaxDepositedDate,BookingStatus From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And ifnull(TaxDepositedDate,'')<>''  Order by str_to_date(TaxDepositedDate,'%d/%m/%Y')"
        End If

        ' GetTable is used for both backends, so no blnIsMySql branch is needed around the fetch.
        dtTable = GetTable(strSQL)
        ' RowCount is set to zero and then to the fetched count before binding, so no rows from
        ' the previous certificate remain.
        Me.sprAnnexureI_Sheet1.RowCount = 0
        Me.sprAnnexureI_Sheet1.RowCount = dtTable.Rows.Count
        Me.sprAnnexureI_Sheet1.DataSource = dtTable
        ' With no matching rows the grid gets five blank rows instead of staying empty.
        If Me.sprAnnexureI_Sheet1.RowCount = 0 Then Me.sprAnnexureI_Sheet1.RowCount = Me.sprAnnexureI_Sheet1.RowCount + 5

        If blnIsMySql = False Then
            ' Annexure II follows the same filter, date ordering and backend split as Annexure I,
            ' with the challan columns in place of the 24G ones.
            strSQL = "Select TaxDeposited,BankBranchBSRCode,TaxDepositedDate,ChallanSrNo,BookingStatus From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And isnull(TaxDepositedDate,'') <> '' Order by Convert(smalldatetime,TaxDepositedDate,103)"
        Else
            strSQL = "Select TaxDeposited,BankBranchBSRCode,TaxDepositedDate,ChallanSrNo,BookingStatus From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Strings.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "' And CertificateNo='" & Replace(txtCertificateNo.Text, "'", "''") & "' And ifnull(TaxDepositedDate,'') <> '' Order by str_to_date(TaxDepositedDate,'%d/%m/%Y')"
        End If

        ' Same reset, bind and five-blank-row fallback as the first grid.
        dtTable = GetTable(strSQL)
        Me.sprAnnexureII_Sheet1.RowCount = 0
        Me.sprAnnexureII_Sheet1.RowCount = dtTable.Rows.Count
        Me.sprAnnexureII_Sheet1.DataSource = dtTable
        If Me.sprAnnexureII_Sheet1.RowCount = 0 Then Me.sprAnnexureII_Sheet1.RowCount = Me.sprAnnexureII_Sheet1.RowCount + 5
        ' These calls run only after every box and both grids are filled. LoadForm16PartB gets the
        ' employee PAN just loaded, or the earlier PAN when the info query found no row. The
        ' annexure totals are calculated last, once both grids hold their rows.
        ResetForm(True)
        LoadForm16PartB(txtEmployeePAN.Text, txtCertificateNo.Text)
        CalculateAnnexureTotal()
' Both the normal end of the routine and the Resume from the handler leave through this label.
Errov:
        Exit Sub
Errov1:
        ' An error can occur before a reader is assigned or after it is closed, so each is checked
        ' for Nothing and for being open before closing.
        If rdoData IsNot Nothing AndAlso Not rdoData.IsClosed Then rdoData.Close()
        If rdoMyData IsNot Nothing AndAlso Not rdoMyData.IsClosed Then rdoMyData.Close()
        ' The message names this handler and includes the error text; Resume then clears the error
        ' state and leaves through Errov.
        MsgBox("Error at frmForm16 : cboCertificateList_SelectedIndexChanged " + vbCrLf + Err.Description, vbInformation)
        Resume Errov
    End Sub

End Class
