' Fills an About dialog on load, picking the product label from the licence state in TaxPro_TDS
' and then showing the version, vendor text, program folder, licence ID, site key and a licence
' status copied from MDIParent1's labels. Most other handlers pass a URL or folder to explorer
' through Shell under On Error Resume Next, so a failed launch passes without notice. The database
' link queries SQL Server or MySQL for data file locations and toggles a group box, and the Browse
' button later reuses the first path that link filled in. A helper can extract an update archive
' into the startup folder and swap files with File.Replace.
Imports System.Data.SqlClient
Imports System.Xml
Imports System.IO

Public NotInheritable Class frmAboutBox

    ''' <summary>
    ''' With On Error GoTo, any failure skips the rest of the label setup and shows a single
    ''' message, while labels already set keep their new text.
    ''' </summary>
    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo ErrorHandler
        Dim ApplicationTitle As String
        ' An empty assembly title falls back to the assembly name without extension; the result
        ' feeds both the window caption and the description text.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", ApplicationTitle)

        ' A licensed version takes its product from the single LicenseProduct value, and any value
        ' outside the three cases leaves the label at its designer text.
        If (TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.LIC_VERSION) Then
            Select Case TaxPro_TDS.LicenseProduct
                Case TaxPro_TDS.License_Product.ETDS_CORPORATE
                    ' In every branch the only difference blnClient makes is the " - Client"
                    ' suffix.
                    If TaxPro_TDS.blnClient = True Then
                        lblProductName.Text = "TaxPro e-TDS Corporate (F.Y. 2023-2024) - Client"
                    Else
                        lblProductName.Text = "TaxPro e-TDS Corporate (F.Y. 2023-2024)"
                    End If
                Case TaxPro_TDS.License_Product.ETDS_PROFESSIONAL
                    If TaxPro_TDS.blnClient = True Then
                        lblProductName.Text = "TaxPro e-TDS Professional (F.Y. 2023-2024) - Client"
                    Else
                        lblProductName.Text = "TaxPro e-TDS Professional (F.Y. 2023-2024)"
                    End If
                Case TaxPro_TDS.License_Product.ETDS_STANDARD
                    If TaxPro_TDS.blnClient = True Then
                        lblProductName.Text = "TaxPro e-TDS (F.Y. 2023-2024) - Client"
                    Else
                        lblProductName.Text = "TaxPro e-TDS (F.Y. 2023-2024)"
                    End If

            End Select
        Else
            ' These three flags are tested by separate Ifs rather than ElseIf, so when more than
            ' one is True the last wins: Corporate overrides Professional, which overrides
            ' Standard. If none is True, the label keeps its designer text.
            If TaxPro_TDS.blnETDSStandard = True Then

                If TaxPro_TDS.blnClient = True Then
                    lblProductName.Text = "TaxPro e-TDS (F.Y. 2023-2024) - Client"
                Else
                    lblProductName.Text = "TaxPro e-TDS (F.Y. 2023-2024)"
                End If
            End If
            If TaxPro_TDS.blnETDSProfessional = True Then

                If TaxPro_TDS.blnClient = True Then
                    lblProductName.Text = "TaxPro e-TDS Professional (F.Y. 2023-2024) - Client"
                Else
                    lblProductName.Text = "TaxPro e-TDS Professional (F.Y. 2023-2024)"
                End If
            End If
            If TaxPro_TDS.blnETDSCorporate = True Then
                If TaxPro_TDS.blnClient = True Then
                    lblProductName.Text = "TaxPro e-TDS Corporate (F.Y. 2023-2024) - Client"
                Else
                    lblProductName.Text = "TaxPro e-TDS Corporate (F.Y. 2023-2024)"
                End If
            End If

        End If
        lblProductVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        lblDescription.Text = " " + ApplicationTitle + " is developed and distributed by" & vbCrLf & _
            "  Example Vendor Company" & vbCrLf & _
            "  'Vendor House', Sample Road near Sample Park, " & vbCrLf & _
            "  Sample City - 000000" & vbCrLf & _
            "  Ph: (000) 5550100, 000- 5550101 " & vbCrLf & _
            "  Fax: (000) 5550199" & vbCrLf & _
            "  Email : sales@vendor.example, support@vendor.example" & vbCrLf & _
            "  All rights are reserved."
        ' The activation button is shown for every licence type, client or not.
        butActivateProduct.Visible = True
        lblProgramPath.Text = Application.StartupPath
        ' Only the TPCRN part is trimmed, so a non-empty TPCRN is followed by exactly one space:
        ' "ABC" and "U1" give "ABC U1", while an empty TPCRN leaves just "U1".
        lblTPCRN.Text = Trim(TaxPro_TDS.LicenseTPCRN & " ") & TaxPro_TDS.LicenseUserId
        ' The settings table is filtered twice by the machine name, once to test for a row and
        ' once to read KeyValue from the first match; with no match, the site key label is left as
        ' designed.
        If TaxPro_TDS.dsApplicationSetting.Tables(0).Select("KeyName ='" & SystemInformation.ComputerName & "'").Length > 0 Then
            lblSiteKey.Text = TaxPro_TDS.dsApplicationSetting.Tables(0).Select("KeyName ='" & SystemInformation.ComputerName & "'")(0)("KeyValue")

        End If

        ' The status text is read from MDIParent1's labels, so it shows whatever that form last
        ' displayed. Only licensed versions append the financial-year label.
        If TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.LIC_VERSION Then
            lblLicenseType.Text = MDIParent1.lblLicenseStatus.Text & " - F.Y. " & MDIParent1.lblLicenseFY.Text
        Else
            lblLicenseType.Text = MDIParent1.lblLicenseStatus.Text
        End If
        btnOk.Focus()
        ' The Browse button stays hidden for client installs; it opens the folder taken from the
        ' database path that the database link fills in.
        If TaxPro_TDS.blnClient = False Then
            btnBrowse.Visible = True
        End If

        Exit Sub
