' Imports a deductor into the assessee form from a caret-separated return text or consolidated
' file, fetches a name for a PAN from a remote SOAP service, fills fixed commissioner address
' details for a chosen office, opens the assessee import form under the user's permission level,
' and handles SMS marking and sending. The file import fills the form's own controls between
' btnAdd_Click and btnSave_Click, so the record is stored through the form's normal add-and-save
' path. The permission checks read the shared flags blnEnablePasswordSecurity and strAccessLevel.
' The SMS handlers depend on LoadSMSOption filling the shared host, user and password values
' before they test whether a login is needed.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Data.SqlClient
Imports Newtonsoft.Json


Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only users who are not Admin, and only when password security is on, go through the "Add
    ''' Assessee" permission check. Any answer other than "Yes" stops the import before a file is
    ''' chosen.
    ''' </summary>
    Private Sub picAddDeductorFromTextConsolidateFile_Click(sender As Object, e As EventArgs) Handles picAddDeductorFromTextConsolidateFile.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            If TaxPro_TDS.GetModulePermission("Add Assessee") <> "Yes" Then
                MsgBox("You don't have permission to Add Assessee. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        Dim oFD As OpenFileDialog = New OpenFileDialog
        Dim strTextString As String
        Dim strTextFileName As String
        Dim blnFound As Boolean
        Dim blnCorrectFHLine, blnConsolidate As Boolean

        ' Split replaces this array with one sized to each line, so the declared bound does not
        ' cap the field count. Reading an index past a line's last field raises an error.
        Dim Fields(100) As String
        Dim intPosFrom As Integer
        Dim objReader As StreamReader

        ' FilterIndex 1 makes the dialog open on the text-file filter, with the consolidated
        ' filter as the second choice.
        oFD.Filter = "TDS Text Files (*.txt)| *.txt|TDS Consolidated Files (*.tds)| *.tds"
        oFD.FilterIndex = 1
        If oFD.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

        strTextFileName = oFD.FileName
        If strTextFileName = "" Then Exit Sub

        ' From here, a failure jumps to ErrHandle, which cancels the pending add and then closes
        ' the reader through ExitHandler.
        On Error GoTo ErrHandle
        objReader = File.OpenText(strTextFileName)
        ' The comparison ignores case, so a ".tds" ending in any case selects the
        ' consolidated field layout. Any other ending is read with the text-file layout.
        If LCase(Microsoft.VisualBasic.Right(oFD.FileName, 4)) = ".tds" Then
            blnConsolidate = True
        Else
            blnConsolidate = False
        End If

        Do While Not objReader.EndOfStream
            ' DoEvents runs once per line so the window keeps repainting while a long file is
            ' scanned.
            Application.DoEvents()
            strTextString = objReader.ReadLine()
            If strTextString <> "" Then
                Fields = Split(strTextString, "^")
                ' Split is zero-based, so Fields(1) is the second caret-separated value and holds
                ' the record type. A non-empty line with no caret has only Fields(0), so reading
                ' Fields(1) raises an error that goes to ErrHandle.
                Select Case Trim(Fields(1))
                    Case "FH"
                        ' An FH line whose fourth field is "C" is refused. Any other FH line is
                        ' passed over, so the first BH line met supplies the client.
                        If Fields(3) = "C" Then
                            MsgBox("File selected is not a valid file. Only Original Return Text file or Consolidate File allowed.", MsgBoxStyle.Information)
                            objReader.Close()
                            Exit Sub
                        End If
                    Case "BH"
                        ' btnAdd_Click runs first to open a new record. Every value set below is
                        ' then written by btnSave_Click at the end of this branch.
                        btnAdd_Click(sender, e)
                        txtPrefix.Text = ""
                        txtFatherName.Text = ""
                        txtPRFatherName.Text = ""
                        ' Fields(14), the PAN, also decides how the name is split and which status
                        ' is chosen for code "Q".
                        txtPAN.Text = Fields(14)
                        txtTAN.Text = Fields(12)
                        txtOfficeName.Text = ""
                        txtFlat.Text = Fields(20)
                        txtPremises.Text = Fields(21)
                        txtRoad.Text = Fields(22)
                        txtArea.Text = Fields(23)
                        ' Mid is 1-based, so this tests the PAN's fourth character. For "P" the
                        ' name in Fields(18) is split on spaces: "A B C" gives first A, middle B,
                        ' last C.
                        If Microsoft.VisualBasic.Mid(Fields(14), 4, 1) = "P" Then
                            ' From here to the end of the procedure, errors are skipped instead of
                            ' reaching ErrHandle. With a two-word name, FullName(2) fails, so the
                            ' last-name box is simply not assigned.
                            On Error Resume Next
                            Dim FullName = Split(Fields(18), " ")
                            txtFName.Text = FullName(0)
                            txtMName.Text = FullName(1)
                            txtLName.Text = FullName(2)
                        Else
                            txtFName.Text = ""
                            txtMName.Text = ""
                            txtLName.Text = Fields(18)
                        End If
                        txtFAXNo.Text = ""
                        ' The mobile number sits at a different position in each layout: field 47
                        ' in a .tds file and field 42 in a text file.
                        If blnConsolidate = True Then
                            txtMobile1.Text = Fields(47)
                        Else
                            txtMobile1.Text = Fields(42)
                        End If
                        txtSTD1.Text = Fields(28)
                        txtEmail1.Text = Fields(27)
                        txtCity.Text = Fields(24)
                        txtDistrict.Text = ""
                        cboState.Text = DecodeState(Fields(25))
                        ' The PIN mask is filled only when the value has exactly six characters.
                        ' Otherwise it is left as btnAdd_Click set it.
                        If Fields(26).Length = 6 Then mskPIN.Text = Fields(26)
                        txtPhone1.Text = Fields(29)
                        ' The deductor type code in Fields(31) picks the status, with K and M both
                        ' giving "Private Company". A code not in this chain leaves cboStatus
                        ' untouched.
                        If Fields(31) = "A" Or Fields(31) = "S" Or Fields(31) = "D" Or Fields(31) = "E" Or Fields(31) = "G" Or Fields(31) = "H" Or Fields(31) = "L" Or Fields(31) = "N" Then
                            cboStatus.Text = "Local Authority"
                        ElseIf Fields(31) = "K" Then
                            cboStatus.Text = "Private Company"
                        ElseIf Fields(31) = "M" Then
                            cboStatus.Text = "Private Company"
                        ElseIf Fields(31) = "P" Then
                            cboStatus.Text = "AOP"
                        ElseIf Fields(31) = "T" Then
                            cboStatus.Text = "AOP (Trusts)"
                        ElseIf Fields(31) = "J" Then
                            cboStatus.Text = "Artificial Juridical Person"
                        ElseIf Fields(31) = "B" Then
                            cboStatus.Text = "BOI"
                        ElseIf Fields(31) = "Q" Then
                            ' For code "Q", the PAN's fourth character decides: "P" gives
                            ' Individual and "H" gives HUF. Any other character leaves the status
                            ' unset.
                            If Microsoft.VisualBasic.Mid(Fields(14), 4, 1) = "P" Then
                                cboStatus.Text = "Individual"
                            ElseIf Microsoft.VisualBasic.Mid(Fields(14), 4, 1) = "H" Then
                                cboStatus.Text = "HUF"
                            End If
                        ElseIf Fields(31) = "F" Then
                            cboStatus.Text = "Firm"
                        End If
                        ' Residential status is always set to Resident and gender is cleared,
                        ' since neither is read from the file.
                        cboResStatus.Text = "Resident"
                        cboGender.SelectedIndex = -1
                        txtFileNo.Text = ""
                        txtRemark.Text = ""
                        txtPRNAme.Text = Fields(32)
                        txtPRDesignation.Text = Fields(33)
                        txtPRFlat.Text = Fields(34)
                        txtPRPremises.Text = Fields(35)
                        txtPRRoad.Text = Fields(36)
                        txtPRArea.Text = Fields(37)
                        txtPRCity.Text = Fields(38)
                        cboPRState.Text = DecodeState(Fields(39))
                        txtPRStd.Text = Fields(43)
                        txtPRPhone.Text = Fields(44)
                        txtPRPIN.Text = Fields(40)
                        txtPREmail1.Text = Fields(41)
                        ' The same code in Fields(31) that set cboStatus above is passed to
                        ' DecodeDeductorType for the deductor-type box.
                        cboDeductorType.Text = DecodeDeductorType(Fields(31))
                        txtPAOCode.Text = Fields(54)
                        txtDDOCode.Text = Fields(55)
                        ' The decoded ministry number is treated as 1-based. A result of 1 selects
                        ' the first list item, and 0 gives -1, which clears the selection.
                        cboMinistryName.SelectedIndex = DecodeMinistryName(Fields(56)) - 1
                        txtPAORegNo.Text = Fields(59)
                        txtDDORegNo.Text = Fields(60)
                        txtOtherName.Text = Fields(57)
                        cboStateName.Text = DecodeState(Fields(53))
                        txtCITAddress.Text = ""
                        txtCITPincode.Text = ""
                        txtCITCity.Text = ""
                        ' In the consolidated layout, alternate phone, second email, AIN and GSTIN
                        ' each sit one position later than in the text layout (66/67/68/69 against
                        ' 65/66/67/68). TAN registration is field 58 in both layouts.
                        If blnConsolidate = True Then
                            On Error Resume Next
                            txtPRMobileNo.Text = Fields(47)
                            txtTANRegNo.Text = Fields(58)
                            txtPREmail2.Text = Fields(67)
                            txtPRAltPhone.Text = Fields(66)
                            txtAIN.Text = Fields(68)
                            txtGSTIN.Text = Fields(69)
                        Else
                            On Error Resume Next
                            txtPRMobileNo.Text = Fields(42)
                            txtTANRegNo.Text = Fields(58)
                            txtPREmail2.Text = Fields(66)
                            txtPRAltPhone.Text = Fields(65)
                            txtAIN.Text = Fields(67)
                            txtGSTIN.Text = Fields(68)
                        End If
                        ' The record is saved, and the loop then ends. Only the first BH line of a
                        ' file is imported, and the rest of the file is not read.
                        btnSave_Click(sender, e)
                        blnFound = True
                        Exit Do
                End Select
            End If
        Loop

        ' The three buttons get btnImage's background back after the add-and-save cycle.
        btnSave.BackgroundImage = btnImage.BackgroundImage
        btnAdd.BackgroundImage = btnImage.BackgroundImage
        btnModify.BackgroundImage = btnImage.BackgroundImage
        ' The message appears only when a BH line was found. A file without one ends with no
        ' message and nothing saved.
        If blnFound Then MsgBox("Added Successfully")
' Both the normal path and the error path finish here, so the reader is closed once. It is still
' Nothing if File.OpenText itself failed.
ExitHandler:
        If objReader IsNot Nothing Then objReader.Close()
        Exit Sub
ErrHandle:
        MsgBox("Error at frmAssesseeIndex - AddDeductorFromTextConsolidateFile_Click : " & vbNewLine & Err.Description)
        ' btnCancel_Click drops the record that btnAdd_Click opened, so a half-filled form is not
        ' left in add mode.
        Call btnCancel_Click(sender, e)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Each tick moves the label up 4 pixels. Once its bottom edge is above zero (for example Y =
    ''' -21 with Height 20), it is placed again at a Y equal to pnlHighlight's height and scrolls up
    ''' from there.
    ''' </summary>
    Private Sub timRotateText_Tick(sender As Object, e As EventArgs) Handles timRotateText.Tick
        Application.DoEvents()
        If lblMsg.Location.Y + lblMsg.Height < 0 Then
            lblMsg.Location = New Point(lblMsg.Location.X, pnlHighlight.Height)
        Else
            lblMsg.Location = New Point(lblMsg.Location.X, lblMsg.Location.Y - 4)
        End If
    End Sub

    Private Sub lnkKnowYourTAN_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
    End Sub


    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
    End Sub

    ''' <summary>
    ''' Posts a SOAP request carrying the PAN and copies the returned first, middle and last names
    ''' into the name boxes. Exceptions are not caught here; picAutoFillNameFromPAN_Click catches
    ''' them and shows their message.
    ''' </summary>
    Private Sub GetPANDet(strPAN As String)
        Dim request As WebClient = New WebClient()
        request.Headers.Add("Content-Type", "application/soap+xml;  charset=utf-8")
        ' The request body is built as one string with the PAN placed in the panNum element and
        ' encoded as ASCII bytes.
        Dim reqString As Byte() = Encoding.ASCII.GetBytes("<soapenv:Envelope xmlns:soapenv=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:v=""http://incometaxindiaefiling.gov.in/ditws/JurisdictionalAO/v_1_0"">" & Environment.NewLine &
                                                          "<soapenv:Header/>" & Environment.NewLine & "<soapenv:Body>" & Environment.NewLine & "<v:getJurisdictionalAORequest> " & Environment.NewLine & "<panNum>" & Environment.NewLine &
                                                          "<panNum>" & strPAN & "</panNum>" & Environment.NewLine & "</panNum>" & Environment.NewLine & "</v:getJurisdictionalAORequest>" & Environment.NewLine & "</soapenv:Body>" & Environment.NewLine & "</soapenv:Envelope>")

        Dim respByte As Byte()
        ' UploadData waits for the whole reply. A failed HTTP status surfaces as a WebException to
        ' the caller.
        respByte = request.UploadData("https://incometaxindiaefiling.gov.in/e-FilingWS/ditws/JurisdictionalAOInfo.wsdl", "POST", reqString)
        Dim xRetVal As New XmlDocument
        ' The reply bytes are decoded as ASCII before being parsed, so any non-ASCII character
        ' does not arrive as its original character.
        xRetVal.LoadXml(Encoding.ASCII.GetString(respByte))
        If xRetVal.ChildNodes.Count > 0 Then
            Dim i As Integer
            Dim strName, strTagName As String
            ' The loop bound walks a fixed nesting of first children, with the second child at the
            ' second level. A reply without that shape fails before any box is filled.
            For i = 0 To xRetVal.ChildNodes(0).ChildNodes(1).ChildNodes(0).ChildNodes(0).ChildNodes.Count - 1
                strName = xRetVal.ChildNodes(0).ChildNodes(1).ChildNodes(0).ChildNodes(0).ChildNodes(i).InnerText
                strTagName = xRetVal.ChildNodes(0).ChildNodes(1).ChildNodes(0).ChildNodes(0).ChildNodes(i).LocalName
                ' Only these tag names are used and others are ignored. Boxes whose tag is absent
                ' keep their current text, and an "error" element's text is shown to the user.
                Select Case strTagName
                    Case "firstName"
                        txtFName.Text = strName
                    Case "middleName"
                        txtMName.Text = strName
                    Case "surName"
                        txtLName.Text = strName
                    Case "error"
                        MsgBox(strName)
                End Select
            Next
        End If
    End Sub


    ''' <summary>
    ''' The PAN format is checked first and connectivity second, so no request is sent for an
    ''' invalid PAN or when no connection is detected.
    ''' </summary>
    Private Sub picAutoFillNameFromPAN_Click(sender As Object, e As EventArgs) Handles picAutoFillNameFromPAN.Click
        If CheckPan(txtPAN.Text) = True Then
            If PAN.IsConnectionAvailable() Then
                Try
                    Call GetPANDet(txtPAN.Text)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Else
                MsgBox("Internet Connection Not Detected")
            End If
        Else
            MsgBox("Invalid PAN")
        End If
    End Sub

    ''' <summary>
    ''' Indexes 0 to 18 each fill a fixed address, city and PIN. Two of them leave the PIN empty,
    ''' and any other index, such as -1 after clearing, leaves all three boxes unchanged.
    ''' </summary>
    Private Sub cboCITList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCITList.SelectedIndexChanged
        Select Case cboCITList.SelectedIndex
            Case 0
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "C.R. Building, Sector 17-E, Himalaya Marg,"
                txtCITCity.Text = "Chandigarh"
                txtCITPincode.Text = "160017"
            Case 1
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "Room No. 201, 2nd Floor, Navjivan Trust Building,B/h Gujarat Vidhyapith, Ashram Road,"
                txtCITCity.Text = "Ahmedabad"
                txtCITPincode.Text = "380014"
            Case 2
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "New Central Revenue Building,Statue Circle, Janpath,"
                txtCITCity.Text = "Jaipur"
                txtCITPincode.Text = ""
            Case 3
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "Aayakar Bhawan,M. G. Road,"
                txtCITCity.Text = "Shillong"
                txtCITPincode.Text = "793001"
            Case 4
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "C.R. Building, 2nd Floor, Bir Chand Patel Marg,"
                txtCITCity.Text = "Patna"
                txtCITPincode.Text = "800001"
            Case 5
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "Room No. 411, Income Tax Towers, 10-2-3 A.C.Guard, "
                txtCITCity.Text = "Hyderabad"
                txtCITPincode.Text = "500004"
            Case 6
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "7th Floor, New Block, Aayakar Bhawan, 121, M.G. Road"
                txtCITCity.Text = "Chennai"
                txtCITPincode.Text = "600034"
            Case 7
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "C.R. Building, I.S. Press Road,"
                txtCITCity.Text = "Kochi"
                txtCITPincode.Text = "682018"
            Case 8
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "Aayakar Bhawan, Hoshangabad Road,"
                txtCITCity.Text = "Bhopal"
                txtCITPincode.Text = "462011"
            Case 9
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "Room No. 59, H.M.T. Bhawan, 4th Floor, Bellary Road, Ganganagar,"
                txtCITCity.Text = "Bangalore"
                txtCITPincode.Text = "560032"
            Case 10
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "7th Floor, Middleton Row,"
                txtCITCity.Text = "Kolkata"
                txtCITPincode.Text = "700071"
            Case 11
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "5th Floor, Aayakar Bhawan, Rajaswa Vihar,"
                txtCITCity.Text = "Bhubaneshwar"
                txtCITPincode.Text = "751007"
            Case 12
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "Aayakar Bhawan, District Centre, 4th Floor, Luxmi Nagar,"
                txtCITCity.Text = "Delhi"
                txtCITPincode.Text = "110092"
            Case 13
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "4th Floor, ‘A’ Wing, PMT Commercial Complex, Shankar Sheth Road, Swargate,"
                txtCITCity.Text = "Pune"
                txtCITPincode.Text = "411037"
            Case 14
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "Room No. 102, Ground Floor, Aayakar Bhawan, Telangkhedi Road, Civil Lines,"
                txtCITCity.Text = "Nagpur"
                txtCITPincode.Text = "440001"
            Case 15
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "Room No. 900A, 9th Floor,K.G. Mittal Ayurvedic Hospital Building,"
                txtCITCity.Text = "Mumbai"
                txtCITPincode.Text = "400002"
            Case 16
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "16/69, Aayakar Bhawan, Civil Lines,"
                txtCITCity.Text = "Kanpur"
                txtCITPincode.Text = "208001"
            Case 17
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "5, Ashok Road,"
                txtCITCity.Text = "Lucknow"
                txtCITPincode.Text = ""
            Case 18
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbCrLf & "Aayakar Bhawan,G. S. Road,"
                txtCITCity.Text = "Guwahati"
                txtCITPincode.Text = "781005"
        End Select
    End Sub

    ''' <summary>
    ''' Admins, or any user when security is off, get the import form with full access. Otherwise
    ''' the "Import Assessee" permission decides.
    ''' </summary>
    Private Sub ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModuleStatus As String = ""
            strModuleStatus = TaxPro_TDS.GetModulePermission("Import Assessee")
            Select Case strModuleStatus
                Case "Yes"
                    Dim oImp As New frmImportMissingAssessee
                    oImp.Show()
                    oImp.BringToFront()
                ' Both "No" and an empty permission refuse access. An unrecognised value falls to
                ' Case Else and opens the form with full access.
                Case "No", ""
                    MsgBox("You don't have permission for Import Assessee. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                ' "Read Only" opens the form but disables browsing and importing and makes the
                ' grid read-only.
                Case "Read Only"
                    Dim oImp As New frmImportMissingAssessee
                    oImp.Show()
                    oImp.BringToFront()
                    oImp.btnBrowse.Enabled = False
                    oImp.btnImportData.Enabled = False
                    oImp.sprAssessee_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                Case Else
                    Dim oImp As New frmImportMissingAssessee
                    oImp.Show()
                    oImp.BringToFront()
            End Select
        Else
            Dim oImp As New frmImportMissingAssessee
            oImp.Show()
            oImp.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Timer2 is stopped and the link hidden before the update form is shown modally. BringToFront
    ''' runs only after that dialog closes.
    ''' </summary>
    Private Sub lblNewVersion_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblNewVersion.LinkClicked
        Timer2.Enabled = False
        lblNewVersion.Visible = False
        frmUpdate.ShowDialog()
        frmUpdate.BringToFront()
    End Sub

    Private Sub MarkSelectedAssesseeForSMSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkSelectedAssesseeForSMSToolStripMenuItem.Click
        If lstList.SelectedItems.Count = 0 Then Exit Sub
        Dim i As ListViewItem
        i = lstList.SelectedItems(0)

        ' The database row changed is the one in lnAssesseeNo, not the one read from the list
        ' item. The colour and the stored mark agree only when lnAssesseeNo was set from this
        ' selection.
        ' The colour is applied only after the update succeeds; a failed update is reported.
        On Error Resume Next
        Dim cmdInsert As SqlCommand = New SqlCommand
        Dim strsql As String

        ' The assessee number is built into the SQL text with ToString, so the statement depends
        ' on lnAssesseeNo holding a number.
        strsql = "Update [TDS_AssesseeInfo] Set MarkSMS=1 Where AssesseeNo=" & lnAssesseeNo.ToString
        cmdInsert = New SqlCommand(strsql, cnTPTDS)
        cmdInsert.ExecuteNonQuery()
        If Err.Number = 0 Then
            ' This light blue marks a flagged row in the list, and
            ' RemoveSMSMarkForSelectedAssessee turns it back to white.
            i.BackColor = Drawing.Color.FromArgb(195, 225, 255)
        Else
            MsgBox("Error at frmAssesseeIndex - MarkSelectedAssesseeForSMS : " & vbNewLine & Err.Description)
        End If
    End Sub

    ''' <summary>
    ''' Works like the mark handler but stores MarkSMS = 0 for the row in lnAssesseeNo and turns the
    ''' selected item white. The item is recoloured only when Err.Number is still 0.
    ''' </summary>
    Private Sub RemoveSMSMarkForSelectedAssesseeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveSMSMarkForSelectedAssesseeToolStripMenuItem.Click
        If lstList.SelectedItems.Count = 0 Then Exit Sub
        Dim i As ListViewItem
        i = lstList.SelectedItems(0)

        On Error Resume Next
        Dim cmdInsert As SqlCommand = New SqlCommand
        Dim strsql As String

        strsql = "Update [TDS_AssesseeInfo] Set MarkSMS=0 Where AssesseeNo=" & lnAssesseeNo.ToString
        cmdInsert = New SqlCommand(strsql, cnTPTDS)
        cmdInsert.ExecuteNonQuery()
        If Err.Number = 0 Then
            i.BackColor = Drawing.Color.White
        Else
            MsgBox("Error at frmAssesseeIndex - RemoveSMSMarkForSelectedAssessee : " & vbNewLine & Err.Description)
        End If
    End Sub

    Private Sub SendSMSToSelectedAsssesseeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SendSMSToSelectedAsssesseeToolStripMenuItem.Click
        ' LoadSMSOption must run before the credential test below, because that test reads the
        ' host, user and password it sets.
        Call CheckSMSOptionTable()
        Call LoadSMSOption()
        ' If neither mobile flag is set, strSMSMobileNumbers keeps whatever value it already held.
        If blnUseMobile1ForSMS = True Then strSMSMobileNumbers = txtMobile1.Text
        If blnUseMobile2ForSMS = True Then
            ' Mobile 2 is appended after a comma only when mobile 1 was used and was not empty.
            ' With both flags on and mobile 1 blank, the list is just mobile 2.
            If blnUseMobile1ForSMS = False Or strSMSMobileNumbers = "" Then
                strSMSMobileNumbers = txtMobile2.Text
            Else
                strSMSMobileNumbers = strSMSMobileNumbers & "," & txtMobile2.Text
            End If
        End If

        ' A missing host, password or user ID sends the user to the login form instead of the SMS
        ' form. LoadSMSOption blanks user and password when they are not remembered.
        If strSMSHostName = "" Or strSMSPassword = "" Or strSMSUserID = "" Then
            frmLogin.Show()
            frmLogin.BringToFront()
        Else
            frmSMS.Show()
            frmSMS.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Reads the first row of TDS_SMSOption into the shared SMS settings. Null columns become empty
    ''' strings, and the user ID and password are kept only when their remember flag is 1.
    ''' </summary>
    Private Sub LoadSMSOption()
        Dim taSMSOption As New SqlDataAdapter
        Dim tblSMSOption As New DataTable
        Dim rowSMSOption As DataRow

        Dim strSQLQuery As String
        strSQLQuery = "Select * From TDS_SMSOption"
        ' The MySQL path reads through Connect.GetTable, so the adapter created above stays unused
        ' there and is only disposed.
        If blnIsMySql Then
            tblSMSOption = Connect.GetTable(strSQLQuery)
        Else
            taSMSOption = New SqlDataAdapter(strSQLQuery, cnTPTDS)
            taSMSOption.Fill(tblSMSOption)
        End If
        ' Only the first row counts, and any further rows are ignored.
        If tblSMSOption.Rows.Count > 0 Then
            rowSMSOption = tblSMSOption.Rows(0)
            strSMSHostName = IIf(IsDBNull(rowSMSOption("SMSHostName")), "", rowSMSOption("SMSHostName"))
            strSMSUserID = IIf(IsDBNull(rowSMSOption("SMSUserID")), "", rowSMSOption("SMSUserID"))
            strSMSPassword = IIf(IsDBNull(rowSMSOption("SMSPassword")), "", rowSMSOption("SMSPassword"))

            ' Val turns the stored flag into a number, and a null flag counts as 0. A 0 clears the
            ' stored user ID, which then makes the callers show the login form.
            If Val(IIf(IsDBNull(rowSMSOption("RememberUserID")), 0, rowSMSOption("RememberUserID"))) = 1 Then
                blnRememberSMSUserID = True
            Else
                blnRememberSMSUserID = False
                strSMSUserID = ""
            End If
            If Val(IIf(IsDBNull(rowSMSOption("RememberPassword")), 0, rowSMSOption("RememberPassword"))) = 1 Then
                blnRememberSMSPassword = True
            Else
                blnRememberSMSPassword = False
                strSMSPassword = ""
            End If
        Else
            ' With no settings row, every value is cleared, so the next credential test always
            ' opens the login form.
            strSMSHostName = ""
            strSMSUserID = ""
            strSMSPassword = ""
            blnRememberSMSUserID = False
            blnRememberSMSPassword = False
        End If
        ' Both objects are disposed whichever database path filled the table.
        taSMSOption.Dispose()
        tblSMSOption.Dispose()
    End Sub

    ''' <summary>
    ''' Same credential flow as the single-assessee handler, but the recipient list is taken whole
    ''' from strMobileNumbers.
    ''' </summary>
    Private Sub SendSMSToAllInListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SendSMSToAllInListToolStripMenuItem.Click
        Call CheckSMSOptionTable()
        Call LoadSMSOption()
        strSMSMobileNumbers = strMobileNumbers

        If strSMSHostName = "" Or strSMSPassword = "" Or strSMSUserID = "" Then
            frmLogin.Show()
            frmLogin.BringToFront()
        Else
            frmSMS.Show()
            frmSMS.BringToFront()
        End If
    End Sub

End Class
