' Collects, checks and saves the deductor details needed to build a quarterly salary TDS return
' file for the form, and then hands off to the generator for the financial year. btnF9_Click runs
' the first checks and saves the deductor and challan details. It then calls a generator chosen by
' the year label. The older-year generator checks the deductor fields for Original returns. For
' Revised returns it asks for an output file through OpenSaveDialog, counts added and updated
' challans and deductee rows, and finds the consolidated file before calling GenerateETDSReturn.
' All counts, flags and paths go into shared fields rather than return values.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports System.IO

Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run from cheapest to most specific, and the first failing check shows a message and
    ''' stops. Saving happens only after every check passes, so an incomplete request never writes
    ''' deductor or challan data.
    ''' </summary>
    Private Sub btnF9_Click(sender As Object, e As EventArgs) Handles btnF9.Click
        On Error GoTo ERR1
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your License Version Expired. Contact Brightfield Softworks", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Only the two named product tiers are refused here. Any other licensed product falls
        ' through the empty Case Else and continues.
        If LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct

                Case License_Product.ETDS_STANDARD, License_Product.ETDS_PROFESSIONAL
                    MsgBox("FVU Generation From Computation is available only in e-TDS Corporate License.", MsgBoxStyle.Information)
                    Exit Sub
                Case Else
            End Select

        End If
        ' Index 0 of the branch list is the all-branches entry, so a single-branch view is refused
        ' because the return must cover the whole deductor.
        If cboBranch.SelectedIndex <> 0 Then
            MsgBox("Please select Branch as All Branches in view by branches to Generate FVU File", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Index 0 of the quarter list is not a real quarter, so it is treated the same as no
        ' selection.
        If cboQuarter.Text = "" Or cboQuarter.SelectedIndex = 0 Then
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
            MsgBox("Please give the PAN of Person Responsible." & vbCrLf & "Mandatory to mention the PAN  of Person Responsible. ", MsgBoxStyle.Information)
            ' Calls the F1 button's handler with the same sender and arguments before putting
            ' focus on the empty field.
            btnF1_Click(sender, e)
            txtPRPAN.Focus()
            Exit Sub
        End If

        If Trim(txtBranch.Text) = "" Then
            MsgBox("Please give the Employer Branch / Division." & vbCrLf & "Mandatory to mention the Employer Branch / Division. ", MsgBoxStyle.Information)
            btnF1_Click(sender, e)
            txtBranch.Focus()
            Exit Sub
        End If
        ' Both saves must finish before generation, so the generator works from the values just
        ' entered on the form rather than older stored ones.
        SaveDeductorInfo()
        SaveChallanDetails()

        ' This is an ordinal string comparison, which works for labels in the "YYYY-YYYY" form.
        ' For example, "2017-2018" sorts before "2018-2019" and takes the older generator, while
        ' "2018-2019" and later go to the newer one.
        If lblFY.Text < "2018-2019" Then
            Generate24QFVUFileFromComputation()
        Else
            Generate24QFVUFileFromComputationFY201819Onwards()
        End If

EXIT1:
        Exit Sub

ERR1:
        MsgBox("frmSalaryTDSComputation - btnF9_Click :" & vbCrLf & Err.Description)
        Resume EXIT1
    End Sub
    ''' <summary>
    ''' Moves the deductor group box to a fixed place and size over the form and brings it to the
    ''' front. The validation steps call it before focusing a field, so the field the user must fix
    ''' can be seen.
    ''' </summary>
    Private Sub ShowDeductorInfo()
        On Error GoTo ERR1
        grpDeductorInfo.BringToFront()
        grpDeductorInfo.Left = 3
        grpDeductorInfo.Top = 75
        grpDeductorInfo.Width = 1010
        grpDeductorInfo.Height = 624
        grpDeductorInfo.Visible = True
EXIT1:
        Exit Sub
