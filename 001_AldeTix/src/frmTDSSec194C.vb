' A Windows form that signs files with a certificate chosen from the current user's personal
' store. On load, the signatory combo box is bound to the list from
' TDSSDSec195.GetCertificateList. Choosing an entry looks up the matching certificate by
' thumbprint and keeps it in SignatoryCertificate. Three radio buttons pick the mode (sign an XML
' file, register, or sign a zip) and show or move the group boxes to match. The generate button
' then hands the text fields and the stored certificate to the matching TDSSDSec195 method, so a
' certificate must be chosen first or Nothing is passed.
Imports System.Security.Cryptography.X509Certificates

Public Class frmTDSSec194C

    ''' <summary>
    ''' Set only by the combo selection handler, which first resets it to Nothing on every change.
    ''' </summary>
    Private Property SignatoryCertificate As X509Certificate2

    Private Sub radUploadXML_CheckedChanged(sender As Object, e As EventArgs) Handles radUploadXML.CheckedChanged
        If radUploadXML.Checked = True Then
            grpUploadXML.Visible = True
            grpRegister.Visible = False
            grpUploadZip.Visible = False
            grpSignatory.Top = 136
        End If
    End Sub

    Private Sub radRegister_CheckedChanged(sender As Object, e As EventArgs) Handles radRegister.CheckedChanged
        If radRegister.Checked = True Then
            grpUploadXML.Visible = False
            grpRegister.Visible = True

            grpRegister.Top = 72
            grpUploadZip.Visible = False
            grpSignatory.Top = 136
        End If
    End Sub

    Private Sub radUploadZip_CheckedChanged(sender As Object, e As EventArgs) Handles radUploadZip.CheckedChanged
        If radUploadZip.Checked = True Then
            grpUploadXML.Visible = False
            grpRegister.Visible = True

            ' In zip mode the register group stays visible but drops to 136, the zip group shows
            ' beside it, and the signatory group moves down to 201 below both.
            grpRegister.Top = 136
            grpUploadZip.Visible = True
            grpSignatory.Top = 201

        End If
    End Sub

    Private Sub btnBrowseZip_Click(sender As Object, e As EventArgs) Handles btnBrowseZip.Click
        Dim SelectFile As New OpenFileDialog
        SelectFile.Filter = "Form Zip File(*.zip) | *.zip"
        SelectFile.Title = "Select Form Zip File"

        If SelectFile.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        txtZipPath.Text = SelectFile.FileName
    End Sub

    Private Sub btnBrowseXML_Click(sender As Object, e As EventArgs) Handles btnBrowseXML.Click
        Dim SelectFile As New OpenFileDialog
        SelectFile.Filter = "ITR XML File(*.xml) | *.xml"
        SelectFile.Title = "Select ITR XML File"

        If SelectFile.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        txtXmlPath.Text = SelectFile.FileName

    End Sub

    Private Sub cboSignatoryName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSignatoryName.SelectedIndexChanged
        SignatoryCertificate = Nothing
        If cboSignatoryName.SelectedIndex >= 0 Then
            ' The Using block closes the store when the lookup ends.
            Using store As New X509Store(StoreName.My, StoreLocation.CurrentUser)
            store.Open(OpenFlags.ReadOnly) ' Open the store in read-only mode

            Dim SelectedCertificate As AldeTix.TDSSDModule.CertificateItem
            SelectedCertificate = TryCast(cboSignatoryName.SelectedItem, AldeTix.TDSSDModule.CertificateItem)
            ' With validOnly set to True, Find returns only certificates whose chain validates, so
            ' an expired or untrusted certificate leaves SignatoryCertificate as Nothing.
            Dim FoundCertificate As X509Certificate2Collection = store.Certificates.Find(X509FindType.FindByThumbprint, SelectedCertificate.CertificateThumbprint, True)
            If FoundCertificate.Count > 0 Then

                ' If more than one certificate matches, the first is used.
                SignatoryCertificate = FoundCertificate.Item(0)
            End If
            End Using

        End If
    End Sub

    Private Sub btnGenerateSignatureFile_Click(sender As Object, e As EventArgs) Handles btnGenerateSignatureFile.Click
        ' If none of the three radio buttons is checked, the click does nothing.
        If radUploadXML.Checked Then
            TDSSDSec195.SignITRXmlFile(txtXmlPath.Text, SignatoryCertificate)
        ElseIf radRegister.Checked Then
            TDSSDSec195.GenerateUniqueSignatureFile(txtUserId.Text, txtDscPAN.Text, SignatoryCertificate, "")
        ElseIf radUploadZip.Checked Then
            TDSSDSec195.SignZipFile(txtUserId.Text, txtDscPAN.Text, txtZipPath.Text, SignatoryCertificate, "")
        End If
    End Sub
    Private Sub LoadSignatoryName()
        Try
            cboSignatoryName.Items.Clear()
            Dim SDCertificateList As New List(Of AldeTix.TDSSDModule.CertificateItem)

            ' DoEvents lets the form process pending messages and repaint around the certificate
            ' lookup.
            Windows.Forms.Application.DoEvents()
            SDCertificateList = TDSSDSec195.GetCertificateList("")
            Windows.Forms.Application.DoEvents()

            cboSignatoryName.DataSource = SDCertificateList
            cboSignatoryName.DisplayMember = "SignatoryName"
            cboSignatoryName.ValueMember = "CertificateThumbprint"
            ' Binding can select the first item, so the index is reset to -1; the change handler
            ' then sees no selection and leaves SignatoryCertificate as Nothing.
            cboSignatoryName.SelectedIndex = -1

        Catch ex As Exception
            MessageBox.Show("Error at LoadSignatoryName :" & ex.Message)
        End Try
    End Sub
    Private Sub frmTDSSec194C_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadSignatoryName()
    End Sub

    Private Sub chkUsePAN_CheckedChanged(sender As Object, e As EventArgs) Handles chkUsePAN.CheckedChanged
        If chkUsePAN.Checked = True Then
            ' The user ID is copied from the default instance of frmAssesseeIndex: its PAN box
            ' when checked, its TAN box otherwise.
            txtUserId.Text = My.Forms.frmAssesseeIndex.txtPAN.Text

        Else
            txtUserId.Text = My.Forms.frmAssesseeIndex.txtTAN.Text

        End If
    End Sub

End Class
