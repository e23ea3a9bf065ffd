' Handles the assessee index form's smaller events. It scrolls a highlight message and fills the
' name fields from a PAN lookup against the income tax e-filing SOAP service. It fills the
' Commissioner address fields from a combo choice, decides how the import form opens from module
' permissions, and sets or clears the SMS mark in TDS_AssesseeInfo. It also opens the SMS form
' once credentials from TDS_SMSOption are loaded. Changing the financial year reloads assessee
' data and keeps the year within what the licence or demo allows. Background workers run renewal
' and update checks; the renewal completion handler writes the renewed licence to LicenseProducts
' and refreshes the licence labels on MDIParent1.
Imports System.Security.Cryptography
Imports System.Text
Imports System.Data.SqlClient
Imports System.IO.File
Imports System.Net.Mail
Imports System.Windows.Forms.Cursors
Imports System.Drawing.Color
Imports System.Drawing

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Xml
Imports System.Xml.XPath
Imports System.Web.Services.Protocols
Imports System.ServiceModel
Imports FarPoint.Win.Spread
Imports System.Net
Partial Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read only by bgRenewal_RunWorkerCompleted, which writes to LicenseProducts and updates the
    ''' labels only when this is True; it starts False, so a renewal that never sets it leaves the
    ''' database unchanged.
    ''' </summary>
    Dim blnRenewalDoneAndPresent As Boolean = False
    ''' <summary>
    ''' Encrypted into the PCName column when bgRenewal_RunWorkerCompleted inserts a row for the
    ''' standard product; it starts empty.
    ''' </summary>
    Dim strFileClientPCName As String = ""
    ''' <summary>
    ''' Encrypted into the UnlimitedClientFlag column of that same inserted row; it starts empty.
    ''' </summary>
    Dim strFileUnlimitedClientFlag As String = ""

    ''' <summary>
    ''' Moves lblMsg up 4 pixels per tick. Once its bottom edge is above the panel top (Y + Height
    ''' &lt; 0), it jumps back to Y = pnlHighlight.Height and scrolls in again. For example, with
    ''' Height 20 and Y at -21, -21 + 20 = -1 &lt; 0, so it wraps.
    ''' </summary>
    Private Sub timRotateText_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timRotateText.Tick
        System.Windows.Forms.Application.DoEvents()
        If lblMsg.Location.Y + lblMsg.Height < 0 Then
            lblMsg.Location = New System.Drawing.Point(lblMsg.Location.X, pnlHighlight.Height)
        Else
            lblMsg.Location = New System.Drawing.Point(lblMsg.Location.X, lblMsg.Location.Y - 4)
        End If
    End Sub

    Private Sub lnkKnowYourTAN_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkKnowYourTAN.LinkClicked
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
    End Sub

    ''' <summary>
    ''' Posts a SOAP request for the PAN and reads the reply along a fixed child-node path: document
    ''' child 0, then its child 1, child 0 and child 0. It then checks each child of that node by
    ''' local name. A reply shaped any other way makes the indexing throw, and that ends at L3.
    ''' </summary>
    Private Sub GetPANDet(ByVal strPAN As String)
        ' Any runtime error from the web call, the XML parse or the fixed node path jumps to L3,
        ' which shows one generic PAN message.
        On Error GoTo L3

        Dim _wc As New System.Net.WebClient()
        _wc.Headers.Add("Content-Type", "application/soap+xml;  charset=utf-8")
        ' The PAN is nested inside two panNum elements within getJurisdictionalAORequest. The
        ' envelope is ASCII-encoded, so non-ASCII characters would be sent as question marks.
        Dim ssoapRequest As Byte() = System.Text.Encoding.ASCII.GetBytes("<soapenv:Envelope xmlns:soapenv=" + """http://schemas.xmlsoap.org/soap/envelope/""" + " xmlns:v=" + """http://incometaxindiaefiling.gov.in/ditws/JurisdictionalAO/v_1_0""" + ">" + System.Environment.NewLine + "<soapenv:Header/>" + System.Environment.NewLine + "<soapenv:Body>" + System.Environment.NewLine + "<v:getJurisdictionalAORequest> " + System.Environment.NewLine + "<panNum>" + System.Environment.NewLine + "<panNum>" + strPAN + "</panNum>" + System.Environment.NewLine + "</panNum>" + System.Environment.NewLine + "</v:getJurisdictionalAORequest>" + System.Environment.NewLine + "</soapenv:Body>" + System.Environment.NewLine + "</soapenv:Envelope>")
        ' UploadData is synchronous, so the form stays blocked until the service replies or the
        ' call fails.
        Dim responseFromWebSrv As Byte() = _wc.UploadData("https://incometaxindiaefiling.gov.in/e-FilingWS/ditws/JurisdictionalAOInfo.wsdl", "POST", ssoapRequest)

        Dim nameRes As New XmlDocument
        nameRes.LoadXml(System.Text.Encoding.ASCII.GetString(responseFromWebSrv))

        If nameRes.ChildNodes.Count > 0 Then
            Dim strValue As String
            Dim strName As String

            ' The intended walk is Envelope, then its second child (the Body, after the Header),
            ' then the response element, then the element whose children carry firstName,
            ' middleName and surName.
            For num = 0 To nameRes.ChildNodes(0).ChildNodes(1).ChildNodes(0).ChildNodes(0).ChildNodes.Count - 1
                strValue = nameRes.ChildNodes(0).ChildNodes(1).ChildNodes(0).ChildNodes(0).ChildNodes(num).InnerText()
                strName = nameRes.ChildNodes(0).ChildNodes(1).ChildNodes(0).ChildNodes(0).ChildNodes(num).LocalName

                ' Matching uses LocalName, so namespace prefixes in the reply do not matter. Names
                ' not listed here are skipped, and a name field missing from the reply keeps its
                ' previous text.
                If strName = "firstName" Then
                    txtFName.Text = strValue
                ElseIf strName = "middleName" Then
                    txtMName.Text = strValue
                ElseIf strName = "surName" Then
                    txtLName.Text = strValue
                ElseIf strName = "error" Then
                    MsgBox(strValue)
                    Return
                End If

            Next
        End If
        ' Leaves before the L3 label so that a successful lookup shows no error message.
        Exit Sub
L3:
        MsgBox("Incorrect PAN / Please Provide Correct PAN / PAN Does Not Exist")
    End Sub
    ''' <summary>
    ''' Nothing is sent unless CheckPan accepts the text and IsConnectionAvailable returns True;
    ''' each failure shows its own message.
    ''' </summary>
    Private Sub picAutoFillNameFromPAN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picAutoFillNameFromPAN.Click
        If CheckPan(txtPAN.Text) = True Then
            If IsConnectionAvailable() = True Then
                GetPANDet(txtPAN.Text)
            Else
                MsgBox("Internet Connection Not Detected")
            End If
        Else
            MsgBox("Invalid PAN")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Maps combo positions 0 to 18 to fixed address, city and pincode text, so the case order must
    ''' match the item order in cboCITList. An index with no case, such as -1 after clearing, leaves
    ''' the three fields as they were. Cases 2 and 17 blank the pincode.
    ''' </summary>
    Private Sub cboCITList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCITList.SelectedIndexChanged
        Select Case cboCITList.SelectedIndex
            Case 0
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "C.R. Building, Sector 17-E, Himalaya Marg,"
                txtCITCity.Text = "Chandigarh"
                txtCITPincode.Text = "160017"
            Case 1
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "Room No. 201, 2nd Floor, Navjivan Trust Building,B/h Gujarat Vidhyapith, Ashram Road,"
                txtCITCity.Text = "Ahmedabad"
                txtCITPincode.Text = "380014"
            Case 2
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "New Central Revenue Building,Statue Circle, Janpath,"
                txtCITCity.Text = "Jaipur"
                txtCITPincode.Text = ""
            Case 3
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "Aayakar Bhawan,M. G. Road,"
                txtCITCity.Text = "Shillong"
                txtCITPincode.Text = "793001"
            Case 4
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "C.R. Building, 2nd Floor, Bir Chand Patel Marg,"
                txtCITCity.Text = "Patna"
                txtCITPincode.Text = "800001"
            Case 5
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "Room No. 411, Income Tax Towers, 10-2-3 A.C.Guard, "
                txtCITCity.Text = "Hyderabad"
                txtCITPincode.Text = "500004"
            Case 6
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "7th Floor, New Block, Aayakar Bhawan, 121, M.G. Road"
                txtCITCity.Text = "Chennai"
                txtCITPincode.Text = "600034"
            Case 7
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "C.R. Building, I.S. Press Road,"
                txtCITCity.Text = "Kochi"
                txtCITPincode.Text = "682018"
            Case 8
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "Aayakar Bhawan, Hoshangabad Road,"
                txtCITCity.Text = "Bhopal"
                txtCITPincode.Text = "462011"
            Case 9
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "Room No. 59, H.M.T. Bhawan, 4th Floor, Bellary Road, Ganganagar,"
                txtCITCity.Text = "Bangalore"
                txtCITPincode.Text = "560032"
            Case 10
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "7th Floor, Middleton Row,"
                txtCITCity.Text = "Kolkata"
                txtCITPincode.Text = "700071"
            Case 11
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "5th Floor, Aayakar Bhawan, Rajaswa Vihar,"
                txtCITCity.Text = "Bhubaneshwar"
                txtCITPincode.Text = "751007"
            Case 12
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "Aayakar Bhawan, District Centre, 4th Floor, Luxmi Nagar,"
                txtCITCity.Text = "Delhi"
                txtCITPincode.Text = "110092"
            Case 13
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "4th Floor, ‘A’ Wing, PMT Commercial Complex, Shankar Sheth Road, Swargate,"
                txtCITCity.Text = "Pune"
                txtCITPincode.Text = "411037"
            Case 14
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "Room No. 102, Ground Floor, Aayakar Bhawan, Telangkhedi Road, Civil Lines,"
                txtCITCity.Text = "Nagpur"
                txtCITPincode.Text = "440001"
            Case 15
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "Room No. 900A, 9th Floor,K.G. Mittal Ayurvedic Hospital Building,"
                txtCITCity.Text = "Mumbai"
                txtCITPincode.Text = "400002"
            Case 16
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "16/69, Aayakar Bhawan, Civil Lines,"
                txtCITCity.Text = "Kanpur"
                txtCITPincode.Text = "208001"
            Case 17
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "5, Ashok Road,"
                txtCITCity.Text = "Lucknow"
                txtCITPincode.Text = ""
            Case 18
                txtCITAddress.Text = "The Commissioner of Income Tax (TDS)" & vbNewLine & "Aayakar Bhawan,G. S. Road,"
                txtCITCity.Text = "Guwahati"
                txtCITPincode.Text = "781005"
        End Select
    End Sub

    Private Sub ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportSelectedAssesseeFromOldAccessDatabaseToolStripMenuItem.Click
        ' Permission is checked only when password security is on and the user is not Admin;
        ' otherwise the full import form opens directly.
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            Dim strModuleAccess As String = ""
            strModuleAccess = GetModulePermission("Import Assessee")

            ' "Yes" and any unrecognised value open the full form, "No" or an empty result refuse,
            ' and "Read Only" opens the form with editing turned off.
            Select Case strModuleAccess
                Case "Yes"
                    Dim objImpMissingAff As New frmImportMissingAssessee
                    objImpMissingAff.Show()
                    objImpMissingAff.BringToFront()
                Case "No", ""
                    MsgBox("You don't have permission for Import Assessee. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    Dim objImpMissingAff As New frmImportMissingAssessee
                    objImpMissingAff.Show()
                    objImpMissingAff.BringToFront()
                    ' The restrictions are applied right after Show, so the read-only form appears
                    ' first and then has browsing, importing and sheet editing disabled.
                    objImpMissingAff.btnBrowse.Enabled = False
                    objImpMissingAff.btnImportData.Enabled = False
                    objImpMissingAff.sprAssessee_Sheet1.OperationMode = OperationMode.ReadOnly
                Case Else
                    Dim objImpMissingAff As New frmImportMissingAssessee
                    objImpMissingAff.Show()
                    objImpMissingAff.BringToFront()
            End Select
        Else
            Dim objImpMissingAff As New frmImportMissingAssessee
            objImpMissingAff.Show()
            objImpMissingAff.BringToFront()
            Exit Sub
        End If
    End Sub

    Private Sub lblNewVersion_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblNewVersion.LinkClicked
        ' Stops Timer2 and hides the link before the modal update dialog. Because ShowDialog
        ' blocks, BringToFront runs only after the dialog closes.
        Timer2.Enabled = False
        lblNewVersion.Visible = False
        frmUpdate.ShowDialog()
        frmUpdate.BringToFront()
    End Sub

    Private Sub MarkSelectedAssesseeForSMSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MarkSelectedAssesseeForSMSToolStripMenuItem.Click
        ' With nothing selected there is no row to recolour, so the handler returns before
        ' touching the database.
        If lstList.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Dim objItem As ListViewItem
        objItem = lstList.SelectedItems(0)

        ' Colour is set only after the update succeeds; a failed update is reported.
        On Error Resume Next
        Dim cmdDel As New SqlCommand
        Dim SQL As String = "Update [TDS_AssesseeInfo] Set MarkSMS=1 Where AssesseeNo=@AssesseeNo"
        ' The row is keyed by the form-level lnAssesseeNo; objItem is used only for the colour
        ' change.
        cmdDel = New SqlCommand(SQL, cnTPTDS)
        cmdDel.Parameters.AddWithValue("@AssesseeNo", lnAssesseeNo)
        cmdDel.ExecuteNonQuery()
        If Err.Number = 0 Then
            ' Light blue is the on-screen marker for MarkSMS=1; RemoveSMSMarkForSelectedAssessee
            ' restores White for MarkSMS=0.
            objItem.BackColor = FromArgb(195, 225, 255)
        Else
            MsgBox("Error at frmAssesseeIndex - MarkSelectedAssesseeForSMS : " & vbCrLf & Err.Description)
        End If
    End Sub

    Private Sub RemoveSMSMarkForSelectedAssesseeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveSMSMarkForSelectedAssesseeToolStripMenuItem.Click
        If lstList.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        Dim objItem As ListViewItem
        objItem = lstList.SelectedItems(0)

        ' Same pattern as marking: the colour changes only after the update succeeds.
        On Error Resume Next
        Dim cmdDel As New SqlCommand
        Dim SQL As String = "Update [TDS_AssesseeInfo] Set MarkSMS=0 Where AssesseeNo=@AssesseeNo"
        cmdDel = New SqlCommand(SQL, cnTPTDS)
        cmdDel.Parameters.AddWithValue("@AssesseeNo", lnAssesseeNo)
        ' On Error Resume Next lets execution reach the Err.Number test even if creating or
        ' running the command fails.
        cmdDel.ExecuteNonQuery()
        If Err.Number = 0 Then
            objItem.BackColor = White
        Else
            MsgBox("Error at frmAssesseeIndex - RemoveSMSMarkForSelectedAssessee : " & vbCrLf & Err.Description)
        End If
    End Sub

    Private Sub SendSMSToSelectedAsssesseeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendSMSToSelectedAsssesseeToolStripMenuItem.Click

        ' Credentials are reloaded on each send so that the emptiness test below reflects the
        ' stored Remember flags.
        CheckSMSOptionTable()
        LoadSMSOption()

        ' If neither mobile flag is set, strSMSMobileNumbers keeps whatever value it already held.
        If blnUseMobile1ForSMS = True Then
            strSMSMobileNumbers = txtMobile1.Text
        End If
        If blnUseMobile2ForSMS = True Then
            ' The second number replaces rather than appends when the first is unused or empty,
            ' which avoids a leading comma. For example, mobiles A and B with both flags give
            ' "A,B"; an empty Mobile1 gives just "B".
            If blnUseMobile1ForSMS = False Or strSMSMobileNumbers = "" Then
                strSMSMobileNumbers = txtMobile2.Text
            Else
                ' With both flags set, the second number is appended after the first, comma-separated.
                strSMSMobileNumbers = strSMSMobileNumbers & "," & txtMobile2.Text
            End If
        End If

        ' If host, user ID or password is empty, the login form opens instead of the SMS form.
        ' LoadSMSOption blanks any credential whose Remember flag is not 1, so such credentials
        ' always go through login.
        If strSMSHostName = "" Or strSMSPassword = "" Or strSMSUserID = "" Then
            frmLogin.Show()
            frmLogin.BringToFront()
            Exit Sub
        End If
        frmSMS.Show()
        frmSMS.BringToFront()
    End Sub

    ''' <summary>
    ''' Reads the first row of TDS_SMSOption, through GetTable under MySQL or a SqlDataAdapter
    ''' otherwise. NULL text columns become "" and NULL flags become 0. With no rows, all five SMS
    ''' values are reset to empty or False.
    ''' </summary>
    Private Sub LoadSMSOption()
        On Error GoTo Err_Handler
        Dim tdaSMSOpt As SqlDataAdapter
        Dim tblSMSOpt As DataTable
        Dim drSMSOpt As DataRow
        Dim strSQL As String

        tdaSMSOpt = New SqlDataAdapter
        tblSMSOpt = New DataTable

        strSQL = "Select * From TDS_SMSOption"
        If blnIsMySql Then
            tblSMSOpt = GetTable(strSQL)
        Else
            tdaSMSOpt = New SqlDataAdapter(strSQL, cnTPTDS)

            tdaSMSOpt.Fill(tblSMSOpt)
        End If
        If tblSMSOpt.Rows.Count > 0 Then
            drSMSOpt = tblSMSOpt.Rows(0)

            strSMSHostName = IIf(IsDBNull(drSMSOpt("SMSHostName")) = True, "", drSMSOpt("SMSHostName"))
            strSMSUserID = IIf(IsDBNull(drSMSOpt("SMSUserID")) = True, "", drSMSOpt("SMSUserID"))
            strSMSPassword = IIf(IsDBNull(drSMSOpt("SMSPassword")) = True, "", drSMSOpt("SMSPassword"))

            ' Val makes any stored value other than 1, including NULL read as 0, count as not
            ' remembered, and the loaded user ID is then discarded.
            If Val(IIf(IsDBNull(drSMSOpt("RememberUserID")) = True, 0, drSMSOpt("RememberUserID"))) = 1 Then
                blnRememberSMSUserID = True
            Else
                blnRememberSMSUserID = False
                strSMSUserID = ""
            End If
            ' The same rule applies to the password: it is kept only when RememberPassword is
            ' exactly 1.
            If Val(IIf(IsDBNull(drSMSOpt("RememberPassword")) = True, 0, drSMSOpt("RememberPassword"))) = 1 Then
                blnRememberSMSPassword = True
            Else
                blnRememberSMSPassword = False
                strSMSPassword = ""
            End If
        Else
            strSMSHostName = ""
            strSMSUserID = ""
            strSMSPassword = ""
            blnRememberSMSUserID = False
            blnRememberSMSPassword = False
        End If

        tdaSMSOpt.Dispose()
        tblSMSOpt.Dispose()
Exit_Handler:
        Exit Sub
' An error shows a message and returns. Values assigned before the failure stay in place, and the
' dispose calls are skipped.
Err_Handler:
        MsgBox("Error at frmAssesseeIndex : LoadSMSOption" & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub

    Private Sub SendSMSToAllInListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendSMSToAllInListToolStripMenuItem.Click

        CheckSMSOptionTable()
        LoadSMSOption()
        ' Uses the whole-list number string in strMobileNumbers instead of the contact boxes; the
        ' credential check below is the same as for a single assessee.
        strSMSMobileNumbers = strMobileNumbers

        If strSMSHostName = "" Or strSMSPassword = "" Or strSMSUserID = "" Then
            frmLogin.Show()
            frmLogin.BringToFront()
            Exit Sub
        End If

        frmSMS.Show()
        frmSMS.BringToFront()
    End Sub

    Private Sub cboFY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFY.SelectedIndexChanged
        ' Return-file details and data status are reloaded only when the list has assessees to
        ' show.
        If lstList.Items.Count > 0 Then
            LoadReturnFileDetails()
            LoadDataStatusOfAssessee()
        End If

        If LicenseType = License_Type.LIC_VERSION Then
            ' Financial years are compared as text. For a single year such as "2024-2025",
            ' choosing "2025-2026" compares greater, so the user is offered renewal and the combo
            ' is set back to LicenseFY.
            If cboFY.Text > LicenseFY Then
                If MsgBox("License for FY " & cboFY.Text & " not found in your License Details. Do you want to view Renewal Details?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    frmRegistrationNew.Show()
                    frmRegistrationNew.BringToFront()
                End If
                cboFY.Text = LicenseFY
            End If
        End If

        ' These label strings are the ones bgLicensing_RunWorkerCompleted writes for the free and
        ' demo states.
        If MDIParent1.lblLicenseStatus.Text = "Free Version" Or MDIParent1.lblLicenseStatus.Text = "Demo Version" Then
            ' Text comparison puts any year starting before 2025 below "2025-2026", so such a year
            ' is reset to "2025-2026" after the message.
            If cboFY.Text < "2025-2026" Then
                ShowMessage("In the Demo or Free Version, you can work for current FY onwards only. For purchase license version, contact Contoso Solutions at 555-0100.")
                cboFY.Text = "2025-2026"
            End If
        End If

        ' Refreshes the detail view for the current selection under the financial year as finally
        ' chosen.
        lstList_Click(sender, e)
    End Sub

    Private Sub chkTAN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTAN.CheckedChanged
        ' Reruns the group filter only when the list has items, so toggling with an empty list
        ' does nothing.
        If lstList.Items.Count > 0 Then
            cboGroup_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Chooses a year to renew from the first two cboFY items. Standard licences hold a
    ''' comma-joined list, so Contains is used and item 1 comes first unless 2019-2020 is present.
    ''' Other products hold one year. For example, with items "2025-2026" and "2024-2025", a licence
    ''' for "2024-2025" renews item 0 and a licence for "2023-2024" renews item 1.
    ''' </summary>
    Private Sub bgRenewal_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgRenewal.DoWork
        ' Errors are ignored statement by statement, so a failed check or a failed DoRenewal ends
        ' the worker without any message.
        On Error Resume Next
        If LicenseProduct = License_Product.ETDS_STANDARD Then
            If Not LicenseFY.Contains(cboFY.Items(1).ToString) And Not LicenseFY.Contains("2019-2020") Then
                DoRenewal(cboFY.Items(1).ToString)
            Else
                If Not LicenseFY.Contains(cboFY.Items(0).ToString) Then
                    DoRenewal(cboFY.Items(0).ToString)
                End If
            End If
        Else
            If LicenseFY <> cboFY.Items(0).ToString Then
                If LicenseFY <> cboFY.Items(1).ToString Then
                    DoRenewal(cboFY.Items(1).ToString)
                Else
                    If LicenseFY <> cboFY.Items(0).ToString Then
                        DoRenewal(cboFY.Items(0).ToString)
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs after bgRenewal finishes and acts only when blnRenewalDoneAndPresent is True. Standard
    ''' products insert a new LicenseProducts row and append the year. Professional and Corporate
    ''' products update the existing row and replace the year. Any error jumps to Err_Handler, which
    ''' simply ends.
    ''' </summary>
    Private Sub bgRenewal_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgRenewal.RunWorkerCompleted
        On Error GoTo Err_Handler

        If blnRenewalDoneAndPresent = True Then
            Dim strSQL As String = ""
            Select Case MDIParent1.lblLicenseProduct.Text
                ' These product names must match exactly the label text that
                ' bgLicensing_RunWorkerCompleted writes; any other label matches no case and
                ' nothing is stored.
                Case "GalreRen e-TDS Standard", "GalreRen e-TDS"
                    strSQL = "Insert Into LicenseProducts (TPCRN,Location,ProductName,PCName,UnlimitedClientFlag) Values (@TPCRN,@Location,@ProductName,@PCName,@UnlimitedClientFlag)"
                    Dim cmdLicProd As New SqlCommand(strSQL, cnTPTDS)
                    ' The TPCRN is stored as is, while the other four values pass through
                    ' EncryptString; If(x, "") puts "" in place of a Nothing result.
                    cmdLicProd.Parameters.AddWithValue("@TPCRN", If(LicenseTPCRN, ""))
                    cmdLicProd.Parameters.AddWithValue("@Location", If(EncryptString(strLicenseLocation), ""))
                    cmdLicProd.Parameters.AddWithValue("@ProductName", If(EncryptString(strFileProductName), ""))
                    cmdLicProd.Parameters.AddWithValue("@PCName", If(EncryptString(strFileClientPCName), ""))
                    cmdLicProd.Parameters.AddWithValue("@UnlimitedClientFlag", If(EncryptString(strFileUnlimitedClientFlag), ""))
                    cmdLicProd.ExecuteNonQuery()
                    MsgBox("Dear Valued Client, Your GalreRen e-TDS License for F.Y. " & LinceneFYChecked & " is done and activated")
                    ' Appending keeps every licensed year in the list; for example, "2024-2025"
                    ' plus "2025-2026" becomes "2024-2025,2025-2026", which the Contains checks in
                    ' bgRenewal_DoWork rely on.
                    MDIParent1.lblLicenseFY.Text = MDIParent1.lblLicenseFY.Text & "," & LinceneFYChecked
                    LicenseFY = LicenseFY & "," & LinceneFYChecked
                    lnRenewalRequest.Visible = False

                Case "GalreRen e-TDS Professional", "GalreRen e-TDS Corporate"
                    ' The row is matched on encrypted TPCRN and Location, so both must encrypt to
                    ' the same values that were stored.
                    strSQL = "Update [LicenseProducts] Set ProductName=@ProductName Where TPCRN=@TPCRN And Location=@Location"
                    Dim cmdLicProd As New SqlCommand(strSQL, cnTPTDS)
                    cmdLicProd.Parameters.AddWithValue("@ProductName", If(EncryptString(strFileProductName), ""))
                    cmdLicProd.Parameters.AddWithValue("@TPCRN", If(EncryptString(LicenseTPCRN), ""))
                    cmdLicProd.Parameters.AddWithValue("@Location", If(EncryptString(strLicenseLocation), ""))
                    cmdLicProd.ExecuteNonQuery()
                    MsgBox("Dear Valued Client, Your " & MDIParent1.lblLicenseProduct.Text & " License for F.Y. " & LinceneFYChecked & " is done and activated")
                    ' Here the licence covers a single year, so the new year replaces the old one
                    ' instead of being appended.
                    MDIParent1.lblLicenseFY.Text = LinceneFYChecked
                    LicenseFY = LinceneFYChecked
                    lnRenewalRequest.Visible = False
            End Select

        End If
Err_Handler:
    End Sub

    Private Sub bgLicensing_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgLicensing.DoWork

    End Sub

    ''' <summary>
    ''' Sets the status label from LicenseType. A full licence hides the expiry labels. An expired
    ''' demo shows "Free Version" with expiry hidden for the standard edition, and "Demo Expired"
    ''' with expiry shown otherwise. Any other type shows "Free Version" or "Demo Version" with
    ''' expiry shown.
    ''' </summary>
    Private Sub bgLicensing_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgLicensing.RunWorkerCompleted
        If LicenseType = License_Type.LIC_VERSION Then
            MDIParent1.lblLicenseStatus.Text = "License Version"
            MDIParent1.lblExpire.Visible = False
            MDIParent1.lblExpiryDate.Visible = False
        ElseIf LicenseType = License_Type.DEMO_EXPIRED Then
            If blnETDSStandard = True Then
                MDIParent1.lblLicenseStatus.Text = "Free Version"

                MDIParent1.lblExpire.Visible = False
                MDIParent1.lblExpiryDate.Visible = False
            Else
                MDIParent1.lblLicenseStatus.Text = "Demo Expired"
                MDIParent1.lblExpire.Visible = True
                MDIParent1.lblExpiryDate.Visible = True

            End If
        Else
            If blnETDSStandard = True Then
                MDIParent1.lblLicenseStatus.Text = "Free Version"
            Else
                MDIParent1.lblLicenseStatus.Text = "Demo Version"
            End If
            MDIParent1.lblExpire.Visible = True
            MDIParent1.lblExpiryDate.Visible = True

        End If

        bgLicensing.Dispose()

        If LicenseProduct.ToString <> "" Then
            ' The product label text chosen here is what bgRenewal_RunWorkerCompleted selects on,
            ' so these strings and its Case strings must change together. An unknown product shows
            ' a demo TPCRN.
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MDIParent1.lblLicenseProduct.Text = "GalreRen e-TDS"
                    MDIParent1.lblTPCRN.Text = "TPCRN : " & LicenseTPCRN
                Case License_Product.ETDS_PROFESSIONAL
                    MDIParent1.lblLicenseProduct.Text = "GalreRen e-TDS Professional"
                    MDIParent1.lblTPCRN.Text = "TPCRN : " & LicenseTPCRN
                Case License_Product.ETDS_CORPORATE
                    MDIParent1.lblLicenseProduct.Text = "GalreRen e-TDS Corporate"
                    MDIParent1.lblTPCRN.Text = "TPCRN : " & LicenseTPCRN
                Case Else
                    MDIParent1.lblLicenseProduct.Text = "Not Available"
                    MDIParent1.lblTPCRN.Text = "TPCRN : Demo"
            End Select
        End If
    End Sub

    Private Sub bgUpdate_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgUpdate.DoWork
        ' The update check runs only when blnUpdateSW is True, and it runs on the worker thread,
        ' not the UI thread.
        If blnUpdateSW = True Then
            clsAutoUpdate.CheckForUpdate()
        End If
    End Sub

End Class
