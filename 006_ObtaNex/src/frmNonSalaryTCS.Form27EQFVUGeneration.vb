' Builds the quarterly 27EQ return file for the non-salary collection form, and imports a challan
' file for validation. The F9 handler checks the license, branch, quarter, return type and
' responsible-person fields. It then saves deductor and challan data and calls the generation
' routine. For original returns, generation validates the deductor details. For revised returns,
' it counts added and updated challans in the grid, queries the year's transaction table for
' changed collectee rows, and finds or asks for the consolidated .tds file. It then hands over to
' GenerateETDSReturn through shared module-level flags and paths.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    Private Sub btnF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF9.Click

        ' Any runtime error jumps to L1, which shows the error text, then resumes at L0 and
        ' leaves, so a failure anywhere stops the whole generation.
        On Error GoTo L1

        ' An expired demo is stopped outright. Other license types not handled below, such as a
        ' running demo, pass through to the field checks.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your License Version Expired. Contact Bluefield Softworks Ltd", MsgBoxStyle.Information)
            Exit Sub
        End If

        If LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                ' An empty case lets the corporate product continue. Every other licensed product is
                ' stopped.
                Case License_Product.ETDS_CORPORATE
                Case Else
                    MsgBox("FVU Generation From Computation is available only in e-TDS Corporate License.", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' Index 0 of the branch list is the all-branches entry, so generation runs only on the
        ' combined view.
        If cboBranch.SelectedIndex <> 0 Then
            MsgBox("Please select Branch as All Branches in view by branches to Generate FVU File", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Index 0 of the quarter list is treated like a blank text, meaning no quarter chosen.
        If (cboQuarter.Text = "" Or cboQuarter.SelectedIndex = 0) Then
            MsgBox("Please select the Quarter for which you want to Generate FVU File", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If

        If cboReturnType.SelectedIndex = -1 Or cboReturnType.Text = "" Then
            MsgBox("Please select the Return Type for which you want to Generate FVU File", MsgBoxStyle.Information)
            cboReturnType.Focus()
            Exit Sub
        End If

        If Trim(txtPRPAN.Text) = "" Then
            MsgBox("Please give the PAN of Person Responsible." & vbCrLf & _
                  "Mandatory to mention the PAN  of Person Responsible. ", MsgBoxStyle.Information)
            ' For a missing responsible-person PAN or branch, the F1 handler runs before focus
            ' moves to the empty field.
            btnF1_Click(sender, e)
            txtPRPAN.Focus()
            Exit Sub
        End If

        If Trim(txtBranch.Text) = "" Then
            MsgBox("Please give Collector Branch / Division." & vbCrLf & _
                   "Mandatory to mention the Collector Branch / Division. ", MsgBoxStyle.Information)
            btnF1_Click(sender, e)
            txtBranch.Focus()
            Exit Sub
        End If

        ' Deductor and challan data are saved before generation. For revised returns, generation
        ' reads challan rows back from the database when checking updated collectees.
        SaveDeductorInfo()


        SaveChallanDetails()


        Generate27EQFVUFileFromComputation()


L0:
        Exit Sub

L1:
        MsgBox("frmNonSalaryTCS - btnF9_Click :" & vbCrLf & Err.Description)
        Resume L0

    End Sub

    Private Sub Generate27EQFVUFileFromComputation()

        On Error GoTo L1

        Dim lngRecordCount As Long

        ' Only original returns go through these deductor checks. A revised return skips them all
        ' and goes straight to the challan and collectee scan.
        If cboReturnType.Text = "Original" Then
            If Trim(txtPAN.Text) = "" Then
                MsgBox("Please give the PAN of Deductor." & vbCrLf & _
                         "Mandatory to mention the PAN  of the Deductor. If deductor is not required to have a PAN mention " & _
                         "PANNOTREQD", MsgBoxStyle.Information)
                txtPAN.Focus()
                Exit Sub
            End If

            If CheckTAN(frmAssesseeIndex.txtTAN.Text) = False Then
                MsgBox("Mention the 10 Character  TAN of the deductor.  Should be all CAPITALS. Update it in your Assessee Index", MsgBoxStyle.Information)
                Exit Sub
            End If

            If Trim(txtEmail.Text) = "" And Trim(txtPREmail.Text) = "" Then
                MsgBox("E-mail id of deductor/collector or person responsible for deducting/collecting tax should be provided.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                Exit Sub
            End If

            ' Government deductors may give any one of the deductor or responsible-person STD,
            ' phone or mobile fields. All other types must give the responsible person's mobile. A
            ' blank deductor type falls into the second branch, so the mobile is asked for before
            ' the type message below.
            If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then
                If Trim(txtSTD.Text) = "" And Trim(txtPhone.Text) = "" And Trim(txtPRSTD.Text) = "" And Trim(txtPRPhone.Text) = "" And Trim(txtPRMobileNo.Text) = "" Then
                    MsgBox("Either mobile no. should be provided or Telephone no. and STD code of deductor or responsible person should be provided.", MsgBoxStyle.Information)
                    ShowDeductorInfo()
                    txtPRMobileNo.Focus()
                    Exit Sub
                End If
            Else
                If Trim(txtPRMobileNo.Text) = "" Then
                    MsgBox("Mobile no. of responsible person should be provided.", MsgBoxStyle.Information)
                    ShowDeductorInfo()
                    txtPRMobileNo.Focus()
                    Exit Sub
                End If
            End If

            If cboDeductorType.Text = "" Then
                MsgBox("Please select the Type of the Deductor.", MsgBoxStyle.Information)
                ShowDeductorInfo()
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

            ' A blank PIN, or one shorter than 6 characters after trimming, is refused. Longer
            ' values pass unchecked.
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

            ' STD code and phone must be given together. These two checks compare the raw text, so
            ' a value of only spaces counts as given.
            If txtPRSTD.Text = "" And txtPRPhone.Text <> "" Then
                MsgBox("Please give proper STD Code of the Person Responsible if Telephone Number is given.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRSTD.Focus()
                Exit Sub
            End If

            If txtPRSTD.Text <> "" And txtPRPhone.Text = "" Then
                MsgBox("Please give proper Phone No. of the Person Responsible if STD Code is given", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRPhone.Focus()
                Exit Sub
            End If

            ' A given mobile is checked only for its trimmed length, not whether the characters are
            ' digits.
            If Trim(txtPRMobileNo.Text) <> "" And Len(Trim(txtPRMobileNo.Text)) <> 10 Then
                MsgBox("Please enter valid 10 digit Mobile Number of the Person Responsible.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRMobileNo.Focus()
                Exit Sub
            End If

            If (cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government") And _
                Trim(txtAIN.Text) = "" Then
                MsgBox("In Case of Central or State Government Deductor AIN Code of PAO/TO/CDDO is required. Please give the AIN", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtAIN.Focus()
                lngRecordCount = lngRecordCount + 1
                Exit Sub
            End If

        End If

        ' The challan counters and flags are reset on every run, so values left by an earlier
        ' generation don't carry into this one.
        int27EQChallanAdded = 0
        int27EQChallanCorrected = 0
        bln27EQChallanAdded = False

        bln27EQTDSDetails = False
        bln27EQChallanDetails = False

        If cboReturnType.Text = "Revised" Then

            ' The save dialog must be confirmed. If it returns False, nothing is generated.
            If OpenSaveDialog(txtDeductorName.Text, "27E" & cboQuarter.Text & "C", "") = False Then
                Exit Sub
            End If

            Application.DoEvents()

            bln27EQDeductorDetails = True

            ' Column 2 of each challan row is read as a mode by its first letter: "A" counts as an
            ' added challan and "U" as a corrected one. For example, rows "A", "U", "A" give two
            ' added, one corrected, and set both flags.
            For lngRecordCount = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1

                If sprChallan_Sheet1.Cells(lngRecordCount, 2).Text.StartsWith("A") Then
                    int27EQChallanAdded = int27EQChallanAdded + 1
                    bln27EQChallanAdded = True
                End If

                If sprChallan_Sheet1.Cells(lngRecordCount, 2).Text.StartsWith("U") Then
                    int27EQChallanCorrected = int27EQChallanCorrected + 1
                    bln27EQChallanDetails = True
                End If
            Next

            Dim strSql As String
            Dim strTableName As String
            Dim strTCSFullTableName As String
            strTableName = "TDS_ComputationChallan"

            ' The transaction table is per financial year and is quoted with brackets for SQL
            ' Server or backticks for MySQL. Single quotes in the combo and label text are doubled
            ' before being placed into the SQL.
            If blnIsMySql = False Then
                strTCSFullTableName = "[TDS_NonSalaryTCSTransaction_" & lblFY.Text & " ]"
            Else
                strTCSFullTableName = "`TDS_NonSalaryTCSTransaction_" & lblFY.Text & "`"
            End If

            ' The query counts collectee rows in PANUPDATE, ADD or UPDATE mode, matched
            ' case-insensitively through Upper. It leaves out rows tagged to a challan that is
            ' itself being added in the same year, quarter and return type. Any count above zero
            ' marks collectee details as changed.
            strSql = "Select Count(UpdationMode) as UpdateDeducteeCount From " & strTCSFullTableName & "  Where" & _
                         " AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "'" & _
                         "  And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "' " & _
                         " And Upper(UpdationMode) IN ('PANUPDATE','ADD'," & _
                         " 'UPDATE') And TagedChallanID Not IN ( Select ChallanID From " & strTableName & "" & _
                         " Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FY='" & Replace(lblFY.Text, "'", "''") & "'" & _
                         " And Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "'" & _
                         " And Upper(UpdationMode) = 'ADD') "


            If blnIsMySql = False Then
                Dim drsChkDeductees As SqlDataReader

                drsChkDeductees = GetReader(strSql)

                If drsChkDeductees.Read Then
                    ' A NULL count is read as 0, so it leaves the flag off.
                    If Val(IIf(IsDBNull(drsChkDeductees.Item("UpdateDeducteeCount")) = True, 0, drsChkDeductees.Item("UpdateDeducteeCount"))) > 0 Then
                        bln27EQTDSDetails = True
                    End If
                End If

                drsChkDeductees.Close()

            Else

                Dim drwChkDeductees As MySqlDataReader

                drwChkDeductees = GetReaderMysql(strSql)

                If drwChkDeductees.Read Then
                    If Val(IIf(IsDBNull(drwChkDeductees.Item("UpdateDeducteeCount")) = True, 0, drwChkDeductees.Item("UpdateDeducteeCount"))) > 0 Then
                        bln27EQTDSDetails = True
                    End If
                End If

                drwChkDeductees.Close()

            End If


        End If

        ' The FVU version and challan file path are globals that GenerateETDSReturn runs with, so
        ' they are set just before it is called.
        strFVUVersion = "9.5"
        strCINFilePath = strCINFileName

        If cboReturnType.Text = "Revised" Then

            Dim strConsolidateFilePath As String
            ' Consolidated files live under the shared folder, in a "TDS Consolidate File"
            ' subfolder and then a folder per year. Each level is created if it is missing.
            strConsolidateFilePath = strSharedFolderPath & "\TDS Consolidate File"
            If Directory.Exists(strConsolidateFilePath) = False Then Directory.CreateDirectory(strConsolidateFilePath)

            strConsolidateFilePath = strConsolidateFilePath & "\" & lblFY.Text
            If Directory.Exists(strConsolidateFilePath) = False Then Directory.CreateDirectory(strConsolidateFilePath)

            Dim temp27EQCFileName As String

            ' The file name joins the TAN, the first four and last two characters of the year
            ' label, "_27EQ_" and the quarter. A label shaped "XXXX-YY" gives
            ' TAN_XXXXYY_27EQ_quarter.tds.
            temp27EQCFileName = strConsolidateFilePath & "\" & frmAssesseeIndex.txtTAN.Text & "_" & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_27EQ_" & cboQuarter.Text & ".tds"

            ' A file already stored under the expected name wins over any path remembered from
            ' before.
            If File.Exists(temp27EQCFileName) Then
                strConsolidateFilePath27EQ = temp27EQCFileName
            End If

            ' A remembered path whose file is gone makes the user browse for it. The pick is
            ' copied into the shared folder without overwriting, and that copy becomes the path
            ' used.
            If strConsolidateFilePath27EQ <> "" Then
                If File.Exists(strConsolidateFilePath27EQ) = False Then

                    MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return")

                    Dim fDialog As New OpenFileDialog

                    fDialog.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    fDialog.FilterIndex = 1
                    ' Cancelling the browse dialog leaves the routine without generating.
                    If fDialog.ShowDialog() <> DialogResult.OK Then
                        FileClose(2)
                        Exit Sub
                    End If

                    Dim strCopyFilePath As String

                    strCopyFilePath = strSharedFolderPath & "\TDS Consolidate File"
                    If Directory.Exists(strCopyFilePath) = False Then Directory.CreateDirectory(strCopyFilePath)

                    strCopyFilePath = strCopyFilePath & "\" & lblFY.Text
                    If Directory.Exists(strCopyFilePath) = False Then Directory.CreateDirectory(strCopyFilePath)

                    strCopyFilePath = strCopyFilePath & "\" & frmAssesseeIndex.txtTAN.Text & "_" & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_27EQ_" & cboQuarter.Text & ".tds"

                    File.Copy(fDialog.FileName, strCopyFilePath)
                    strConsolidateFilePath27EQ = strCopyFilePath

                End If
            Else
                ' If no path was ever set, the user must browse. Here the copy overwrites any file
                ' already at the target name.
                MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return")

                Dim fDialog As New OpenFileDialog

                fDialog.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                fDialog.FilterIndex = 1
                If fDialog.ShowDialog() <> DialogResult.OK Then
                    FileClose(2)
                    Exit Sub
                End If

                Dim strCopyFilePath As String

                strCopyFilePath = strSharedFolderPath & "\TDS Consolidate File"
                If Directory.Exists(strCopyFilePath) = False Then Directory.CreateDirectory(strCopyFilePath)

                strCopyFilePath = strCopyFilePath & "\" & lblFY.Text
                If Directory.Exists(strCopyFilePath) = False Then Directory.CreateDirectory(strCopyFilePath)

                strCopyFilePath = strCopyFilePath & "\" & frmAssesseeIndex.txtTAN.Text & "_" & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_27EQ_" & cboQuarter.Text & ".tds"

                File.Copy(fDialog.FileName, strCopyFilePath, True)
                strConsolidateFilePath27EQ = strCopyFilePath

            End If
        End If

        ' Generation runs for both return types, once validation or file lookup has passed.
        GenerateETDSReturn()

L0:
        Exit Sub

L1:
        MsgBox("Error at frmNonSalaryTCS : Generate27EQFVUFileFromComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    Private Sub ImportChallanFile()

        On Error GoTo L1

        Dim cdlg1 As New OpenFileDialog

        ' Picks a .csi challan file, starting in the output folder.
        cdlg1.Title = "TaxPro - Select Challan File for Validation of Challan"
        cdlg1.Filter = "e-TDS e-TCS Files (*.csi)|*.csi"
        cdlg1.FilterIndex = 1
        cdlg1.InitialDirectory = strOutFilePath
        cdlg1.FileName = ""
        cdlg1.ShowDialog()


        ' The dialog's result is not checked. A blank file name after closing is what ends the
        ' import.
        strCINFileName = cdlg1.FileName
        strCINFilePath = strCINFileName
        If strCINFilePath = "" Then Exit Sub
        'copy e-Mudhra certificate in the Challan file path from current folder
        On Error GoTo L1
        Dim strChallanOutFilePath As String
        Dim objFSO
        ' The file system object is late-bound and copies the chosen file to the stored challan
        ' copy path. Doubled backslashes in that path are collapsed to one first.
        objFSO = CreateObject("Scripting.FileSystemObject")
        objFSO.CopyFile(strCINFilePath, Replace(strCopyChallanPath, "\\", "\"))
        ' The certificate goes into the folder holding the chosen challan file. The trailing
        ' backslash is added here because CopyNSDLCertificate appends the file name directly.
        strChallanOutFilePath = System.IO.Path.GetDirectoryName(strCINFilePath) & "\"
        CopyNSDLCertificate(strChallanOutFilePath)



L0:
        Exit Sub
L1:
        MsgBox("frmNonSalaryTCS- ImportChallanFile :" & Err.Description)
        Resume L0

    End Sub


    Private Sub CopyNSDLCertificate(ByVal strOutFilePath As String)
        ' Errors are ignored here, so a missing source certificate or a locked target fails
        ' silently, and the caller carries on.
        On Error Resume Next
        strOutFilePath = Replace(strOutFilePath, "\\", "\")
        ' Any old certificate is deleted first, then the copy from the program's "FVU Current"
        ' subfolder overwrites in any case.
        If File.Exists(strOutFilePath & "e-mudhra.cer") Then
            My.Computer.FileSystem.DeleteFile(strOutFilePath & "e-mudhra.cer")
        End If
        File.Copy(Application.StartupPath & "\FVU Current\e-mudhra.cer", strOutFilePath & "e-mudhra.cer", True)

    End Sub

End Class
