' Fills the assessee form from a tax portal service and keeps helper tools up to date. The click
' handler validates the TAN and password, gets an access token through GetTPToken, and records a
' 14-minute expiry whenever the token changes. It then passes that token to
' TaxProUtility.GetTaxpayerInfo and copies the returned fields into the form's controls.
' AutoUpdateChromeDriver kills running chromedriver processes and starts an updater executable if
' one is present, ignoring any error. UpdateSoftwareManually waits one second and then runs
' clsAutoUpdate.CheckForUpdate.
Imports System.IO
Imports FarPoint.Win.Spread
Imports System
Imports AldeTix.TaxPro_TDS
Imports TPITTDSTools
Imports System.Data.OleDb
Imports System.Windows.Forms


Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form


    Private Async Sub picAutoFillAssesseeInfo_Click(sender As Object, e As EventArgs) Handles picAutoFillAssesseeInfo.Click
        ' The lookup runs only when TaxProToolEnabled equals 1; any other value shows "Service
        ' Unavailable."
        If TaxProToolEnabled = 1 Then
            Dim objTAToken As New TxnRespWithReferenceID
            ' Validation stops here if the TAN is empty or CheckTAN rejects it, so no token is
            ' requested.
            If String.IsNullOrEmpty(txtTAN.Text) Or Not CheckTAN(txtTAN.Text) Then
                ShowMessage("Provide the Correct TAN First")
            ElseIf String.IsNullOrEmpty(txtITDPwd.Text) Then
                ShowMessage("Provide the Password First. Password can not be empty.")
            Else
                Cursor = System.Windows.Forms.Cursors.WaitCursor
                ' A new record sends 0 as the assessee number, and an existing record sends
                ' lnAssesseeNo.
                If blnAddNew Then
                    objTAToken = Await GetTPToken(txtTAN.Text, txtITDPwd.Text, 0)
                Else
                    objTAToken = Await GetTPToken(txtTAN.Text, txtITDPwd.Text, lnAssesseeNo)
                End If


                If IsNothing(objTAToken) = False AndAlso objTAToken.IsSuccess = True Then
                    ' The expiry is reset only when a different token comes back, so a reused
                    ' token keeps its earlier expiry; a token received at 10:00:00 shows 10:14:00.
                    If txtToken.Text <> objTAToken.AT Then
                        Dim expiration As DateTime
                        expiration = DateTime.Now.AddMinutes(14)
                        txtTokenExp.Text = expiration.ToString("dd-MM-yyyy HH:mm:ss")
                    End If
                    txtToken.Text = objTAToken.AT
                    Dim objInfo As New TPInfo
                    If Not String.IsNullOrEmpty(txtToken.Text) Then
                        Dim objTAInfo As TxnRespWithObj(Of TPInfo) = Await TaxProUtility.GetTaxpayerInfo(txtTAN.Text, txtToken.Text, txtTAN.Text)
                        If objTAInfo.IsSuccess = True Then
                            objInfo = objTAInfo.RespObj
                            txtPAN.Text = objInfo.PAN
                            ' Mid counts from 1, so this reads the fourth PAN character, which
                            ' picks status and deductor type. For example, H gives HUF. A PAN
                            ' shorter than four characters returns an empty string and clears both
                            ' combos.
                            If Mid(txtPAN.Text, 4, 1) = "P" Then
                                cboStatus.Text = "Individual"
                                cboDeductorType.Text = "Individual/HUF"
                            ElseIf Mid(txtPAN.Text, 4, 1) = "H" Then
                                cboStatus.Text = "HUF"
                                cboDeductorType.Text = "Individual/HUF"
                            ElseIf Mid(txtPAN.Text, 4, 1) = "F" Then
                                cboStatus.Text = "Firm"
                                cboDeductorType.Text = "Firm"
                            ElseIf Mid(txtPAN.Text, 4, 1) = "C" Then
                                cboStatus.Text = "Private Company"
                                cboDeductorType.Text = "Company"
                            Else
                                cboStatus.Text = ""
                                cboDeductorType.Text = ""
                            End If
                            ' When the PAN matches the authorised person's PAN, the person's three
                            ' names are filled in. Otherwise only the last name gets the
                            ' organisation name, and the first and middle names keep their current
                            ' text.
                            If objInfo.PAN = objInfo.AuthPanNo Then
                                txtFName.Text = objInfo.AuthFirstName
                                txtMName.Text = objInfo.AuthMiddleName
                                txtLName.Text = objInfo.AuthLastName
                            Else
                                txtLName.Text = objInfo.OrganizationName
                            End If
                            ' Dashes become slashes so the date fits the masked box.
                            mskTAD.Text = objInfo.TanAllotmentDate.Replace("-", "/")
                            txtOfficeName.Text = objInfo.OrganizationName
                            txtFlat.Text = objInfo.Address1
                            txtPremises.Text = objInfo.Address2
                            txtRoad.Text = objInfo.Address3
                            txtArea.Text = objInfo.Address4
                            txtCity.Text = objInfo.Address5
                            ' City and district both take Address5.
                            txtDistrict.Text = objInfo.Address5
                            mskPIN.Text = objInfo.Pincode
                            ' DecodeState turns the service's state code into the text shown in
                            ' the state combo.
                            cboState.Text = DecodeState(objInfo.StateCode)
                            txtMobile1.Text = objInfo.PrimaryMobileNo
                            txtMobile2.Text = objInfo.SecondaryMobileNo
                            txtEmail1.Text = objInfo.PrimaryEmail
                            txtEmail2.Text = objInfo.SecondaryEmail
                            txtPhone1.Text = objInfo.PhoneNo
                            txtFAXNo.Text = objInfo.Fax
                            ' Each part is trimmed and joined with single spaces, so an empty
                            ' middle name leaves two spaces between the first and last names.
                            txtPRNAme.Text = Trim(objInfo.AuthFirstName) & " " & Trim(objInfo.AuthMiddleName) & " " & Trim(objInfo.AuthLastName)
                            txtPRFatherName.Text = Trim(objInfo.AuthMiddleName) & " " & Trim(objInfo.AuthLastName)
                            txtPRPAN.Text = objInfo.AuthPanNo
                            ShowMessage("Data Filled Successfully.")
                        Else
                            ShowMessage(objTAInfo.TxnOutcome)
                        End If
                    End If
                    ' The cursor is restored on the success path here and on the failure path
                    ' below.
                    Cursor = System.Windows.Forms.Cursors.Default
                Else
                    Cursor = System.Windows.Forms.Cursors.Default
                    ' A null token response shows no message.
                    If IsNothing(objTAToken) = False Then ShowMessage(objTAToken.TxnOutcome)
                End If
            End If
        Else
            ShowErrorMessage("Service Unavailable.")
        End If
    End Sub

    Public Async Function AutoUpdateChromeDriver() As Task

        Try
            ' The short delay lets the caller carry on before the process work starts.
            Await Task.Delay(20)

            ' Each chromedriver process is killed, with up to 5 seconds to exit; a failed kill is
            ' ignored, and every handle is disposed.
            Dim chromeProcesses As Process() = Process.GetProcessesByName("chromedriver")
            For Each runningProcess As Process In chromeProcesses
                Try
                    runningProcess.Kill()
                    runningProcess.WaitForExit(5000)
                Catch ex As Exception
                Finally
                    runningProcess.Dispose()
                End Try
            Next

            If System.IO.File.Exists(Application.StartupPath & "\AutoUpdateChromeDriver.exe") = True Then
                ' The updater starts hidden and without arguments. Dispose only releases the local
                ' handle and does not wait for the updater to finish.
                Dim obj As New Process
                obj.StartInfo = New ProcessStartInfo
                obj.StartInfo.FileName = System.AppDomain.CurrentDomain.BaseDirectory & "AutoUpdateChromeDriver.exe"
                obj.StartInfo.WorkingDirectory = System.AppDomain.CurrentDomain.BaseDirectory
                obj.StartInfo.Arguments = ""
                obj.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                obj.Start()
                obj.Dispose()
            End If
        Catch ex As Exception

        End Try
    End Function

    Private Async Sub UpdateSoftwareManually()
        ' As an Async Sub, this runs fire-and-forget, and the caller cannot await it or observe an
        ' exception from CheckForUpdate.
        Await Task.Delay(1000)
        clsAutoUpdate.CheckForUpdate()
    End Sub

End Class
