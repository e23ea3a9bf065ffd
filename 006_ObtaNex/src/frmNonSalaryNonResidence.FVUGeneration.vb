' Builds the quarterly e-TDS return for FVU from the computation screen, and imports a challan
' file for validation. btnF9_Click checks the license and the screen selections, saves the
' deductor and challan data, then calls Generate27QFVUFileFromComputation. For an Original return
' that routine checks the deductor and responsible-person fields. For a Revised return it counts
' added and updated challans, queries the transaction table for updated deductees and settles the
' consolidate file path. Both return types then pass to GenerateETDSReturn, with the counters,
' flags, version and paths already set in form-level fields. ImportChallanFile sets the challan
' path read at 240, copies the chosen file and places a certificate beside it.
Imports FarPoint.Win.Spread.CellType
Imports System.Math
Imports System.IO
Imports System.Data.OleDb

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The checks run in a fixed order, and the first one that fails shows its message and returns.
    ''' Saving and generation happen only after every check passes.
    ''' </summary>
    Private Sub btnF9_Click(sender As System.Object, e As System.EventArgs) Handles btnF9.Click
        'TO check whether FVU file can be generated or not.

        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your License Version Expired. Contact Contoso Ltd.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Only licensed Standard and Professional products are blocked here. Other license types
        ' and products continue.
        If LicenseType = License_Type.LIC_VERSION Then
            If LicenseProduct = License_Product.ETDS_STANDARD Or LicenseProduct = License_Product.ETDS_PROFESSIONAL Then
                MsgBox("FVU Generation From Computation is available only in e-TDS Corporate License.", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        ' Index 0 of the branch list is taken as All Branches, so any single branch stops
        ' generation.
        If cboBranch.SelectedIndex <> 0 Then
            MsgBox("Please select Branch as All Branches in view by branches to Generate FVU File", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Index 0 of the quarter list counts as no selection, the same as empty text.
        If cboQuarter.Text = "" Or cboQuarter.SelectedIndex = 0 Then
            MsgBox("Please select the Quarter for which you want to Generate FVU File", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If

        ' An index of -1 means nothing is chosen in the return type list.
        If cboReturnType.SelectedIndex = -1 Or cboReturnType.Text = "" Then
            MsgBox("Please select the Return Type for which you want to Generate FVU File", MsgBoxStyle.Information)
            cboReturnType.Focus()
            Exit Sub
        End If

        If Trim(txtPRPAN.Text) = "" Then
            MsgBox("Please give the PAN of Person Responsible." & vbCrLf & "Mandatory to mention the PAN  of Person Responsible. ", MsgBoxStyle.Information)
            ' Runs the btnF1 handler with the same arguments before moving the focus to the PAN
            ' box.
            btnF1_Click(sender, e)
            txtPRPAN.Focus()

            Exit Sub
        End If

        ' Saving comes before generation, so on-screen edits are saved even if a later check
        ' inside generation stops the run.
        SaveDeductorInfo()
        Me.SaveChallanDetails()

        Call Generate27QFVUFileFromComputation()

    End Sub

    ''' <summary>
    ''' Original returns go through field checks that can exit early, and Revised returns gather
    ''' change counts and a consolidate file. Both paths then set the FVU version and CIN path
    ''' before calling GenerateETDSReturn.
    ''' </summary>
    Private Sub Generate27QFVUFileFromComputation()

        ' A Long starts at 0, so only the AIN check below can make it non-zero.
        Dim intErrCounter As Long

        'Objective        : To generate e-TDS file for FVU

        If cboReturnType.Text = "Original" Then
            'Here initial conditioning is made for putting validity on Quarterly data.
            If Trim(txtPAN.Text) = "" Then
                MsgBox("Please give the PAN of Deductor." & vbCrLf & "Mandatory to mention the PAN  of the Deductor. If deductor is not required to have a PAN mention PANNOTREQD", MsgBoxStyle.Information)
                txtPAN.Focus()
                Exit Sub
            End If

            ' The TAN is read from frmAssesseeIndex and not from this form, which is why no box
            ' here gets the focus.
            If CheckTAN(frmAssesseeIndex.txtTAN.Text) = False Then
                MsgBox("Mention the 10 Character  TAN of the deductor.  Should be all CAPITALS. Update it in your Assessee Index", MsgBoxStyle.Information)

                Exit Sub
            End If

            ' Fails only when both e-mail boxes are blank. One e-mail address is enough.
            If (Trim(txtEmail.Text) = "") And (Trim(txtPREmail.Text) = "") Then
                MsgBox("E-mail id of deductor/collector or person responsible for deducting/collecting tax should be provided.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                Exit Sub
            End If

            ' Government deductors pass with any one of the five contact boxes filled, so a mobile
            ' number alone is enough. Every other type must give the responsible person's mobile.
            If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then
                'For Central or State Government either Telephone No with STD code of deductor or responsible person
                ' or Mobile number is needed
                If (Trim(txtSTD.Text) = "") And (Trim(txtPhone.Text) = "") And (Trim(txtPRSTD.Text) = "") And (Trim(txtPRPhone.Text) = "") And (Trim(txtPRMobileNo.Text) = "") Then
                    MsgBox("Either mobile no. should be provided or Telephone no. and STD code of deductor or responsible person should be provided.", MsgBoxStyle.Information)
                    Call ShowDeductorInfo()
                    txtPRMobileNo.Focus()
                    Exit Sub
                End If
            Else
                If (Trim(txtPRMobileNo.Text) = "") Then
                    MsgBox("Mobile no. of responsible person should be provided.", MsgBoxStyle.Information)
                    Call ShowDeductorInfo()
                    txtPRMobileNo.Focus()
                    Exit Sub
                End If
            End If

            ' This test comes after the government branch, so a blank type has already gone
            ' through the Else branch and needed a mobile number.
            If cboDeductorType.Text = "" Then
                MsgBox("Please select the Type of the Deductor.", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                cboDeductorType.Focus()
                Exit Sub
            End If

            If Trim(txtPRName.Text) = "" Then
                MsgBox("Please give the Name of Person responsible for Deduction .", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRName.Focus()
                Exit Sub
            End If

            If Trim(txtPRDesignation.Text) = "" Then
                MsgBox("Please give the Designation of the Person responsible for Deduction  .", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRDesignation.Focus()
                Exit Sub
            End If

            ' A PIN shorter than 6 characters after trimming fails, so "12345" is rejected. Longer
            ' values are not checked.
            If txtPIN.Text = "" Or Len(Trim(txtPIN.Text)) < 6 Then
                MsgBox("Please give the Pincode in the Deductor Address.", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                txtPIN.Focus()
                Exit Sub
            End If

            If txtPRPIN.Text = "" Or Len(Trim(txtPRPIN.Text)) < 6 Then
                MsgBox("Please give the Pincode in the Person responsible Address.", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                txtPRPIN.Focus()
                Exit Sub
            End If

            ' This check and the next make STD code and phone a pair: both filled or both empty.
            ' They compare untrimmed text, so a single space counts as filled.
            If (txtPRSTD.Text = "" And txtPRPhone.Text <> "") Then
                MsgBox("Please give proper STD Code of the Person Responsible if Telephone Number is given.", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                txtPRSTD.Focus()
                Exit Sub
            End If

            If (txtPRSTD.Text <> "" And txtPRPhone.Text = "") Then
                MsgBox("Please give proper Phone No. of the Person Responsible if STD Code is given", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                txtPRPhone.Focus()
                Exit Sub
            End If

            ' A mobile, when given, must have a trimmed length of exactly 10; digits are not
            ' checked.
            If Trim(txtPRMobileNo.Text) <> "" And Len(Trim(txtPRMobileNo.Text)) <> 10 Then
                MsgBox("Please enter valid 10 digit Mobile Number of the Person Responsible.", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                txtPRMobileNo.Focus()
                Exit Sub
            End If

            ' A missing AIN shows the message and bumps intErrCounter. The counter is checked
            ' after this block, so generation stops there.
            If (cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government") And (Trim(txtAIN.Text) = "") Then
                MsgBox("In Case of Central or State Government Deductor AIN Code of PAO/TO/CDDO is required. Please give the AIN", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                txtAIN.Focus()
                intErrCounter += 1
            End If

            If intErrCounter > 0 Then
                Exit Sub
            End If

        End If

        ' The counters and flags are reset before the Revised branch, so an Original return
        ' reaches generation with all of them zero or False.
        int27QChallanAdded = 0
        int27QChallanCorrected = 0
        bln27QChallanAdded = False

        bln27QTDSDetails = False
        bln27QChallanDetails = False

        If cboReturnType.Text = "Revised" Then
            ' If OpenSaveDialog returns False, the Revised run stops before any counting.
            If OpenSaveDialog(txtDeductorName.Text, "26" & cboQuarter.Text & "C", "") = False Then
                Exit Sub
            End If
            Application.DoEvents()
            bln27QDeductorDetails = True
            Dim int27QChallanCount As Long
            ' Scans the non-empty challan rows by the text in column 2. Rows starting "A" count as
            ' added and rows starting "U" as corrected. For example, rows "A", "U", "U" give 1
            ' added and 2 corrected.
            For int27QChallanCount = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                If sprChallan_Sheet1.Cells(int27QChallanCount, 2).Text.StartsWith("A") Then
                    int27QChallanAdded += 1
                    bln27QChallanAdded = True
                End If
                If sprChallan_Sheet1.Cells(int27QChallanCount, 2).Text.StartsWith("U") Then
                    int27QChallanCorrected += 1
                    bln27QChallanDetails = True
                End If
            Next
            Dim strTempTableName1, strTempTableName2 As String
            strTempTableName1 = "TDS_ComputationChallan"

            ' The table name carries the FY, so it is quoted with brackets for SQL Server and with
            ' backticks for MySQL.
            If blnIsMySql = False Then
                strTempTableName2 = "[TDS_NonResidentTDSTransaction_" & lblFY.Text & "]"
            Else
                strTempTableName2 = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"
            End If

            Dim strTDSDetails As String
            ' Counts this assessee's deductee rows for the quarter and return type whose mode is
            ' PANUPDATE, ADD or UPDATE. Rows tagged to a challan that is itself added in the same
            ' FY, quarter and return type are left out. Single quotes in the text values are
            ' doubled.
            strTDSDetails = "Select Count(UpdationMode) as UpdateDeducteeCount From " & strTempTableName2 & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "'  And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "'  And Upper(UpdationMode) IN ('PANUPDATE','ADD', 'UPDATE') And TagedChallanID Not IN ( Select ChallanID From " & strTempTableName1 & " Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FY='" & Replace(lblFY.Text, "'", "''") & "' And Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "' And Upper(UpdationMode) = 'ADD') "

            If blnIsMySql = False Then

                Dim rs As SqlClient.SqlDataReader

                rs = GetReader(strTDSDetails)

                If rs.Read Then
                    ' A null count is treated as 0. The flag is set only for a count above 0.
                    If Val(IIf(IsDBNull(rs.Item("UpdateDeducteeCount")), 0, rs.Item("UpdateDeducteeCount"))) > 0 Then
                        bln27QTDSDetails = True
                    End If
                End If
                rs.Close()
                rs = Nothing
            Else
                Dim rs As MySql.Data.MySqlClient.MySqlDataReader
                rs = GetReaderMysql(strTDSDetails)

                If rs.Read Then
                    If Val(IIf(IsDBNull(rs.Item("UpdateDeducteeCount")), 0, rs.Item("UpdateDeducteeCount"))) > 0 Then
                        bln27QTDSDetails = True
                    End If
                End If
                rs.Close()
                rs = Nothing
            End If

        End If

        strFVUVersion = "9.5"

        ' strCINFileName is filled by ImportChallanFile. If no challan file was chosen, it carries
        ' whatever value it already had.
        strCINFilePath = strCINFileName

        If cboReturnType.Text = "Revised" Then

            ' CreateDirectory does nothing when the folder already exists, so each level is
            ' created safely on every run.
            Dim strTDSConsolidateFolder As String = strSharedFolderPath & "\TDS Consolidate File"

            Call Directory.CreateDirectory(strTDSConsolidateFolder)
            strTDSConsolidateFolder = strTDSConsolidateFolder & "\" & lblFY.Text
            Call Directory.CreateDirectory(strTDSConsolidateFolder)

            Dim strConsolidateFilePathForRevised As String
            ' The name is TAN, then the first four and the last two characters of the FY text,
            ' then _27Q_ and the quarter. An FY text of the form YYYY-YY gives six digits, for
            ' example 202324.
            strConsolidateFilePathForRevised = strTDSConsolidateFolder & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Strings.Right(lblFY.Text, 2) & "_27Q_" & cboQuarter.Text & ".tds"

            ' A file already at the standard shared location replaces any previously held
            ' consolidate path.
            If File.Exists(strConsolidateFilePathForRevised) Then
                strConsolidateFilePath27Q = strConsolidateFilePathForRevised
            End If

            ''If the Consolidate File is not available for Revised then Browse and Copy here

            If strConsolidateFilePath27Q <> "" Then
                ' A path is known but the file is gone. The user picks a file, which is copied
                ' into the shared folder under the standard name, and the copy becomes the path
                ' used.
                If File.Exists(strConsolidateFilePath27Q) = False Then
                    MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return")
                    Dim ofd As New OpenFileDialog()
                    ofd.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    ofd.FilterIndex = 1
                    ' Cancelling the dialog ends the run without generating a return.
                    If ofd.ShowDialog() <> DialogResult.OK Then
                        FileClose(2)
                        Exit Sub
                    End If

                    Dim strTDSConsolidateFolder1 As String = strSharedFolderPath & "\TDS Consolidate File"
                    Call Directory.CreateDirectory(strTDSConsolidateFolder1)
                    strTDSConsolidateFolder1 = strTDSConsolidateFolder1 & "\" & lblFY.Text
                    Call Directory.CreateDirectory(strTDSConsolidateFolder1)
                    Dim strConsolidateFilePath1 As String
                    strConsolidateFilePath1 = strTDSConsolidateFolder1 & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Strings.Right(lblFY.Text, 2) & "_27Q_" & cboQuarter.Text & ".tds"
                    File.Copy(ofd.FileName, strConsolidateFilePath1)
                    strConsolidateFilePath27Q = strConsolidateFilePath1

                End If
            Else

                ' No path is known at all, so the same browse-and-copy runs. This copy overwrites
                ' any existing file of that name.
                MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return")
                Dim ofd As New OpenFileDialog()
                ofd.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                ofd.FilterIndex = 1
                If ofd.ShowDialog() <> DialogResult.OK Then
                    FileClose(2)
                    Exit Sub
                End If

                Dim strTDSConsolidateFolder1 As String = strSharedFolderPath & "\TDS Consolidate File"
                Call Directory.CreateDirectory(strTDSConsolidateFolder1)
                strTDSConsolidateFolder1 = strTDSConsolidateFolder1 & "\" & lblFY.Text
                Call Directory.CreateDirectory(strTDSConsolidateFolder1)
                Dim strConsolidateFilePath1 As String
                strConsolidateFilePath1 = strTDSConsolidateFolder1 & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Strings.Right(lblFY.Text, 2) & "_27Q_" & cboQuarter.Text & ".tds"
                File.Copy(ofd.FileName, strConsolidateFilePath1, True)
                strConsolidateFilePath27Q = strConsolidateFilePath1
            End If
        End If
        ' Reached for both return types once every check above has passed.
        Call GenerateETDSReturn()

    End Sub

    ''' <summary>
    ''' The dialog result is not tested. A cancel leaves FileName empty, which blanks strCINFileName
    ''' and strCINFilePath before the early exit.
    ''' </summary>
    Private Sub ImportChallanFile()
        Dim ofd As New OpenFileDialog()
        ofd.Title = "TaxPro - Select Challan File for Validation of Challan"
        ofd.Filter = "e-TDS e-TCS Files (*.csi)|*.csi"
        ofd.FilterIndex = 1
        ofd.InitialDirectory = strOutFilePath
        ofd.FileName = ""

        ofd.ShowDialog()
        strCINFileName = ofd.FileName
        strCINFilePath = strCINFileName
        If strCINFilePath = "" Then Exit Sub
        ' From here on, errors go to err_Handler, which shows the message. A failed copy stops the
        ' folder and certificate steps that follow.
        On Error GoTo err_Handler

        Dim strFvuFolderPath As String
        Dim fso
        fso = CreateObject("Scripting.FileSystemObject")
        ' Doubled backslashes in the destination are collapsed to single ones before a late-bound
        ' Scripting.FileSystemObject does the copy.
        fso.CopyFile(strCINFilePath, Replace(strCopyChallanPath, "\\", "\"))

        ' Uses the folder of the chosen file. CopyNSDLCertificate appends the certificate name
        ' directly, so the folder must end with a separator.
        strFvuFolderPath = System.IO.Path.GetDirectoryName(strCINFilePath) & "\"

        Call CopyNSDLCertificate(strFvuFolderPath)

exit_Handler:
        Exit Sub

err_Handler:
        ' The message names the form and routine, then control goes back to exit_Handler.
        MsgBox("frmNonSalaryNonResidence- ImportChallanFile :" & Err.Description)
        Resume exit_Handler
    End Sub

    ''' <summary>
    ''' The parameter shadows the strOutFilePath used at 310, so only the folder passed in is
    ''' affected. Any error here, such as a missing source certificate, is skipped without a
    ''' message.
    ''' </summary>
    Private Sub CopyNSDLCertificate(strOutFilePath As String)

        On Error Resume Next

        strOutFilePath = Replace(strOutFilePath, "\\", "\")
        ' An existing certificate is deleted first, and the copy below overwrites anyway, so the
        ' folder ends with a fresh copy.
        If File.Exists(strOutFilePath & "e-mudhra.cer") = True Then
            My.Computer.FileSystem.DeleteFile(strOutFilePath & "e-mudhra.cer")
        End If

        ' The source is the FVU Current folder under the application's startup path.
        File.Copy(Application.StartupPath & "\FVU Current\e-mudhra.cer", strOutFilePath & "e-mudhra.cer", True)

    End Sub

End Class
