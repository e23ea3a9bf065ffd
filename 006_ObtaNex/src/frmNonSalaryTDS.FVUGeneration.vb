' Generates the 26Q FVU return from computed non-salary TDS data. The F9 button checks the licence
' and the required selections, saves deductor and challan details, then calls
' Generate26QFVUFileFromComputation. For an Original return that method validates deductor and
' responsible-person data. For a Revised return it counts added and corrected challans and
' deductee rows, then locates or imports the consolidated .tds file. It then calls
' GenerateETDSReturn, which runs after the counters, flags, version string and file paths it sets,
' all of them form or module state rather than locals. ImportChallanFile lets the user pick a
' challan .csi file, copies it, and places the certificate file beside it through
' CopyNSDLCertificate.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Imports MySql.Data.MySqlClient


Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

#Region "Define variables"

    'Variable for 26Q

    'Variables for FVU generation

#End Region
    Private Sub btnF9_Click(sender As Object, e As EventArgs) Handles btnF9.Click
        ' Any runtime error in the handler jumps to L1, which shows the handler name and the error
        ' text, then resumes at L0 to leave quietly.
        On Error GoTo L1
        ' An expired demo is always blocked. A licensed copy is blocked only for the two e-TDS
        ' products listed below; every other licence type or product falls through to the checks.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your License Version Expired. Contact Bluefield Tax Software Co.", MsgBoxStyle.Information)
            Exit Sub
        Else
            If LicenseType = License_Type.LIC_VERSION Then
                Select Case LicenseProduct
                    Case License_Product.ETDS_STANDARD, License_Product.ETDS_PROFESSIONAL
                        MsgBox("FVU Generation From Computation is available only in e-TDS Corporate License.", MsgBoxStyle.Information)
                        Exit Sub
                End Select
            End If
        End If

        ' The checks run in order and only the first failure is reported. Index 0 of the branch
        ' list is treated as all branches, and index 0 of the quarter list as no quarter chosen.
        If cboBranch.SelectedIndex <> 0 Then
            MsgBox("Please select Branch as All Branches in view by branches to Generate FVU File", MsgBoxStyle.Information)
        ElseIf cboQuarter.Text = "" Or cboQuarter.SelectedIndex = 0 Then
            MsgBox("Please select the Quarter for which you want to Generate FVU File", MsgBoxStyle.Information)
            cboQuarter.Focus()
        ElseIf cboReturnType.SelectedIndex = -1 Or cboReturnType.Text = "" Then
            MsgBox("Please select the Return Type for which you want to Generate FVU File", MsgBoxStyle.Information)
            cboReturnType.Focus()
        ElseIf Trim(txtPRPAN.Text) = "" Then
            MsgBox("Please give the PAN of Person Responsible." & vbCrLf & "Mandatory to mention the PAN  of Person Responsible. ", MsgBoxStyle.Information)
            ' btnF1_Click is called before the empty field receives focus.
            Call btnF1_Click(sender, e)
            txtPRPAN.Focus()
        ElseIf Trim(txtBranch.Text) = "" Then
            MsgBox("Please give Deductor Branch / Division." & vbCrLf & "Mandatory to mention Deductor Branch / Division. ", MsgBoxStyle.Information)
            Call btnF1_Click(sender, e)
            txtBranch.Focus()
        ElseIf Trim(txtBranch.Text) = "" Then
            MsgBox("Please give the Deductor Branch / Division, it can not be blank" & vbCrLf & "Mandatory to mention Deductor Branch / Division. ", MsgBoxStyle.Information)
            Call btnF1_Click(sender, e)
            txtBranch.Focus()
        Else
            ' Reached only when every check passes. Deductor info and challan details are saved
            ' before generation starts.
            Call SaveDeductorInfo()
            Call SaveChallanDetails()
            Call Generate26QFVUFileFromComputation()
        End If

L0:
        Exit Sub
