' Checks deductor details and prepares form-level state for producing a quarterly 26Q TDS return,
' then calls GenerateETDSReturn to produce it. An Original return must pass a chain of field
' checks first, which stops at the first failure and reopens the deductor panel. A Revised return
' skips those checks. Instead, it counts added and updated challans from the grid, asks the
' database whether any changed deductee rows exist, and finds or imports the consolidated .tds
' file in a per-FY shared folder. ImportChallanFile stores the chosen challan file path in
' strCINFileName, which the generation routine copies into strCINFilePath. It then places a
' certificate file beside the chosen challan file through CopyNSDLCertificate.
Imports System.IO
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form


    Private Sub Generate26QFVUFileFromComputation()
        Dim lngRowCtr As Long

        ' Only Original returns are validated here. Revised returns skip to the counter reset and
        ' file lookup below.
        If cboReturnType.Text = "Original" Then
            '>>Mandatory to mention the PAN of the Deductor.  If anyway is not required to have a PAN, mention
            '>>"PANNOTREQD". Mention the PAN only in ALL CAPITALS.<<
            If Trim(txtPAN.Text) = "" Then
                MsgBox("Please give the PAN of Deductor." & vbCrLf & _
                        "Mandatory to mention the PAN  of the Deductor. If deductor is not required to have a PAN mention PANNOTREQD", vbInformation)
                txtPAN.Focus()
                Exit Sub
            End If

            '>>Mandatory to mention a 10 Character Valid TAN of the deductor.  Should be all CAPITALS.<<
            If Not GalreRen_TDS.CheckTAN(frmAssesseeIndex.txtTAN.Text) Then
                MsgBox("Mention the 10 Character  TAN of the deductor.  Should be all CAPITALS. Update it in your Assessee Index", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Either the deductor e-mail or the responsible person's e-mail is enough, and the
            ' check fails only when both are blank.
            If Trim(txtEmail.Text) = "" And Trim(txtPREmail.Text) = "" Then
                MsgBox("E-mail id of deductor/collector or person responsible for deducting/collecting tax should be provided.", vbInformation)
                ShowDeductorInfo()
                Exit Sub
            End If

            If cboDeductorType.Text = "" Then
                MsgBox("Please select the Type of the Deductor.", vbInformation)
                ShowDeductorInfo()
                cboDeductorType.Focus()
                Exit Sub
            End If

            If Trim(txtPRName.Text) = "" Then
                MsgBox("Please give the Name of Person responsible for Deduction .", vbInformation)
                ShowDeductorInfo()
                txtPRName.Focus()
                Exit Sub
            End If

            If Trim(txtPRDesignation.Text) = "" Then
                MsgBox("Please give the Designation of the Person responsible for Deduction  .", vbInformation)
                ShowDeductorInfo()
                txtPRDesignation.Focus()
                Exit Sub
            End If

            ' Only the trimmed length is checked, not whether the characters are digits. For
            ' example, "56000" (5 characters) is rejected and "560001" passes.
            If txtPIN.Text = "" Or Len(Trim(txtPIN.Text)) < 6 Then
                MsgBox("Please give the Pincode in the Deductor Address.", vbInformation)
                ShowDeductorInfo()
                txtPIN.Focus()
                Exit Sub
            End If
            If txtPRPIN.Text = "" Or Len(Trim(txtPRPIN.Text)) < 6 Then
                MsgBox("Please give the Pincode in the Person responsible Address.", vbInformation)
                ShowDeductorInfo()
                txtPRPIN.Focus()
                Exit Sub
            End If

            ' The STD code and phone number of the responsible person must be given together or
            ' both left empty. This check and the next one catch the two mismatched cases.
            If txtPRSTD.Text = "" And txtPRPhone.Text <> "" Then
                MsgBox("Please give proper STD Code of the Person Responsible if Telephone Number is given.", vbInformation)
                ShowDeductorInfo()
                txtPRSTD.Focus()
                Exit Sub
            End If
            If txtPRSTD.Text <> "" And txtPRPhone.Text = "" Then
                MsgBox("Please give proper Phone No. of the Person Responsible if STD Code is given", vbInformation)
                ShowDeductorInfo()
                txtPRPhone.Focus()
                Exit Sub
            End If
            ' The AIN is required only when the deductor type text is exactly one of these two
            ' government entries.
            If (cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government") And Trim(txtAIN.Text) = "" Then
                MsgBox("In Case of Central or State Government Deductor AIN Code of PAO/TO/CDDO is required. Please give the AIN", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtAIN.Focus()
                Exit Sub
            End If

        End If
        ' Counters and flags are reset on every run, so results from an earlier generation never
        ' carry into this one, including for Original returns.
        int26QChallanAdded = 0
        int26QChallanCorrected = 0
        bln26QChallanAdded = False
        bln26QTDSDetails = False
        bln26QChallanDetails = False
        If cboReturnType.Text = "Revised" Then
            ' If OpenSaveDialog returns False, generation stops here with the counters already
            ' zeroed.
            If Not OpenSaveDialog(txtDeductorName.Text, "140" & cboQuarter.Text & "C", "") Then
                Exit Sub
            End If


            Application.DoEvents()
            bln26QDeductorDetails = True
            ' Column 2 of each non-empty challan row holds a status, and only its first letter is
            ' tested. For example, rows "ADD", "UPDATE", "ADD" give int26QChallanAdded = 2 and
            ' int26QChallanCorrected = 1. StartsWith is case-sensitive, so a lowercase "add" is
            ' not counted.
            For lngRowCtr = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                If sprChallan_Sheet1.Cells(lngRowCtr, 2).Text.StartsWith("A") Then
                    int26QChallanAdded = int26QChallanAdded + 1
                    bln26QChallanAdded = True
                End If
                If sprChallan_Sheet1.Cells(lngRowCtr, 2).Text.StartsWith("U") Then
                    int26QChallanCorrected = int26QChallanCorrected + 1
                    bln26QChallanDetails = True
                End If
            Next
            Dim tbl26QChallanIDList As String = "TDS_ComputationChallan"
            Dim tbl26QDeducteeDetails As String
            ' The deductee table name carries the tax-year suffix and is quoted with square
            ' brackets for SQL Server or backticks for MySQL.
            If GalreRen_TDS.blnIsMySql = False Then
                tbl26QDeducteeDetails = "[TDSForm140_NonSalaryTDSTransaction_" & GalreRen_TDS.strTaxYear & "]"
            Else
                tbl26QDeducteeDetails = "`TDSForm140_NonSalaryTDSTransaction_" & GalreRen_TDS.strTaxYear & "`"
            End If
            ' Counts deductee rows for this assessee, quarter and return type whose mode is
            ' PANUPDATE, ADD or UPDATE. Rows tagged to a challan that is itself marked ADD for the
            ' same assessee, FY, quarter and return type are left out, because only changes on
            ' existing challans are wanted. The form values are concatenated directly into the SQL
            ' text.
            Dim str26QTDSDetails As String = "Select Count(UpdationMode) as UpdateDeducteeCount From " & tbl26QDeducteeDetails & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter ='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "'  And Upper(UpdationMode) IN ('PANUPDATE','ADD', 'UPDATE') And TagedChallanID Not IN ( Select ChallanID From " & tbl26QChallanIDList & " Where AssesseeNo = " & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='" & cboQuarter.Text & "' And ReturnType ='" & cboReturnType.Text & "' And Upper(UpdationMode) = 'ADD') "
            If GalreRen_TDS.blnIsMySql = False Then
                Dim myReader As SqlDataReader = GetReader(str26QTDSDetails)
                If myReader.Read() Then
                    ' A NULL count is treated as 0. Any count above zero marks the return as
                    ' carrying deductee changes.
                    If Val(IIf(IsDBNull(myReader("UpdateDeducteeCount")) = True, 0, myReader("UpdateDeducteeCount"))) > 0 Then
                        bln26QTDSDetails = True
                    End If
                End If
                myReader.Close()
            Else
                Dim myReader As MySqlDataReader = GetReaderMysql(str26QTDSDetails)
                If myReader.Read() Then
                    If Val(IIf(IsDBNull(myReader("UpdateDeducteeCount")) = True, 0, myReader("UpdateDeducteeCount"))) > 0 Then
                        bln26QTDSDetails = True
                    End If
                End If
                myReader.Close()
            End If

        End If


        If cboReturnType.Text = "Revised" Then
        End If

        strFVUVersion = "1.2"
        ' Picks up the challan file chosen earlier by ImportChallanFile. If none was chosen, this
        ' is empty.
        strCINFilePath = strCINFileName
        If cboReturnType.Text = "Revised" Then
            Dim strExistingTDSFileName As String
            ' Builds SharedFolder\TDS Consolidate File\<FY label>\<TAN>_<first four chars of
            ' FY><last two chars of FY>_26Q_<quarter>.tds, creating each folder level if it is
            ' missing. Substring(0, 4) throws if the FY label has fewer than four characters.
            strExistingTDSFileName = GalreRen_TDS.strSharedFolderPath & "\TDS Consolidate File"
            If Not Directory.Exists(strExistingTDSFileName) Then
                Directory.CreateDirectory(strExistingTDSFileName)
            End If
            strExistingTDSFileName = strExistingTDSFileName & "\" & lblFY.Text

            If Not Directory.Exists(strExistingTDSFileName) Then
                Directory.CreateDirectory(strExistingTDSFileName)
            End If

            strExistingTDSFileName = strExistingTDSFileName & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Strings.Right(lblFY.Text, 2) & "_26Q_" & cboQuarter.Text & ".tds"

            ' When the standard file is absent, strConsolidateFilePath26Q keeps whatever value it
            ' held before this call.
            If File.Exists(strExistingTDSFileName) = True Then
                strConsolidateFilePath26Q = strExistingTDSFileName
            End If

            ' There are three outcomes. If the path is set and the file exists, it is used as is.
            ' If the path is set but the file is gone, the user is asked to browse and the file is
            ' copied without overwrite. If the path is empty, the user is asked to browse and the
            ' file is copied with overwrite.
            If strConsolidateFilePath26Q <> "" Then
                If File.Exists(strConsolidateFilePath26Q) = False Then
                    MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return", vbOKOnly)
                    Dim dlgOpen As New OpenFileDialog()
                    dlgOpen.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    dlgOpen.FilterIndex = 1
                    If dlgOpen.ShowDialog() <> DialogResult.OK Then
                        ' Cancelling the dialog closes VB file number 2 and abandons generation
                        ' without calling GenerateETDSReturn.
                        FileClose(2)
                        Exit Sub
                    End If
                    strExistingTDSFileName = GalreRen_TDS.strSharedFolderPath & "\TDS Consolidate File"
                    If Not Directory.Exists(strExistingTDSFileName) Then
                        Directory.CreateDirectory(strExistingTDSFileName)
                    End If
                    strExistingTDSFileName = strExistingTDSFileName & "\" & lblFY.Text

                    If Not Directory.Exists(strExistingTDSFileName) Then
                        Directory.CreateDirectory(strExistingTDSFileName)
                    End If

                    strExistingTDSFileName = strExistingTDSFileName & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Strings.Right(lblFY.Text, 2) & "_26Q_" & cboQuarter.Text & ".tds"

                    ' This branch is reached only when the standard file was absent at the earlier
                    ' check, so copying without overwrite does not meet an existing target. If the
                    ' file appears in the meantime, File.Copy throws an IOException.
                    File.Copy(dlgOpen.FileName, strExistingTDSFileName)
                    strConsolidateFilePath26Q = strExistingTDSFileName

                End If
            Else
                MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return", vbOKOnly)
                Dim dlgOpen As New OpenFileDialog()
                dlgOpen.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                dlgOpen.FilterIndex = 1
                If dlgOpen.ShowDialog() <> DialogResult.OK Then
                    FileClose(2)
                    Exit Sub
                End If
                strExistingTDSFileName = GalreRen_TDS.strSharedFolderPath & "\TDS Consolidate File"
                If Not Directory.Exists(strExistingTDSFileName) Then
                    Directory.CreateDirectory(strExistingTDSFileName)
                End If
                strExistingTDSFileName = strExistingTDSFileName & "\" & lblFY.Text

                If Not Directory.Exists(strExistingTDSFileName) Then
                    Directory.CreateDirectory(strExistingTDSFileName)
                End If

                strExistingTDSFileName = strExistingTDSFileName & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Strings.Right(lblFY.Text, 2) & "_26Q_" & cboQuarter.Text & ".tds"
                ' Overwrite is allowed here, so a browsed file replaces any file already at the
                ' standard path.
                File.Copy(dlgOpen.FileName, strExistingTDSFileName, True)
                strConsolidateFilePath26Q = strExistingTDSFileName
            End If
        End If
        ' Reached for both return types once all checks pass and, for Revised returns, a
        ' consolidated file path has been settled.
        GenerateETDSReturn()

    End Sub
    ''' <summary>
    ''' Lets the user pick a .csi challan file. It copies the file to strCopyChallanPath and then
    ''' places the certificate file in the chosen file's folder.
    ''' </summary>
    Private Sub ImportChallanFile()
        Dim Target As String
        Dim objFSO As Object
        Dim dlgOpen As New OpenFileDialog()
        dlgOpen.Title = "GalreRen - Select Challan File for Validation of Challan"
        dlgOpen.Filter = "e-TDS e-TCS Files (*.csi)|*.csi"
        dlgOpen.FilterIndex = 1
        dlgOpen.InitialDirectory = strOutFilePath
        dlgOpen.FileName = ""
        dlgOpen.ShowDialog()
        ' The path is stored even when the dialog is cancelled. Cancelling leaves it empty, which
        ' clears any earlier challan selection.
        strCINFileName = dlgOpen.FileName
        strCINFilePath = strCINFileName
        If strCINFilePath = "" Then Exit Sub
        ' Only the copy below is covered by this handler. A failure there shows the error
        ' description and exits without copying the certificate.
        On Error GoTo Line_Import_Error
        objFSO = CreateObject("Scripting.FileSystemObject")
        ' Doubled backslashes in the destination are collapsed to single ones before copying.
        objFSO.CopyFile(strCINFilePath, Replace(strCopyChallanPath, "\\", "\"))
        ' From here on errors are skipped.
        On Error Resume Next
        ' The target is the chosen file's directory with a trailing backslash, so the certificate
        ' name can be appended directly.
        Target = Path.GetDirectoryName(strCINFilePath) & "\"

        CopyNSDLCertificate(Target) ''>> Kept b'coz Preparer may continue to use this version of TDS.<<

Line_Import_Exit:
        Exit Sub

Line_Import_Error:
        MsgBox("frm140_NonSalaryTDS- ImportChallanFile :" & Err.Description)
        Resume Line_Import_Exit
    End Sub
    ''' <summary>
    ''' Replaces any existing certificate file in the given folder with the copy under the
    ''' application's FVU Current26 folder. Every error is ignored, so a missing source file fails
    ''' silently.
    ''' </summary>
    Private Sub CopyNSDLCertificate(ByVal strOutFilePath As String)
        On Error Resume Next
        ' The parameter is passed ByVal, so normalising it here does not change the form field of
        ' the same name.
        strOutFilePath = Replace(strOutFilePath, "\\", "\")
        If File.Exists(strOutFilePath & "e-mudhra.cer") = True Then My.Computer.FileSystem.DeleteFile(strOutFilePath & "e-mudhra.cer")
        File.Copy(Application.StartupPath() & "\FVU Current26\e-mudhra.cer", strOutFilePath & "e-mudhra.cer", True)

    End Sub

End Class
