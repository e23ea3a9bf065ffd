' Shows and manages the product license on this machine. On load it fills its fields from shared
' license globals and application settings, then lists RegistrationDetails rows in a grid,
' decrypting each stored license key with that row's own site key. Buttons start online activation
' through clsLicenseDtls, surrender a license through RegistrationApi and remove the matching
' local row, import a JSON license file, or wipe the local license tables. Importing decrypts the
' file, copies its fields into the controls and into shared globals such as LicenseFY,
' LicenseLocation and LicenseType, then updates or inserts the RegistrationDetails row keyed by
' user ID, location and site key.
Imports System.IO
Imports CISPLLicense

Public Class frmRegistrationNew
    ''' <summary>
    ''' Backing field for DefInstance. It holds the one live form instance and is replaced whenever
    ''' the current instance has been disposed.
    ''' </summary>
    Private Shared m_FormDefInstance As frmRegistrationNew
    ''' <summary>
    ''' True only while DefInstance is running the constructor of a new instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Site key bound to this server, read once in the Load handler. Import later writes it to the
    ''' registered site key, so it must be set before import runs.
    ''' </summary>
    Dim strServerBondSiteKey As String
    ''' <summary>
    ''' Takes the first four characters of the first FY item in the Assessee Index combo when the
    ''' form instance is created, so that combo must already have items by then.
    ''' </summary>
    Dim strProductFY As String = Strings.Left(frmAssesseeIndex.cboFY.Items(0).ToString(), 4)

    Public Shared Property DefInstance() As frmRegistrationNew
        Get
            ' Checking IsDisposed as well as Nothing means a closed form is rebuilt on the next
            ' access instead of returning a disposed object.
            If m_FormDefInstance Is Nothing OrElse m_FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_FormDefInstance = New frmRegistrationNew
                m_InitializingDefInstance = False
            End If
            DefInstance = m_FormDefInstance
        End Get
        Set(ByVal Value As frmRegistrationNew)
            m_FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' Doubles each apostrophe so a value can sit inside a single-quoted literal. For example,
    ''' O'Neil becomes O''Neil. Every SQL statement and DataTable.Select filter below wraps user and
    ''' license values with this.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub frmRegistrationNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' KeyPreview lets the form see key events before the focused control does.
        Me.KeyPreview = True
        TextBackColor(Panel1)
        TextBackColor(GroupBox1)
        TextBackColor(GroupBox2)
        TextBackColor(Me)
        txtLicenseComputer.Text = Environment.MachineName
        ' Cached here for the import handler, which reuses this value instead of calling the
        ' library again.
        strServerBondSiteKey = LicenseKey.GetServerBoundSiteKey()

        ' With no stored user ID the box is made editable so one can be typed. Otherwise it shows
        ' the stored ID and keeps its designer read-only state.
        If LicenseUserId <> "" Then
            txtRegisteredUserID.Text = LicenseUserId
        Else
            txtRegisteredUserID.ReadOnly = False
        End If
        txtTPCRN.Text = LicenseTPCRN
        txtRegisteredSiteKey.Text = LicenseSiteKey

        txtLicenseProductName.Text = LicenseProductName
        txtLicenseFY.Text = LicenseFY
        txtLicenseLocation.Text = LicenseLocation
        ' Uses the ServerPCName row's KeyValue from the first settings table when the row exists.
        ' Otherwise it falls back to this computer's name in upper case. The import handler
        ' repeats the same lookup.
        If dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'").Length > 0 Then
            txtServerPCName.Text = dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'")(0)("KeyValue")
        Else
            txtServerPCName.Text = UCase(SystemInformation.ComputerName)
        End If
        txtLocation.Text = LicenseLocation
        txtSiteKey.Text = LicenseKey.GetServerBoundSiteKey()
        txtPassword.Text = LicensePWD

        ' Places GroupBox2 exactly over GroupBox3 by copying its location and size.
        GroupBox2.Location = GroupBox3.Location
        GroupBox2.Size = GroupBox3.Size
        If txtLicenseProductName.Text = "TaxPro e-TDS Corporate" Then
            lblMax.Visible = True
        End If
        ' A positive limit replaces the label text with the maximum entry count. For example, a
        ' limit of 500 shows "Max Entry Allowed 500".
        If lnMaxNumberOfTransactionSupportInETDSCorporate > 0 Then
            lblMax.Text = "Max Entry Allowed " & lnMaxNumberOfTransactionSupportInETDSCorporate.ToString()
        End If

        loadLicenseProductDetails()
        Me.Text = My.Application.Info.Title
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnActivateLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivateLicense.Click
        Dim blNewVer As Boolean
        ' blNewVer is True only when a ServerType setting exists and its value equals
        ' "CloudServer". In every other case it stays False.
        If dsApplicationSetting.Tables(0).Select("KeyName ='ServerType'").Length > 0 Then
            If dsApplicationSetting.Tables(0).Select("KeyName ='ServerType'")(0)("KeyValue") = "CloudServer" Then
                blNewVer = True
            End If
        End If

        Dim spl As New clsLicenseDtls
        ' Passes the server-bound site key, location, server and computer names from the text
        ' boxes along with the typed credentials. The activation work itself happens inside
        ' clsLicenseDtls.
        spl.CheckOnlineLicense(txtRegisteredUserID.Text, txtPassword.Text, txtSiteKey.Text, txtLocation.Text, txtServerPCName.Text, txtLicenseComputer.Text, True, blNewVer, False)


    End Sub
    Private Sub btnSurrenderLicense_Click(sender As Object, e As EventArgs) Handles btnSurrenderLicense.Click
        Cursor = Cursors.WaitCursor
        Try
            ' Cursor has to be reset here because Exit Sub skips the reset at the end of the
            ' method.
            If String.IsNullOrEmpty(txtPassword.Text) Then
                MsgBox("Please enter valid password")
                Cursor = Cursors.Default
                Exit Sub
            End If
            Dim objResp As TxnResp

            objResp = RegistrationApi.SurrenderLicense(txtRegisteredUserID.Text, txtPassword.Text, ApiProductName, txtRegisteredSiteKey.Text, txtLicenseLocation.Text)
            ' The local row is deleted only after the API reports success. On failure the API's
            ' error code and outcome text are shown and the row stays.
            If objResp.isSuccess Then
                Dim strSql = "Delete From RegistrationDetails Where UserID='" & SqlText(txtRegisteredUserID.Text) & "' And Location ='" & SqlText(txtLicenseLocation.Text) & "' And SiteKey ='" & SqlText(txtRegisteredSiteKey.Text) & "'"
                RunSql(strSql)
                MsgBox("License Surrendered Successfully")
            Else
                MsgBox(objResp.ErrorCode & " - " & objResp.txnOutCome)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Runs after the Catch as well, because the handler swallows the exception.
        Cursor = Cursors.Default
    End Sub
    Private Sub btnResetPassword_Click(sender As Object, e As EventArgs) Handles btnResetPassword.Click
        System.Diagnostics.Process.Start("https://crm.example/CRM/CrmResetPassword?UserID=" & txtRegisteredUserID.Text)
    End Sub
    Private Sub btnImportLicense_Click(sender As Object, e As EventArgs) Handles btnImportLicense.Click
        Try
            ' Both the FY selection and the password must be present before the file dialog opens.
            ' The FY is needed later for the status comparison.
            If frmAssesseeIndex.cboFY.Text = "" Then
                ShowErrorMessage("Plase select FY in Assessee Index.")
                Exit Sub
            End If
            If txtPassword.Text = "" Then
                ShowErrorMessage("Please enter Password.")
                Exit Sub
            End If
            Dim strServerPCName As String
            If dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'").Length > 0 Then
                strServerPCName = dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'")(0)("KeyValue")
            Else
                strServerPCName = UCase(SystemInformation.ComputerName)
            End If
            Me.Cursor = Cursors.WaitCursor
            ' The whole table is loaded up front. The DataTable.Select near the end filters it in
            ' memory to choose between update and insert.
            Dim strSql = "Select * from RegistrationDetails"
            Dim dt As DataTable = GetTable(strSql)
            Dim OFD As New OpenFileDialog
            OFD.Filter = "All Files (*.json)|*.json"

            Dim dr As DialogResult
            dr = OFD.ShowDialog()
            If dr = Windows.Forms.DialogResult.Cancel Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Dim ORd As New RegistrationDetails
            ORd = Newtonsoft.Json.JsonConvert.DeserializeObject(Of RegistrationDetails)(IO.File.ReadAllText(OFD.FileName))
            ' Continues only when the file deserialised and carries an encrypted license string.
            ' Otherwise nothing changes and no message appears.
            If Not IsNothing(ORd) And Not String.IsNullOrEmpty(ORd.EncLicDetail) Then
                Dim strBySiteKEy As String
                strBySiteKEy = strServerBondSiteKey

                ' Drops the first three characters of the stored string and decrypts the rest with
                ' the site key shown on the form. The result is JSON for LicenseDetailsV2.
                ' loadLicenseProductDetails reads stored keys the same way.
                Dim Obj = Newtonsoft.Json.JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(ORd.EncLicDetail.Substring(3), txtSiteKey.Text))
                Dim blIsFYChanged As Boolean = False
                If Not IsNothing(Obj) Then
                    txtRegisteredUserID.Text = ORd.UserId
                    LicenseUserId = ORd.UserId
                    txtRegisteredSiteKey.Text = strBySiteKEy


                    txtTPCRN.Text = LicenseTPCRN

                    LicenseSiteKey = txtRegisteredSiteKey.Text


                    txtLicenseProductName.Text = Obj.PN
                    txtLicenseFY.Text = Obj.Ver
                    ' Sets LicenseAY only when Ver is longer than five characters. For example,
                    ' Ver "2024-25" gives "2024".
                    If Obj.Ver.Length > 5 Then LicenseAY = Obj.Ver.Substring(0, 4)


                    If LicenseFY <> Obj.Ver Then
                        blIsFYChanged = True
                    End If

                    LicenseFY = Obj.Ver

                    txtLicenseLocation.Text = Obj.LO
                    LicenseLocation = Obj.LO
                    If Obj.IsLicenseBlocked = True Then
                        chkIsLicenseBlocked.Checked = True
                        IsLicenseBlocked = True
                    Else
                        chkIsLicenseBlocked.Checked = False
                        IsLicenseBlocked = False
                    End If
                    If Obj.IsMultiuser = True Then
                        chkMultiuser.Checked = True
                    Else
                        chkMultiuser.Checked = False
                    End If

                    ' Compares the first four characters of the license FY and the selected FY as
                    ' strings, which orders four-digit years correctly. For example, a license
                    ' "2024-25" with "2023-24" selected gives "2024" >= "2023", so the status is
                    ' Active. A blocked license never reaches this branch.
                    If txtLicenseFY.Text.Substring(0, 4) >= frmAssesseeIndex.cboFY.Text.Substring(0, 4) And IsLicenseBlocked <> True Then

                        txtLicenseStatus.Text = "Active"

                        If txtLicenseProductName.Text = "TaxPro e-TDS Standard" Then
                            LicenseType = License_Type.LIC_VERSION
                        ElseIf txtLicenseProductName.Text = "TaxPro e-TDS Corporate" Then
                            LicenseType = License_Type.LIC_VERSION
                        ElseIf txtLicenseProductName.Text = "TaxPro e-TDS Professional" Then
                            LicenseType = License_Type.LIC_VERSION
                        End If
                    ElseIf txtLicenseFY.Text.Substring(0, 4) = CStr(Val(frmAssesseeIndex.cboFY.Text) - 1) And IsLicenseBlocked <> True Then

                        txtLicenseStatus.Text = "Active"
                        If txtLicenseProductName.Text = "TaxPro e-TDS Professional" Then
                            LicenseType = License_Type.LIC_VERSION
                        ElseIf txtLicenseProductName.Text = "TaxPro e-TDS Corporate" Then
                            LicenseType = License_Type.LIC_VERSION
                        ElseIf txtLicenseProductName.Text = "TaxPro e-TDS Standard" Then
                            LicenseType = License_Type.LIC_VERSION
                        Else
                            LicenseType = License_Type.DEMO_EXPIRED
                        End If

                    Else
                        ' Older or blocked licenses land here and are marked Demo.
                        txtLicenseStatus.Text = "Demo"
                        LicenseType = License_Type.DEMO_ACTIVE
                    End If

                    txtServerPCName.Text = strServerPCName
                    txtLicenseComputer.Text = Environment.MachineName
                    LicenseSiteKeyComputerName = Environment.MachineName
                    txtSiteKey.Text = strBySiteKEy

                    txtLocation.Text = Obj.LO

                    ' Looks for an existing row with the same user ID, location and site key. A
                    ' match only refreshes computer names, license key and flags, so the stored
                    ' password and TPCRN are kept. Otherwise a new row is inserted with all of
                    ' them. IIf turns the flags into 1 or 0.
                    If dt.Select("UserID ='" & SqlText(txtRegisteredUserID.Text) & "' And Location='" & SqlText(LicenseLocation) & "' And SiteKey='" & SqlText(LicenseSiteKey) & "'").Length > 0 Then
                        strSql = "Update RegistrationDetails Set LicenseComputerName ='" & SqlText(strServerPCName) & "', SiteKeyComputerName='" & SqlText(Environment.MachineName) & "', LicenseKey='" & SqlText(ORd.EncLicDetail) & "', BlockLicense=" & IIf(Obj.IsLicenseBlocked = True, 1, 0) & ", IsMultiuser =" & IIf(Obj.IsMultiuser = True, 1, 0) & " Where UserID ='" & SqlText(txtRegisteredUserID.Text) & "' And Location='" & SqlText(LicenseLocation) & "' And SiteKey='" & SqlText(LicenseSiteKey) & "'"
                    Else
                        strSql = "Insert into RegistrationDetails(UserID,Location,Password,LicenseComputerName,SiteKeyComputerName,TPCRN,SiteKey,LicenseKey,BlockLicense,IsMultiuser) " & "Values ('" & SqlText(txtRegisteredUserID.Text) & "','" & SqlText(LicenseLocation) & "','" & SqlText(txtPassword.Text) & "','" & SqlText(strServerPCName) & "','" & SqlText(Environment.MachineName) & "','" & SqlText(LicenseTPCRN) & "','" & SqlText(strBySiteKEy) & "','" & SqlText(ORd.EncLicDetail) & "'," & IIf(Obj.IsLicenseBlocked = True, 1, 0) & "," & IIf(Obj.IsMultiuser = True, 1, 0) & ")"
                    End If
                    RunSql(strSql)
                    Me.Cursor = Cursors.WaitCursor
                    MsgBox("License File Imported Successfully")
                End If

            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Dim ss As String = ex.Message
            ShowMessage(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Resets the grid to one row, then walks every RegistrationDetails row. Cells are filled only
    ''' for rows whose UserID matches LicenseUserId, so rows of other users leave blank grid rows at
    ''' their index.
    ''' </summary>
    Private Sub loadLicenseProductDetails()
        Dim strSql = "Select * from RegistrationDetails"

        Dim dt As DataTable = GetTable(strSql)

        sprLicenseProduct_Sheet1.RowCount = 0
        sprLicenseProduct_Sheet1.RowCount = 1
        Dim dsRow As DataRow
        For i As Int16 = 0 To dt.Rows.Count - 1
            dsRow = dt.Rows(i)

            Dim Obj = Newtonsoft.Json.JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(dsRow("LicenseKey").ToString().Substring(3), dsRow("SiteKey").ToString()))


            ' Keeps one spare row past the current index. With two table rows, the count goes 1 to
            ' 2 at i=0 and 2 to 3 at i=1, leaving an empty last row.
            If i >= sprLicenseProduct_Sheet1.RowCount - 1 Then
                sprLicenseProduct_Sheet1.RowCount += 1
            End If

            If dt.Rows(i)("UserID").ToString() = LicenseUserId Then
                sprLicenseProduct_Sheet1.Cells(i, 0).Text = dt.Rows(i)("UserID").ToString()
                sprLicenseProduct_Sheet1.Cells(i, 1).Text = Obj.LO
                sprLicenseProduct_Sheet1.Cells(i, 2).Text = Obj.PN
                sprLicenseProduct_Sheet1.Cells(i, 3).Text = dsRow("LicenseKey").ToString()
                sprLicenseProduct_Sheet1.Cells(i, 4).Text = dsRow("SiteKey").ToString()
            End If

            ' The blocked box is ticked if any row's license is blocked, whatever its user, and it
            ' is never cleared here.
            If Obj.IsLicenseBlocked = True Then
                chkIsLicenseBlocked.Checked = Obj.IsLicenseBlocked
            End If

            ' A multiuser license for the current user collapses the grid to that single row at
            ' index 0. Later loop passes can still grow the row count again.
            If Obj.IsMultiuser = True And dt.Rows(i)("UserID").ToString() = LicenseUserId Then
                sprLicenseProduct_Sheet1.RowCount = 0
                sprLicenseProduct_Sheet1.RowCount = 1
                chkMultiuser.Checked = Obj.IsMultiuser
                sprLicenseProduct_Sheet1.Cells(0, 0).Text = dt.Rows(i)("UserID").ToString()
                sprLicenseProduct_Sheet1.Cells(0, 1).Text = Obj.LO
                sprLicenseProduct_Sheet1.Cells(0, 2).Text = Obj.PN
                sprLicenseProduct_Sheet1.Cells(0, 3).Text = dsRow("LicenseKey").ToString()
                sprLicenseProduct_Sheet1.Cells(0, 4).Text = dsRow("SiteKey").ToString()
            End If
        Next
    End Sub
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' Clears RegistrationDetails, LicenseDetails and LicenseProducts after a Yes answer.
        ' lblDel_Click performs the same three deletes.
        If ShowDialogMSG("Are you sure want to delete License detsils.") = Windows.Forms.DialogResult.Yes Then
            Dim strSql As String = "Delete from RegistrationDetails"
            Call RunSql(strSql)
            strSql = "Delete from LicenseDetails"
            Call RunSql(strSql)
            strSql = "Delete FROM LicenseProducts"
            Call RunSql(strSql)
            ShowMessage("Data Deleted Successful..")
        End If
    End Sub

    Private Sub chkShowPwd_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowPwd.CheckedChanged
        If chkShowPwd.Checked Then
            ' ChrW(0) as PasswordChar turns masking off so the password shows as typed.
            txtPassword.PasswordChar = ChrW(0)
        Else
            txtPassword.PasswordChar = "*"
        End If

    End Sub

    Private Sub frmRegistrationNew_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub lblDel_Click(sender As Object, e As EventArgs) Handles lblDel.Click
        ' Same confirmation and three-table wipe as btnDelete_Click.
        If ShowDialogMSG("Are you sure want to delete License detsils.") = Windows.Forms.DialogResult.Yes Then
            Dim strSql As String = "Delete from RegistrationDetails"
            Call RunSql(strSql)
            strSql = "Delete from LicenseDetails"
            Call RunSql(strSql)
            strSql = "Delete FROM LicenseProducts"
            Call RunSql(strSql)
            ShowMessage("Data Deleted Successful..")
        End If
    End Sub
End Class