L1:
        MsgBox("frmNonSalaryTDS - btnF9_Click :" & vbCrLf & Err.Description, MsgBoxStyle.OkOnly)
        Resume L0
    End Sub
    ''' <summary>
    ''' Shared flags and paths are filled in here for GenerateETDSReturn, which is called last.
    ''' Every early Exit Sub leaves generation undone.
    ''' </summary>
    Private Sub Generate26QFVUFileFromComputation()
        Dim I As Long
        Dim strSQL As String
        Dim strChallanTable As String
        Dim strTDSTable As String


        On Error GoTo L1
        ' The deductor and responsible-person checks below apply only to Original returns. A
        ' Revised return skips them and goes on to the correction counts.
        If cboReturnType.Text = "Original" Then
            If Trim(txtPAN.Text) = "" Then
                MsgBox("Please give the PAN of Deductor." & vbCrLf & "Mandatory to mention the PAN  of the Deductor. If deductor is not required to have a PAN mention PANNOTREQD", MsgBoxStyle.Information)
                txtPAN.Focus()
                Exit Sub
            ElseIf CheckTAN((frmAssesseeIndex.txtTAN.Text)) = False Then
                MsgBox("Mention the 10 Character  TAN of the deductor.  Should be all CAPITALS. Update it in your Assessee Index", MsgBoxStyle.Information)
                Exit Sub
            ElseIf Trim(txtEmail.Text) = "" And Trim(txtPREmail.Text) = "" Then
                MsgBox("E-mail id of deductor/collector or person responsible for deducting/collecting tax should be provided.", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                Exit Sub

            ElseIf cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then
                ' For a Central or State Government deductor, any one of the deductor STD,
                ' deductor phone, responsible STD, responsible phone or responsible mobile is
                ' enough. For other deductor types the responsible person's mobile is mandatory.
                If Trim(txtSTD.Text) = "" And Trim(txtPhone.Text) = "" And Trim(txtPRSTD.Text) = "" And Trim(txtPRPhone.Text) = "" And Trim(txtPRMobileNo.Text) = "" Then
                    MsgBox("Either mobile no. should be provided or Telephone no. and STD code of deductor or responsible person should be provided.", MsgBoxStyle.Information)
                    Call ShowDeductorInfo()
                    txtPRMobileNo.Focus()
                    Exit Sub
                End If
            Else
                If Trim(txtPRMobileNo.Text) = "" Then
                    MsgBox("Mobile no. of responsible person should be provided.", MsgBoxStyle.Information)
                    Call ShowDeductorInfo()
                    txtPRMobileNo.Focus()
                    Exit Sub
                End If
            End If

            If cboDeductorType.Text = "" Then
                MsgBox("Please select the Type of the Deductor.", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                cboDeductorType.Focus()
                Exit Sub

            ElseIf Trim(txtPRName.Text) = "" Then
                MsgBox("Please give the Name of Person responsible for Deduction .", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                txtPRName.Focus()
                Exit Sub

            ElseIf Trim(txtPRDesignation.Text) = "" Then
                MsgBox("Please give the Designation of the Person responsible for Deduction  .", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                txtPRDesignation.Focus()
                Exit Sub

            ElseIf txtPIN.Text = "" Or Len(Trim(txtPIN.Text)) < 6 Then
                MsgBox("Please give the Pincode in the Deductor Address.", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                txtPIN.Focus()
                Exit Sub

            ElseIf txtPRPIN.Text = "" Or Len(Trim(txtPRPIN.Text)) < 6 Then
                MsgBox("Please give the Pincode in the Person responsible Address.", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                txtPRPIN.Focus()
                Exit Sub
            ElseIf txtPRSTD.Text = "" And txtPRPhone.Text <> "" Then
                MsgBox("Please give proper STD Code of the Person Responsible if Telephone Number is given.", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                txtPRSTD.Focus()
                Exit Sub
            ElseIf txtPRSTD.Text <> "" And txtPRPhone.Text = "" Then
                MsgBox("Please give proper Phone No. of the Person Responsible if STD Code is given", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                txtPRPhone.Focus()
                Exit Sub
            ElseIf Trim(txtPRMobileNo.Text) <> "" And Len(Trim(txtPRMobileNo.Text)) <> 10 Then
                MsgBox("Please enter valid 10 digit Mobile Number of the Person Responsible.", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                txtPRMobileNo.Focus()
                Exit Sub
            ElseIf (cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government") And Trim(txtAIN.Text) = "" Then
                MsgBox("In Case of Central or State Government Deductor AIN Code of PAO/TO/CDDO is required. Please give the AIN", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                txtAIN.Focus()
                I = I + 1
                Exit Sub
            End If
        End If
        ' Counters and flags are cleared on every run, so values from an earlier generation never
        ' leak into this one. For an Original return they stay zero or false.
        int26QChallanAdded = 0
        int26QChallanCorrected = 0
        bln26QChallanAdded = False
        bln26QTDSDetails = False
        bln26QChallanDetails = False

        If cboReturnType.Text = "Revised" Then
            If OpenSaveDialog(txtDeductorName.Text, "26" & cboQuarter.Text & "C", "") = False Then
                Exit Sub
            Else
                Application.DoEvents()
                bln26QDeductorDetails = True

                ' Column 2 of each challan row holds its mode. Text starting with A counts as an
                ' added challan and text starting with U as a corrected one; rows starting with
                ' anything else change neither count.
                For I = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                    If (sprChallan_Sheet1.Cells(I, 2).Text.StartsWith("A")) Then
                        int26QChallanAdded = int26QChallanAdded + 1
                        bln26QChallanAdded = True
                    End If
                    If (sprChallan_Sheet1.Cells(I, 2).Text.StartsWith("U")) Then
                        int26QChallanCorrected = int26QChallanCorrected + 1
                        bln26QChallanDetails = True
                    End If
                Next I

                strChallanTable = "TDS_ComputationChallan"
                ' The transaction table is named per financial year. It is quoted with square
                ' brackets for the non-MySQL backend and with backticks for MySQL.
                If blnIsMySql = False Then
                    strTDSTable = "[TDS_NonSalaryTDSTransaction_" & lblFY.Text & "]"
                Else
                    strTDSTable = "`TDS_NonSalaryTDSTransaction_" & lblFY.Text & "`"
                End If

                ' Counts this assessee's deductee rows for the quarter and return type whose
                ' upper-cased mode is PANUPDATE, ADD or UPDATE. Rows tagged to challans that are
                ' themselves being added in this same return are left out.
                strSQL = "Select Count(UpdationMode) as UpdateDeducteeCount From " + strTDSTable + "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter ='" & cboQuarter.Text & "' " & " And ReturnType ='" & cboReturnType.Text & "' " & " And Upper(UpdationMode) IN ('PANUPDATE','ADD', 'UPDATE') And TagedChallanID Not IN ( Select ChallanID From " & strChallanTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='" & cboQuarter.Text & "' And ReturnType ='" & cboReturnType.Text & "' And Upper(UpdationMode) = 'ADD') "

                If blnIsMySql = False Then
                    With Connect.GetReader(strSQL)
                        If .Read Then
                            ' A NULL count is read as 0. Only a count above zero marks deductee
                            ' details as changed.
                            If Val(IIf(IsDBNull(.Item("UpdateDeducteeCount")) = True, 0, .Item("UpdateDeducteeCount"))) > 0 Then
                                bln26QTDSDetails = True
                            End If
                        End If
                        .Close()
                    End With
                Else
                    With Connect.GetReaderMysql(strSQL)
                        If .Read Then
                            If Val(IIf(IsDBNull(.Item("UpdateDeducteeCount")) = True, 0, .Item("UpdateDeducteeCount"))) > 0 Then
                                bln26QTDSDetails = True
                            End If
                        End If
                        .Close()
                    End With
                End If
            End If
        End If
        If cboReturnType.Text = "Revised" Then
        End If
        ' The FVU version string is set here, before generation.
        strFVUVersion = "9.5"


        ' Takes the challan file name last chosen in ImportChallanFile.
        strCINFilePath = strCINFileName

        If cboReturnType.Text = "Revised" Then
            Dim strTDSFilePath As String
            Dim strFolderpath As String
            ' Builds the shared folder path one level at a time: first TDS Consolidate File, then
            ' a subfolder for the financial year.
            strFolderpath = strSharedFolderPath & "\TDS Consolidate File"
            If Not System.IO.Directory.Exists(strFolderpath) Then
                System.IO.Directory.CreateDirectory(strFolderpath)
            End If
            strFolderpath = strFolderpath & "\" & lblFY.Text
            If Not System.IO.Directory.Exists(strFolderpath) Then
                System.IO.Directory.CreateDirectory(strFolderpath)
            End If
            ' The name joins the TAN, the first four and last two characters of the FY label, 26Q
            ' and the quarter. For TAN ABCD12345E and FY 2023-24 this gives ABCD12345E_202324_26Q_
            ' followed by the quarter and .tds.
            strTDSFilePath = strFolderpath + "\" + frmAssesseeIndex.txtTAN.Text + "_" + lblFY.Text.Substring(0, 4) + Microsoft.VisualBasic.Right(lblFY.Text, 2) + "_26Q_" + cboQuarter.Text + ".tds"
            ' A file already at the standard path takes priority over any path remembered from
            ' earlier.
            If System.IO.File.Exists(strTDSFilePath) Then
                strConsolidateFilePath26Q = strTDSFilePath
            End If

            If strConsolidateFilePath26Q <> "" Then
                ' If a file had existed at the standard path, the remembered path would have just
                ' been set to it. So reaching this prompt means the target is absent, and the copy
                ' below needs no overwrite.
                If Not System.IO.File.Exists(strConsolidateFilePath26Q) Then
                    MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return")

                    Dim ofdConsolidatedFile = New OpenFileDialog
                    ofdConsolidatedFile.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    ofdConsolidatedFile.FilterIndex = 1

                    ' Cancelling the dialog ends the method without generating the return.
                    If ofdConsolidatedFile.ShowDialog() <> DialogResult.OK Then
                        FileClose(2)
                        Exit Sub
                    End If

                    Dim strFolderpath1 As String
                    strFolderpath1 = strSharedFolderPath & "\TDS Consolidate File"
                    If Not System.IO.Directory.Exists(strFolderpath1) Then
                        System.IO.Directory.CreateDirectory(strFolderpath1)
                    End If
                    strFolderpath1 = strFolderpath1 & "\" & lblFY.Text
                    If Not System.IO.Directory.Exists(strFolderpath1) Then
                        System.IO.Directory.CreateDirectory(strFolderpath1)
                    End If

                    strFolderpath1 = strFolderpath1 + "\" + frmAssesseeIndex.txtTAN.Text + "_" + lblFY.Text.Substring(0, 4) + Microsoft.VisualBasic.Right(lblFY.Text, 2) + "_26Q_" + cboQuarter.Text + ".tds"
                    System.IO.File.Copy(ofdConsolidatedFile.FileName, strFolderpath1)
                    strConsolidateFilePath26Q = strFolderpath1


                End If
            Else
                ' With no remembered path at all, the user must pick the file. The copy below
                ' overwrites whatever is at the standard path.
                MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return")

                Dim ofdConsolidatedFile2 = New OpenFileDialog
                ofdConsolidatedFile2.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                ofdConsolidatedFile2.FilterIndex = 1

                If ofdConsolidatedFile2.ShowDialog() <> DialogResult.OK Then
                    FileClose(2)
                    Exit Sub
                End If

                Dim strFolderpath2 As String
                strFolderpath2 = strSharedFolderPath & "\TDS Consolidate File"
                If Not System.IO.Directory.Exists(strFolderpath2) Then
                    System.IO.Directory.CreateDirectory(strFolderpath2)
                End If
                strFolderpath2 = strFolderpath2 & "\" & lblFY.Text
                If Not System.IO.Directory.Exists(strFolderpath2) Then
                    System.IO.Directory.CreateDirectory(strFolderpath2)
                End If

                strFolderpath2 = strFolderpath2 + "\" + frmAssesseeIndex.txtTAN.Text + "_" + lblFY.Text.Substring(0, 4) + Microsoft.VisualBasic.Right(lblFY.Text, 2) + "_26Q_" + cboQuarter.Text + ".tds"
                System.IO.File.Copy(ofdConsolidatedFile2.FileName, strFolderpath2, True)
                strConsolidateFilePath26Q = strFolderpath2
            End If
        End If


        ' Runs for both return types once the checks pass and, for a Revised return, once a
        ' consolidated file path is settled.
        GenerateETDSReturn()

L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : Generate26QFVUFileFromComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0


    End Sub
    Private Sub ImportChallanFile()
        On Error GoTo L1
        Dim ofdChallan As New OpenFileDialog
        ofdChallan.Title = "TaxPro - Select Challan File for Validation of Challan"
        ofdChallan.Filter = "e-TDS e-TCS Files (*.csi)|*.csi"
        ofdChallan.FilterIndex = 1
        ofdChallan.InitialDirectory = strOutFilePath
        ofdChallan.FileName = ""
        ' A cancelled dialog leaves FileName empty, so both path fields are cleared and the method
        ' returns before copying anything.
        ofdChallan.ShowDialog()
        strCINFileName = ofdChallan.FileName
        strCINFilePath = strCINFileName
        If strCINFilePath = "" Then Exit Sub
        ' From here on, errors go to L1, which shows the message, so a failed challan copy stops
        ' the certificate copy that follows.
        On Error GoTo L1
        Dim strFolderPath As String
        ' Doubled backslashes in the destination path are collapsed before the copy.
        CreateObject("Scripting.FileSystemObject").CopyFile(strCINFilePath, Replace(Me.strCopyChallanPath, "\\", "\"))
        ' The folder of the challan file, whatever the length of its name. The certificate file
        ' name is appended to it directly, so it ends with a separator.
        strFolderPath = System.IO.Path.GetDirectoryName(strCINFilePath) & "\"
        Call CopyNSDLCertificate(strFolderPath)
L0:
        Exit Sub
L1:
        MsgBox("frmNonSalaryTDS- ImportChallanFile :" & Err.Description)
        Resume L0
    End Sub
    ''' <summary>
    ''' The parameter hides the outer strOutFilePath. It is passed by value, so the cleanup below
    ''' changes only this local copy.
    ''' </summary>
    Private Sub CopyNSDLCertificate(ByVal strOutFilePath As String)
        ' Every error in this method is ignored. A failed delete or copy leaves the folder as it
        ' was and shows no message.
        On Error Resume Next
        strOutFilePath = Replace(strOutFilePath, "\\", "\")
        ' An existing certificate file is deleted first, and the copy below also overwrites.
        ' Either way the folder ends up with the copy from the FVU Current folder under the
        ' application's startup path.
        If (System.IO.File.Exists(strOutFilePath & "e-mudhra.cer")) Then
            My.Computer.FileSystem.DeleteFile(strOutFilePath & "e-mudhra.cer")
        End If
        System.IO.File.Copy(Application.StartupPath + "\FVU Current\e-mudhra.cer", strOutFilePath & "e-mudhra.cer", True)
    End Sub
End Class