ErrorHandler:
        MsgBox("Error at AboutBox1_Load" & vbNewLine & Err.Description, vbInformation)
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so nothing in this class wires it up; btnOk_Click is the
    ''' one that closes the form.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub lblDatabasePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub picFaceBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picFaceBook.Click
        ' Resume Next swallows any error from Shell, for example when explorer cannot be started.
        On Error Resume Next
        Shell("explorer https://www.facebook.com/examplevendor", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub piCTwiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles piCTwiter.Click

    End Sub

    Private Sub picGTalk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picGTalk.Click
        On Error Resume Next
        Shell("explorer   https://plus.google.com/000000000000000000000/posts?hl=en", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lnkCompanyProfile_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCompanyProfile.LinkClicked
        On Error Resume Next
        Shell("explorer http://www.vendor.example/Docs/Company%20Profile.ppsx", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub lnkWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        On Error Resume Next
        Shell("explorer https://products.vendor.example/", AppWinStyle.MaximizedFocus)

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the registration form closes, so BringToFront runs only after that,
    ''' against the already closed default instance.
    ''' </summary>
    Private Sub butActivateProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butActivateProduct.Click
        On Error GoTo ErrorHandler
        frmRegistrationNew.ShowDialog()
        frmRegistrationNew.BringToFront()

        Exit Sub
ErrorHandler:
        MsgBox("Error at AboutBox - butActivateProduct_Click", vbInformation)
    End Sub

    ''' <summary>
    ''' Each click reruns the query, even when the click only hides the group again.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        On Error GoTo ErrorHandler

        Dim strQuery As String
        If TaxPro_TDS.blnIsMySql = False Then
            Dim comCheck As New SqlClient.SqlCommand
            Dim drCheck As SqlDataReader
            ' Runs before the command is built on the shared TaxPro_TDS.cnTPTDS connection.
            DataGateway.CheckDatabaseConnection()

            ' sys.database_files returns one row per file of the current database, typically data
            ' and log. Only the first two rows go into slots 1 and 2, and any further rows are
            ' counted but not shown.
            strQuery = "SELECT * FROM sys.database_files"
            comCheck = New SqlCommand(strQuery, TaxPro_TDS.cnTPTDS)
            drCheck = comCheck.ExecuteReader
            Dim intCount As Int16 = 0
            While drCheck.Read()
                If intCount = 0 Then
                    lblDatabaseName1.Text = drCheck("name")
                    lblDBPath1.Text = drCheck("physical_name")
                End If
                If intCount = 1 Then
                    lblDatabaseName2.Text = drCheck("name")
                    lblDBPath2.Text = drCheck("physical_name")
                End If
                intCount += 1

            End While
            ' An error while reading jumps to the handler before this Close, leaving the reader
            ' open.
            drCheck.Close()
        Else

            ' @@datadir yields one row, so only lblDBPath1 is filled on MySQL and the
            ' database-name labels keep their previous text.
            strQuery = "select @@datadir as physical_Name;"

            Dim drReader As MySql.Data.MySqlClient.MySqlDataReader
            drReader = Connect.GetReaderMysql(strQuery)
            Dim intRecordsCount As Int16 = 0
            While drReader.Read()

                If intRecordsCount = 0 Then
                    lblDBPath1.Text = drReader("physical_name")
                End If
                If intRecordsCount = 1 Then
                    lblDBPath2.Text = drReader("physical_name")
                End If
                intRecordsCount += 1
            End While
            drReader.Close()

        End If

        ' Visibility flips only after the query succeeds; on an error the group stays as it was.
        grpDBInfo.Visible = Not grpDBInfo.Visible
        Exit Sub
ErrorHandler:
        MsgBox("Error at AboutBox - LinkLabel1_LinkClicked", vbInformation)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        On Error Resume Next
        ' Removing "\TaxProTDS.mdf" turns the first data file path into its folder. A path with
        ' another file name, such as the MySQL data directory, passes through unchanged, and
        ' before the database link is clicked the label still holds its designer text.
        Shell("explorer " & lblDBPath1.Text.Replace("\TaxProTDS.mdf", ""), AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' The check applies only when password security is on and the user is not Admin. "No" or an
    ''' empty permission shows the message and returns, while "Yes", "Read Only" or any other value
    ''' falls through with no further action.
    ''' </summary>
    Private Sub btnLicenseProductDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TaxPro_TDS.blnEnablePasswordSecurity = True And TaxPro_TDS.strAccessLevel <> "Admin" Then
            Dim strOption3 As String = ""
            strOption3 = TaxPro_TDS.GetModulePermission("License Product Details")
            If strOption3 = "Yes" Then

            ElseIf strOption3 = "No" Then
                MsgBox("You don't have permission for License Product Details. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strOption3 = "" Then
                MsgBox("You don't have permission for License Product Details. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            ElseIf strOption3 = "Read Only" Then

            Else

            End If
        Else

        End If
    End Sub


    Private Sub lblProgramPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProgramPath.Click
        On Error Resume Next
        ' Opens the startup folder shown in the label, with errors ignored.
        Shell("explorer " & lblProgramPath.Text, AppWinStyle.MaximizedFocus)


    End Sub

    Private Sub btnUpdateGSTIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Sends the licence ID text and the given GSTIN to the service client. The returned XmlNode is
    ''' never inspected, so only a thrown error becomes visible, as a message box.
    ''' </summary>
    Private Sub UpdateGSTINInTaxPro(ByVal strGSTIN As String)

        On Error GoTo ErrorHandler
        Dim updClient As New UpdateGSTIN.GetLicenseFile()
        Dim value As XmlNode = updClient.UpdateGSTIN(lblTPCRN.Text, strGSTIN)


        Exit Sub
ErrorHandler:
        MsgBox(Err.Description)

    End Sub

    Private Sub ChkNewLicense_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lblUpdateSetup_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblUpdateSetup.LinkClicked

        ' This handler has no error trap, so a failure in Shell propagates out of the event
        ' handler.
        Shell("explorer https://products.vendor.example/downloads/TaxPro%20e-TDS.rar", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lblUpdateFile_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblUpdateFile.LinkClicked
        ' The instructions are shown before the browser opens, and they name the program folder as
        ' the place to extract the update.
        TaxPro_TDS.ShowMessage("Dear User," & vbNewLine & "After Download the Update files please close the software and copy/paste this files in the folder (" & lblProgramPath.Text & " ) and extract it for update the software")

        Shell("explorer https://products.vendor.example/Updates/TaxProTDSUpdate.zip", AppWinStyle.MaximizedFocus)
        ' The clsDownload instance is created but not used afterwards in this method.
        Dim objDownload As New clsDownload


    End Sub
    ''' <summary>
    ''' The archive is extracted into the startup folder only if it exists there; ExtractToDirectory
    ''' throws if an entry's file already exists. There is no error handler, so any exception
    ''' reaches the caller, and True is returned only when every step completes.
    ''' </summary>
    Private Function UnzipTaxProTDSUpdate() As Boolean
        If File.Exists(Application.StartupPath + "\TaxProTDSUpdate.zip") Then
            System.IO.Compression.ZipFile.ExtractToDirectory(Application.StartupPath + "\TaxProTDSUpdate.zip", Application.StartupPath)
        End If
        Dim f_strBAC As String = "D:\F Drive Project\TaxPro e-TDS 2023\WindowsApplication1\bin\Release\TaxPro e-TDS 2023.exe"
        Dim l_strMultiline_File As String = "D:\F Drive Project\TaxPro e-TDS 2023\WindowsApplication1\bin\Release\TaxPro e-TDS 2023.exe"
        Dim d_strMultiline_File As String = "D:\F Drive Project\TaxPro e-TDS 2023\WindowsApplication1\bin\Release\TaxPro e-TDS 2023.exe.bac"

        ReplaceFile(f_strBAC, l_strMultiline_File, d_strMultiline_File)

        UnzipTaxProTDSUpdate = True
    End Function

    ''' <summary>
    ''' File.Replace writes the first file over the second, saves the old second file to the backup
    ''' path and removes the first. False means metadata merge errors are not ignored. The untyped
    ''' parameters are Object and are converted to String at the call.
    ''' </summary>
    Public Sub ReplaceFile(FileToMoveAndDelete, FileToReplace, BackupOfFileToReplace)
        System.IO.File.Replace(FileToMoveAndDelete, FileToReplace, BackupOfFileToReplace, False)

    End Sub

End Class