ERR1:
        MsgBox("Error at frmSalaryTDSComputation : ShowDeductorInfo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EXIT1
    End Sub

    ''' <summary>
    ''' Asks the user where to write the return and opens that file as file number 2 for output,
    ''' which replaces any existing content. It also fills the shared path fields that later steps
    ''' use to place the error report and companion files. It returns False when the dialog is
    ''' cancelled or an error occurs.
    ''' </summary>
    Public Function OpenSaveDialog(strName As String, strFormNo As String, Optional strTAN As String = "") As Boolean
        On Error GoTo ERR1
        Dim strChar As String
        Dim varName As Object
        Dim strName1 As Object
        Dim STR1 As String
        Dim str3 As String
        Dim str7 As String

        ' The default file prefix comes from the name's word initials when there is no TAN, and
        ' from characters 3 to 5 of the TAN otherwise. For example, "Sunrise Retail Traders" gives
        ' "SRT", so with form number "24Q1C" the suggested name is "SRT24Q1C".
        If frmAssesseeIndex.txtTAN.Text = "" Then
            strChar = ""
            strName1 = Split(strName)
            For Each varName In strName1
                strChar = strChar & UCase(Strings.Left(varName, 1))
            Next varName
        Else
            strChar = UCase(Mid(frmAssesseeIndex.txtTAN.Text, 3, 3))
        End If
        ' Errors up to opening the output file still go to ERR1, so the function returns True only
        ' once the dialog is confirmed and the file is open.
        On Error GoTo ERR1
        Dim ObjSave As New SaveFileDialog
        ObjSave.Filter = "Text Files (*.txt)|*.txt"
        ObjSave.FilterIndex = 1
        ObjSave.FileName = Strings.Left(strChar, 3) & strFormNo
        If ObjSave.ShowDialog = DialogResult.Cancel Then
            OpenSaveDialog = False
            Exit Function
        Else
            str3 = ObjSave.FileName
            ' If the dialog gives back only the bare suggested name with no folder, the file is
            ' placed in the root of drive C with a .txt extension.
            If Strings.Left(strChar, 3) & strFormNo = str3 Then
                str3 = "C:\" & Strings.Left(strChar, 3) & strFormNo & ".txt"
            End If
        End If

        STR1 = str3
        ' The error report name uses the same three-character prefix and form number, so
        ' "SRT24Q1C" gives "SRT24Q1Cerr.html".
        strErrorHTMLFileName = Strings.Left(strChar, 3) & strFormNo & "err.html"
        strInFilePath = STR1
        strErrorDirPath = Mid(STR1, 1, Len(STR1) - Len(str7))
        strOutFilePath = Mid(STR1, 1, Len(STR1) - Len(str7))
        ' Removes the chosen file name with its extension. "D:\Returns\SRT24Q1C.txt" less
        ' "SRT24Q1C.txt" gives "D:\Returns\".
        strOutDirPath = Mid(STR1, 1, Len(STR1) - Len(System.IO.Path.GetFileName(STR1)))
        str27APath = strOutDirPath
        strCopyChallanPath = strOutDirPath

        ' File number 2 stays open after this function returns. Callers that stop before
        ' generating must close it, as the consolidated-file cancel paths do.
        FileOpen(2, str3, OpenMode.Output)

        ' From here on, errors are ignored, so a failure to delete the certificate file next to
        ' the output cannot undo a return of True once the output file is open.
        On Error Resume Next
        My.Computer.FileSystem.DeleteFile(strOutDirPath & "e-mudhra.cer")
        OpenSaveDialog = True
EXIT1:
        Exit Function

ERR1:
        OpenSaveDialog = False
        MsgBox("Error at frmSalaryTDSComputation : OpenSaveDialog " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EXIT1
    End Function

    ''' <summary>
    ''' For Original returns, this method checks the deductor and person-responsible details in
    ''' order, and the first failure shows the deductor panel and stops. For Revised returns, it
    ''' opens the output file, works out which challan, deductee and salary sections changed, and
    ''' finds the consolidated file the revision is based on. It then calls GenerateETDSReturn,
    ''' which runs with the shared counters and flags set here.
    ''' </summary>
    Private Sub Generate24QFVUFileFromComputation()
        Dim int24QDeducteeTotalNumber As Int64
        Dim Cnt As Int64
        On Error GoTo ERR1
        Dim strSQL As String
        Dim strChallanSQLTable As String
        Dim strSQLTable As String

        If cboReturnType.Text = "Original" Then
            If Trim(txtPAN.Text) = "" Then
                MsgBox("Please give the PAN of Deductor." & vbCrLf & "Mandatory to mention the PAN  of the Deductor. If deductor is not required to have a PAN mention PANNOTREQD", MsgBoxStyle.Information)
                txtPAN.Focus()
                Exit Sub
            End If

            If CheckTAN(frmAssesseeIndex.txtTAN.Text) = False Then
                MsgBox("Mention the 10 Character  TAN of the deductor.  Should be all CAPITALS. Update it in your Assessee Index", MsgBoxStyle.Information)
                Exit Sub

            End If

            ' At least one of the two e-mail fields is enough. Only when both are blank is
            ' generation stopped.
            If Trim(txtEmail.Text) = "" And Trim(txtPREmail.Text) = "" Then
                MsgBox("E-mail id of deductor/collector or person responsible for deducting/collecting tax should be provided.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                Exit Sub
            End If

            ' Government deductors pass if any one of the five phone fields is filled. All other
            ' deductor types must give the person responsible's mobile number.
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

            ' A PIN passes when it has six or more characters after trimming. Shorter values and
            ' blank values are both refused.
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

            ' An STD code and a telephone number must be given together. These two checks refuse a
            ' value given without its partner.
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

            ' The mobile number is optional at this point, but when it is given its trimmed length
            ' must be exactly 10.
            If Trim(txtPRMobileNo.Text) <> "" And Len(Trim(txtPRMobileNo.Text)) <> 10 Then
                MsgBox("Please enter valid 10 digit Mobile Number of the Person Responsible.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRMobileNo.Focus()
                Exit Sub
            End If

            If (cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government") And Trim(txtAIN.Text) = "" Then
                MsgBox("In Case of Central or State Government Deductor AIN Code of PAO/TO/CDDO is required. Please give the AIN", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtAIN.Focus()
                int24QDeducteeTotalNumber = int24QDeducteeTotalNumber + 1
                Exit Sub
            End If
        End If

        ' These counters and flags are shared fields, not locals, so they are cleared on every run
        ' to stop counts from an earlier generation carrying over into this one.
        int24QChallanAdded = 0
        int24QChallanCorrected = 0
        bln24QChallanAdded = False

        bln24QTDSDetails = False
        bln24QChallanDetails = False
        If cboReturnType.Text = "Revised" Then
            ' The form number is "24" followed by the quarter and "C". For example, quarter "Q3"
            ' gives "24Q3C". Cancelling the dialog ends the generation before anything else is
            ' read.
            If OpenSaveDialog(txtDeductorName.Text, "24" & cboQuarter.Text & "C") = False Then
                Exit Sub
            End If
            Application.DoEvents()

            bln24QDeductorDetails = True
            ' Each non-empty challan row is sorted by the first letter of column 2. Text starting
            ' with "A" counts as an added challan and text starting with "U" as an updated one,
            ' and a row matching neither is not counted.
            For Cnt = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                If sprChallan_Sheet1.Cells(Cnt, 2).Text.StartsWith("A") = True Then
                    int24QChallanAdded = int24QChallanAdded + 1
                    bln24QChallanAdded = True
                End If

                If sprChallan_Sheet1.Cells(Cnt, 2).Text.StartsWith("U") = True Then
                    int24QChallanCorrected = int24QChallanCorrected + 1
                    bln24QChallanDetails = True
                End If
            Next
            strChallanSQLTable = "TDS_ComputationChallan"
            If blnIsMySql = False Then
                ' SQL Server keeps the hyphen in the table name and so needs brackets, giving
                ' "[TDS_SalaryTDSTransaction_2017-2018]". MySQL uses underscores instead, giving
                ' "TDS_SalaryTDSTransaction_2017_2018".
                strSQLTable = "[TDS_SalaryTDSTransaction_" & lblFY.Text & "]"
            Else
                strSQLTable = "TDS_SalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")
            End If
            ' Counts deductee rows for this quarter and return type that were added, updated or
            ' had their PAN updated. Rows tagged to a challan that was itself added in this
            ' revision are left out, so the TDS-details flag is raised only for changes under
            ' challans that already existed.
            strSQL = "Select Count(UpdationMode) as UpdateDeducteeCount From " & strSQLTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter ='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "'  And Upper(UpdationMode) IN ('PANUPDATE','ADD', 'UPDATE') And TagedChallanID Not IN ( Select ChallanID From " & strChallanSQLTable & " Where AssesseeNo = " & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='" & cboQuarter.Text & "' And ReturnType ='" & cboReturnType.Text & "' And Upper(UpdationMode) = 'ADD') "
            If blnIsMySql = False Then
                Dim rsCheck As SqlClient.SqlDataReader
                rsCheck = GetReader(strSQL)
                If rsCheck.Read = True Then

                    ' The count comes back as a single row. A null count is read as 0, and any
                    ' count above zero raises the TDS-details flag.
                    If Val(IIf(IsDBNull(rsCheck.Item("UpdateDeducteeCount")) = True, 0, rsCheck.Item("UpdateDeducteeCount"))) > 0 Then
                        bln24QTDSDetails = True
                    End If
                End If

                rsCheck.Close()
            Else
                Dim rsCheck As MySql.Data.MySqlClient.MySqlDataReader
                rsCheck = GetReaderMysql(strSQL)
                If rsCheck.Read = True Then

                    If Val(IIf(IsDBNull(rsCheck.Item("UpdateDeducteeCount")) = True, 0, rsCheck.Item("UpdateDeducteeCount"))) > 0 Then
                        bln24QTDSDetails = True
                    End If
                End If

                rsCheck.Close()
            End If
        End If

        If blnIsMySql = False Then
            strSQLTable = "[TDS_AnnualSalaryTDSTransaction_" & lblFY.Text & "]"
        Else
            strSQLTable = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")
        End If
        int24QSalaryCorrected = 0
        bln24QSalaryDetail = False
        ' Annual salary details belong only to the fourth-quarter return, so the salary counts are
        ' worked out only for Q4 and stay at zero and False for the other quarters.
        If cboQuarter.Text = "Q4" Then
            CheckAnnualSalaryTDSTransactionTable()
            ' Salary rows marked ADD or DELETE count as corrected salary detail. PAN updates are
            ' counted apart in the second query below, so each kind sets its own flag.
            strSQL = "Select Count(*) as SalaryCorrected From " & strSQLTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType ='" & cboReturnType.Text & "' And Upper(UpdationMode) IN ('ADD', 'DELETE')"
            Dim int24QPanSalaryCorrected As Long
            If blnIsMySql = False Then
                Dim rsCheck As SqlClient.SqlDataReader
                rsCheck = GetReader(strSQL)
                If rsCheck.Read = True Then
                    int24QSalaryCorrected = Val(IIf(IsDBNull(rsCheck.Item("SalaryCorrected")) = True, 0, rsCheck.Item("SalaryCorrected")))
                    If int24QSalaryCorrected > 0 Then
                        bln24QSalaryDetail = True
                    Else
                        bln24QSalaryDetail = False
                    End If
                End If

                rsCheck.Close()

            Else
                Dim rsCheck As MySql.Data.MySqlClient.MySqlDataReader
                rsCheck = GetReaderMysql(strSQL)
                If rsCheck.Read = True Then
                    int24QSalaryCorrected = Val(IIf(IsDBNull(rsCheck.Item("SalaryCorrected")) = True, 0, rsCheck.Item("SalaryCorrected")))
                    If int24QSalaryCorrected > 0 Then
                        bln24QSalaryDetail = True
                    Else
                        bln24QSalaryDetail = False
                    End If
                End If

                rsCheck.Close()

            End If

            bln24QPanSalaryDetail = False
            strSQL = "Select Count(*) as SalaryCorrected From " & strSQLTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType ='" & cboReturnType.Text & "' And Upper(UpdationMode) IN ('PANUPDATE')"
            If blnIsMySql = False Then
                Dim rsCheck As SqlClient.SqlDataReader
                rsCheck = GetReader(strSQL)
                If rsCheck.Read = True Then
                    int24QPanSalaryCorrected = Val(IIf(IsDBNull(rsCheck.Item("SalaryCorrected")) = True, 0, rsCheck.Item("SalaryCorrected")))
                    If int24QPanSalaryCorrected > 0 Then
                        bln24QPanSalaryDetail = True
                    Else
                        bln24QPanSalaryDetail = False
                    End If
                End If

                rsCheck.Close()
            Else
                Dim rsCheck As MySql.Data.MySqlClient.MySqlDataReader
                rsCheck = GetReaderMysql(strSQL)
                If rsCheck.Read = True Then
                    int24QPanSalaryCorrected = Val(IIf(IsDBNull(rsCheck.Item("SalaryCorrected")) = True, 0, rsCheck.Item("SalaryCorrected")))
                    If int24QPanSalaryCorrected > 0 Then
                        bln24QPanSalaryDetail = True
                    Else
                        bln24QPanSalaryDetail = False
                    End If
                End If

                rsCheck.Close()
            End If

        End If

        If cboReturnType.Text = "Revised" Then
        End If

        ' Sets the shared FVU version value and points the CIN file path at the stored CIN file
        ' name before the return is built.
        strFVUVersion = "9.5"
        strCINFilePath = strCINFileName
        ' A Revised return needs the consolidated file of the return it revises. The copy is kept
        ' under the shared folder in "TDS Consolidate File" and then a folder for the financial
        ' year, and both folders are created if they are missing.
        If cboReturnType.Text = "Revised" Then
            Dim strConsolidatedAssesseeFilePath As String
            Dim strConsolidatedFolderPath As String = strSharedFolderPath & "\TDS Consolidate File"
            If Not Directory.Exists(strConsolidatedFolderPath) Then
                Directory.CreateDirectory(strConsolidatedFolderPath)
            End If
            strConsolidatedFolderPath = strConsolidatedFolderPath & "\" & lblFY.Text
            If Not Directory.Exists(strConsolidatedFolderPath) Then
                Directory.CreateDirectory(strConsolidatedFolderPath)
            End If
            ' The file name joins the TAN, the first four and last two characters of the year, the
            ' form and the quarter. For example, TAN "ABCD12345E", year "2017-2018" and quarter
            ' "Q3" give "ABCD12345E_201718_24Q_Q3.tds".
            strConsolidatedAssesseeFilePath = strConsolidatedFolderPath & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Strings.Right(lblFY.Text, 2) & "_24Q_" & cboQuarter.Text & ".tds"
            ' A consolidated file already present in the shared folder takes precedence over any
            ' path remembered from earlier.
            If File.Exists(strConsolidatedAssesseeFilePath) = True Then
                strConsolidateFilePath24Q = strConsolidatedAssesseeFilePath
            End If

            ' If a path is remembered but its file no longer exists, the user is asked to browse
            ' for the file. Cancelling closes file number 2, opened earlier by OpenSaveDialog, and
            ' stops.
            If strConsolidateFilePath24Q <> "" Then
                If Not File.Exists(strConsolidateFilePath24Q) Then
                    MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return")
                    Dim dlgOpen As New OpenFileDialog
                    dlgOpen.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    dlgOpen.FilterIndex = 1
                    If dlgOpen.ShowDialog() = DialogResult.Cancel Then
                        FileClose(2)
                        Exit Sub
                    End If
                    strConsolidatedFolderPath = strSharedFolderPath & "\TDS Consolidate File"
                    If Not Directory.Exists(strConsolidatedFolderPath) Then
                        Directory.CreateDirectory(strConsolidatedFolderPath)
                    End If
                    strConsolidatedFolderPath = strConsolidatedFolderPath & "\" & lblFY.Text
                    If Not Directory.Exists(strConsolidatedFolderPath) Then
                        Directory.CreateDirectory(strConsolidatedFolderPath)
                    End If
                    strConsolidatedAssesseeFilePath = strConsolidatedFolderPath & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Strings.Right(lblFY.Text, 2) & "_24Q_" & cboQuarter.Text & ".tds"

                    ' Copy without overwrite raises an error if the target already exists, which
                    ' jumps to ERR1 and no return is generated.
                    File.Copy(dlgOpen.FileName, strConsolidatedAssesseeFilePath)
                    strConsolidateFilePath24Q = strConsolidatedAssesseeFilePath

                End If
            Else
                ' When no path is known at all, the user is asked to browse for the file. Unlike
                ' the branch above, this copy overwrites any existing file of the same name.
                MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return")
                Dim dlgOpen As New OpenFileDialog
                dlgOpen.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                dlgOpen.FilterIndex = 1
                If dlgOpen.ShowDialog() = DialogResult.Cancel Then
                    FileClose(2)
                    Exit Sub
                End If
                strConsolidatedFolderPath = strSharedFolderPath & "\TDS Consolidate File"
                If Not Directory.Exists(strConsolidatedFolderPath) Then
                    Directory.CreateDirectory(strConsolidatedFolderPath)
                End If
                strConsolidatedFolderPath = strConsolidatedFolderPath & "\" & lblFY.Text
                If Not Directory.Exists(strConsolidatedFolderPath) Then
                    Directory.CreateDirectory(strConsolidatedFolderPath)
                End If
                strConsolidatedAssesseeFilePath = strConsolidatedFolderPath & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Strings.Right(lblFY.Text, 2) & "_24Q_" & cboQuarter.Text & ".tds"

                File.Copy(dlgOpen.FileName, strConsolidatedAssesseeFilePath, True)
                strConsolidateFilePath24Q = strConsolidatedAssesseeFilePath

            End If

        End If

        ' Only reached once every check has passed and, for Revised returns, the output file and
        ' consolidated file are both in place.
        GenerateETDSReturn()
EXIT1:
        Exit Sub

ERR1:
        MsgBox("Error at frmSalaryTDSComputation : Generate24QFVUFileFromComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EXIT1
    End Sub

End Class
