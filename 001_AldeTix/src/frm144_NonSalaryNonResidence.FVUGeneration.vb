' Prepares and starts generation of the e-TDS return for this form, and imports the challan (CSI)
' file that the return is checked against. For an original return,
' Generate27QFVUFileFromComputation checks the deductor and responsible-person fields in turn,
' stops at the first gap with a message, and shows the deductor panel. For a revised return it
' counts added and corrected challans and updated deductee rows, sets the shared bln27Q flags and
' counters, and makes sure a consolidated .tds file is in the shared folder. It then hands off to
' GenerateETDSReturn. ImportChallanFile stores the chosen path in strCINFileName and
' strCINFilePath, which the generator reads. It also copies the file and places the certificate
' beside it through CopyNSDLCertificate.
Imports CrystalDecisions.Shared
Imports System.IO.Compression
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports AldeTix.Connect
Imports WebDriver.Winium
Imports TaxPro.TPITTDSTools

Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The field checks run only for "Original", and the consolidated-file steps only for
    ''' "Revised". Any other return type resets the flags and goes straight to GenerateETDSReturn.
    ''' </summary>
    Private Sub Generate27QFVUFileFromComputation()
        Dim i As Long
        If cboReturnType.Text = "Original" Then
            If Trim(txtPAN.Text) = "" Then
                MsgBox("Please give the PAN of Deductor." & vbCrLf &
                       "Mandatory to mention the PAN  of the Deductor. If deductor is not required to have a PAN mention PANNOTREQD", MsgBoxStyle.Information)
                txtPAN.Focus()
                Exit Sub
            End If
            '-------------------------------------------------------------------
            If TaxPro_TDS.CheckTAN(frmAssesseeIndex.txtTAN.Text) = False Then
                MsgBox("Mention the 10 Character  TAN of the deductor.  Should be all CAPITALS. Update it in your Assessee Index", MsgBoxStyle.Information)
                Exit Sub
            End If
            '------------------------------------------------------------------
            If Trim(txtEmail.Text) = "" And Trim(txtPREmail.Text) = "" Then
                MsgBox("E-mail id of deductor/collector or person responsible for deducting/collecting tax should be provided.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                Exit Sub
            End If
            '--------------------------------------------------------------------
            If cboDeductorType.Text = "" Then
                MsgBox("Please select the Type of the Deductor.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                cboDeductorType.Focus()
                Exit Sub
            End If
            '---------------------------------------------------------------------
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
            If Trim(txtPRCountry.Text) = "" Then
                MsgBox("Please give the Country/Region of the Person responsible for Deduction  .", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRCountry.Focus()
                Exit Sub
            End If
            If Trim(txtBranch.Text) = "" Then
                MsgBox("Please give the Country/Region of the Deductor for Deduction  .", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtBranch.Focus()
                Exit Sub
            End If
            ' The PIN needs at least six characters after trimming, so " 56001" trims to 5
            ' characters and is rejected.
            If txtPIN.Text = "" Or Len(Trim(txtPIN.Text)) < 6 Then
                MsgBox("Please give the Pincode in the Deductor Address.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPIN.Focus()
                Exit Sub
            End If

            If txtPRPIN.Text = "" Or Len(Trim(txtPRPIN.Text)) < 6 Then
                MsgBox("Please give the Pincode in the Person responsible Address.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRPIN.Focus()
                Exit Sub
            End If
            ' The STD code and the phone number must be given together or left out together, and
            ' this check and the next reject either one alone.
            If txtPRSTD.Text = "" And Not txtPRPhone.Text = "" Then
                MsgBox("Please give proper STD Code of the Person Responsible if Telephone Number is given.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRSTD.Focus()
                Exit Sub
            End If
            If Not txtPRSTD.Text = "" And txtPRPhone.Text = "" Then
                MsgBox("Please give proper Phone No. of the Person Responsible if STD Code is given", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRPhone.Focus()
                Exit Sub
            End If
            ' The AIN is required only for the two government deductor types.
            If (cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government") And
                    Trim(txtAIN.Text) = "" Then
                MsgBox("In Case of Central or State Government Deductor AIN Code of PAO/TO/CDDO is required. Please give the AIN", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtAIN.Focus()
                i = i + 1
                Exit Sub
            End If
            ' Once every check passes, the deductor panel is shown before generation goes on.
            ShowDeductorInfo()
        End If

        '-------------------------------------------------------
        int27QChallanAdded = 0
        int27QChallanCorrected = 0
        bln27QChallanAdded = False
        bln27QTDSDetails = False
        bln27QChallanDetails = False
        If cboReturnType.Text = "Revised" Then
            'Ask for consolidated File
            If OpenSaveDialog(txtDeductorName.Text, "144" & cboQuarter.Text & "C", "") = False Then
                Exit Sub
            End If
            bln27QDeductorDetails = True
            Application.DoEvents()
            'Check the Challan and deductee for a Revised return
            For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                If sprChallan_Sheet1.Cells(CInt(i), 2).Text.StartsWith("A") Then
                    int27QChallanAdded = int27QChallanAdded + 1
                    bln27QChallanAdded = True
                End If
                If sprChallan_Sheet1.Cells(CInt(i), 2).Text.StartsWith("U") Then
                    int27QChallanCorrected = int27QChallanCorrected + 1
                    bln27QChallanDetails = True
                End If
            Next
            'Check for Updated deductees
            Dim strSQL As String
            Dim strTagTable As String
            Dim strTable As String
            strTagTable = "TDS_ComputationChallan"
            ' The transaction table is named per tax year and is quoted with brackets for SQL
            ' Server and with backticks for MySQL.
            If blnIsMySql = False Then
                strTable = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
            Else
                strTable = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
            End If
            ' Counts deductee rows marked PANUPDATE, ADD or UPDATE, compared in upper case, whose
            ' tagged challan is not itself an added challan in TDS_ComputationChallan. Any count
            ' above zero sets bln27QTDSDetails.
            strSQL = "Select Count(UpdationMode) as UpdateDeducteeCount From " & strTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter ='" & cboQuarter.Text & "' " &
                     " And ReturnType ='" & cboReturnType.Text & "'  And Upper(UpdationMode) IN ('PANUPDATE','ADD', 'UPDATE') And TagedChallanID Not IN ( Select ChallanID From " & strTagTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='" & cboQuarter.Text & "' And ReturnType ='" & cboReturnType.Text & "' And Upper(UpdationMode) = 'ADD') "
            If blnIsMySql = False Then
                Dim drTDS As SqlClient.SqlDataReader
                drTDS = Connect.GetReader(strSQL)
                If drTDS.Read = True Then
                    ' A null count is treated as 0, so it leaves the flag unset.
                    If Val(IIf(IsDBNull(drTDS.Item("UpdateDeducteeCount")), 0, drTDS.Item("UpdateDeducteeCount"))) > 0 Then
                        bln27QTDSDetails = True
                    End If
                End If
                drTDS.Close()
            Else
                Dim drTDS As MySql.Data.MySqlClient.MySqlDataReader
                drTDS = Connect.GetReaderMysql(strSQL)
                If drTDS.Read = True Then
                    If Val(IIf(IsDBNull(drTDS.Item("UpdateDeducteeCount")), 0, drTDS.Item("UpdateDeducteeCount"))) > 0 Then
                        bln27QTDSDetails = True
                    End If
                End If
                drTDS.Close()
            End If
        End If
        'End of Check ask for consolidated File
        If cboReturnType.Text = "Revised" Then
        End If
        '-----------End of Selection of Consolidate file for Revised--------------
        strFVUVersion = "1.2"
        ' strCINFilePath is reset from strCINFileName on each run, so the challan file last picked
        ' in ImportChallanFile is the one used.
        strCINFilePath = strCINFileName
        'Consolidate File is saved in case of Revised
        If cboReturnType.Text = "Revised" Then
            Dim strConsolidateFilePath As String = strSharedFolderPath & "\TDS Consolidate File"
            If Not Directory.Exists(strConsolidateFilePath) Then
                Directory.CreateDirectory(strConsolidateFilePath)
            End If
            strConsolidateFilePath = strConsolidateFilePath & "\" & lblFY.Text
            If Not Directory.Exists(strConsolidateFilePath) Then
                Directory.CreateDirectory(strConsolidateFilePath)
            End If
            ' The name is the TAN, the first four characters of the FY followed by its last two,
            ' then "_27Q_" and the quarter. For example, FY "2023-2024" with "Q2" gives
            ' "<TAN>_202324_27Q_Q2.tds".
            strConsolidateFilePath = strConsolidateFilePath & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_27Q_" & cboQuarter.Text & ".tds"
            'If file is there, no need to copy it again
            If File.Exists(strConsolidateFilePath) Then
                strConsolidateFilePath27Q = strConsolidateFilePath
            End If
            ' If a path is remembered but its file is gone, or no path is known, the user must
            ' browse for the file. It is copied into the standard location, and that copy becomes
            ' strConsolidateFilePath27Q. Declining the dialog ends the run without generating.
            If strConsolidateFilePath27Q <> "" Then
                If System.IO.File.Exists(strConsolidateFilePath27Q) = False Then
                    MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return", MsgBoxStyle.OkOnly)
                    Dim objGetConsolidateFile As OpenFileDialog
                    objGetConsolidateFile = New OpenFileDialog()
                    objGetConsolidateFile.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    objGetConsolidateFile.FilterIndex = 1
                    If objGetConsolidateFile.ShowDialog() <> DialogResult.OK Then
                        FileClose(2)
                        Exit Sub
                    End If
                    Dim strConsolidateFilePathGet As String = strSharedFolderPath & "\TDS Consolidate File"
                    If Not Directory.Exists(strConsolidateFilePathGet) Then
                        Directory.CreateDirectory(strConsolidateFilePathGet)
                    End If
                    strConsolidateFilePathGet = strConsolidateFilePathGet & "\" & lblFY.Text
                    If Not Directory.Exists(strConsolidateFilePathGet) Then
                        Directory.CreateDirectory(strConsolidateFilePathGet)
                    End If
                    strConsolidateFilePathGet = strConsolidateFilePathGet & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_27Q_" & cboQuarter.Text & ".tds"
                    System.IO.File.Copy(objGetConsolidateFile.FileName, strConsolidateFilePathGet)
                    strConsolidateFilePath27Q = strConsolidateFilePathGet
                End If
            Else
                MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return", MsgBoxStyle.OkOnly)
                Dim objGetConsolidateFile As OpenFileDialog
                objGetConsolidateFile = New OpenFileDialog()
                objGetConsolidateFile.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                objGetConsolidateFile.FilterIndex = 1
                If objGetConsolidateFile.ShowDialog() <> DialogResult.OK Then
                    FileClose(2)
                    Exit Sub
                End If
                Dim strConsolidateFilePathGet As String = strSharedFolderPath & "\TDS Consolidate File"
                If Not Directory.Exists(strConsolidateFilePathGet) Then
                    Directory.CreateDirectory(strConsolidateFilePathGet)
                End If
                strConsolidateFilePathGet = strConsolidateFilePathGet & "\" & lblFY.Text
                If Not Directory.Exists(strConsolidateFilePathGet) Then
                    Directory.CreateDirectory(strConsolidateFilePathGet)
                End If
                strConsolidateFilePathGet = strConsolidateFilePathGet & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_27Q_" & cboQuarter.Text & ".tds"
                System.IO.File.Copy(objGetConsolidateFile.FileName, strConsolidateFilePathGet, True)
                strConsolidateFilePath27Q = strConsolidateFilePathGet
            End If
        End If
        ' This point is reached for any return type once the checks and file steps above have
        ' passed.
        GenerateETDSReturn()

    End Sub

    ''' <summary>
    ''' Cancelling the picker leaves an empty name in both strCINFileName and strCINFilePath, which
    ''' clears any earlier choice, and then the sub exits.
    ''' </summary>
    Private Sub ImportChallanFile()
        Dim objChallanFile As OpenFileDialog
        objChallanFile = New OpenFileDialog()
        objChallanFile.Title = "TaxPro - Select Challan File for Validation of Challan"
        objChallanFile.Filter = "e-TDS e-TCS Files (*.csi)|*.csi"
        objChallanFile.FilterIndex = 1
        objChallanFile.InitialDirectory = strOutFilePath
        objChallanFile.FileName = ""
        objChallanFile.ShowDialog()
        strCINFileName = objChallanFile.FileName
        strCINFilePath = strCINFileName
        If strCINFileName = "" Then Exit Sub
        On Error GoTo L1
        Dim strNSDLKeyFilePath As String
        Dim objFSO
        objFSO = CreateObject("Scripting.FileSystemObject")
        ' The copy is made through the scripting FileSystemObject to strCopyChallanPath, with
        ' doubled backslashes collapsed.
        objFSO.CopyFile(strCINFilePath, Replace(strCopyChallanPath, "\\", "\"))
        ' The certificate goes into the folder of the chosen challan file, and the trailing
        ' backslash lets a file name be appended directly.
        strNSDLKeyFilePath = Path.GetDirectoryName(strCINFilePath) & "\"
        CopyNSDLCertificate(strNSDLKeyFilePath)
L0:
        Exit Sub
L1:
        MsgBox("frm144_NonSalaryNonResidence- ImportChallanFile :" & Err.Description)
        ' A failed copy is reported, and the certificate is still placed.
        Resume Next
    End Sub


    Private Sub CopyNSDLCertificate(strOutFilePath As String)
        ' Any failure here, such as a missing source certificate, is ignored and execution moves
        ' on to the next statement.
        On Error Resume Next
        strOutFilePath = Replace(strOutFilePath, "\\", "\")
        ' An existing copy is deleted first, and then the certificate is copied with overwrite
        ' from the "FVU Current26" folder under the application's startup path.
        If File.Exists(strOutFilePath & "e-mudhra.cer") Then
            My.Computer.FileSystem.DeleteFile(strOutFilePath & "e-mudhra.cer")
        End If
        System.IO.File.Copy(Application.StartupPath & "\FVU Current26\e-mudhra.cer", strOutFilePath & "e-mudhra.cer", True)
    End Sub
End Class
