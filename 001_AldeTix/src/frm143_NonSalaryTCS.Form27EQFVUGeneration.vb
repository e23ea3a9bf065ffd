' Builds the 27EQ e-TCS return for this form and handles the challan and certificate files it
' uses. Generate27EQFVUFileFromComputation works in one of two ways. For an original return it
' checks the deductor details on the form. For a revised return it counts added and updated
' challans in the challan grid and queries the TCS transaction table, on SQL Server or MySQL
' depending on blnIsMySql, for updated deductee rows. It also locates or imports the consolidated
' .tds file. It then calls GenerateETDSReturn, which works from the shared flags and paths set
' here. ImportChallanFile stores the chosen .csi challan file in strCINFileName, which the
' generator later copies into strCINFilePath, and puts the certificate file beside that challan.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any runtime error jumps to L1, which shows the message and leaves through L0, so a failure
    ''' at any step ends generation without calling GenerateETDSReturn.
    ''' </summary>
    Private Sub Generate27EQFVUFileFromComputation()
        Dim lngRecordCount As Long
        On Error GoTo L1
        lngRecordCount = 0

        ' Only an original return is checked. A revised return skips all these checks and goes
        ' straight to the correction analysis below.
        If cboReturnType.Text = "Original" Then
            If Trim(txtPAN.Text) = "" Then
                MsgBox("Please give the PAN of Deductor." & vbCrLf & "Mandatory to mention the PAN  of the Deductor. If deductor is not required to have a PAN mention PANNOTREQD", MsgBoxStyle.Information)
                txtPAN.Focus()
                Exit Sub

            ElseIf CheckTAN(frmAssesseeIndex.txtTAN.Text) = False Then
                MsgBox("Mention the 10 Character  TAN of the deductor.  Should be all CAPITALS. Update it in your Assessee Index", MsgBoxStyle.Information)
                Exit Sub
            ElseIf Trim(txtEmail.Text) = "" And Trim(txtPREmail.Text) = "" Then
                MsgBox("E-mail id of deductor/collector or person responsible for deducting/collecting tax should be provided.", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                Exit Sub

            ElseIf cboDeductorType.Text = "" Then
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


            ElseIf (cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government") And Trim(txtAIN.Text) = "" Then
                MsgBox("In Case of Central or State Government Deductor AIN Code of PAO/TO/CDDO is required. Please give the AIN", MsgBoxStyle.Information)
                Call ShowDeductorInfo()
                txtAIN.Focus()
                lngRecordCount = lngRecordCount + 1
                Exit Sub
            End If

        End If

        ' These counters and flags are reset on every call, so values left over from an earlier
        ' generation never reach GenerateETDSReturn.
        int27EQChallanAdded = 0
        int27EQChallanCorrected = 0
        bln27EQChallanAdded = False
        bln27EQTDSDetails = False
        bln27EQChallanDetails = False
        If cboReturnType.Text = "Revised" Then
            ' The revised output is named with a "C" after the quarter. Cancelling the save dialog
            ' ends the method before any flag is set.
            If OpenSaveDialog(txtDeductorName.Text, "27E" & cboQuarter.Text & "C", "") = False Then
                Exit Sub
            End If
            Application.DoEvents()

            bln27EQDeductorDetails = True
            ' Column 2 of each filled challan row carries a mode prefix. For example, rows "A1",
            ' "U2" and "A3" give two added and one corrected challan, and set both challan flags.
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

            Dim strComputationChallanTableName, strSQLComputation, strTCSTableName As String
            strComputationChallanTableName = "TDS_ComputationChallan"


            ' The table name depends on the tax year, and its quoting matches the engine: brackets
            ' for SQL Server, backticks for MySQL.
            If blnIsMySql = False Then
                strTCSTableName = "[TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & " ]"
            Else
                strTCSTableName = "`TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "`"
            End If

            ' Counts deductee rows marked PANUPDATE, ADD or UPDATE whose tagged challan is not
            ' itself an added challan in TDS_ComputationChallan for this assessee, FY, quarter and
            ' return type. Quotes in the text values are doubled before they are inserted.
            strSQLComputation = "Select Count(UpdationMode) as UpdateDeducteeCount From " & strTCSTableName &
                                "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter ='" & _
                                Replace(cboQuarter.Text, "'", "''") & "'  And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "'  And Upper(UpdationMode) IN ('PANUPDATE','ADD', 'UPDATE') And TagedChallanID Not IN ( Select " _
                                & "ChallanID From " & strComputationChallanTableName & " Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FY='" & Replace(lblFY.Text, "'", "''") & "'" _
                                & " And Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "' And Upper(UpdationMode) = 'ADD') "


            If blnIsMySql = False Then
                Dim dtrChallanComp As SqlDataReader = Connect.GetReader(strSQLComputation)
                If dtrChallanComp.Read = True Then
                    ' A NULL count is read as 0. Any count above zero means deductee details
                    ' changed, so the return must carry the TDS details section.
                    If Val(IIf(IsDBNull(dtrChallanComp.Item("UpdateDeducteeCount")), 0, dtrChallanComp.Item("UpdateDeducteeCount"))) > 0 Then
                        bln27EQTDSDetails = True
                    End If
                End If
                dtrChallanComp.Close()
            Else
                Dim dtrChallanComp As MySqlDataReader = Connect.GetReaderMysql(strSQLComputation)
                If dtrChallanComp.Read = True Then
                    If Val(IIf(IsDBNull(dtrChallanComp.Item("UpdateDeducteeCount")), 0, dtrChallanComp.Item("UpdateDeducteeCount"))) > 0 Then
                        bln27EQTDSDetails = True
                    End If
                End If
                dtrChallanComp.Close()
            End If


        End If
        If cboReturnType.Text = "Revised" Then
        End If


        ' This FVU version string is set on every call, before generation.
        strFVUVersion = "1.2"

        ' The challan file used is whatever strCINFileName holds, normally the file picked in
        ' ImportChallanFile.
        strCINFilePath = strCINFileName

        ' A revised return must be built from its consolidated file, so its path is settled here
        ' before generation.
        If cboReturnType.Text = "Revised" Then
            Dim strConsolidateFolder As String
            strConsolidateFolder = strSharedFolderPath & "\TDS Consolidate File"
            If System.IO.Directory.Exists(strConsolidateFolder) = False Then
                System.IO.Directory.CreateDirectory(strConsolidateFolder)
            End If
            strConsolidateFolder = strConsolidateFolder & "\" & lblFY.Text
            If System.IO.Directory.Exists(strConsolidateFolder) = False Then
                System.IO.Directory.CreateDirectory(strConsolidateFolder)
            End If

            Dim strRevConsolidateFilePath27EQ As String
            ' The standard name is TAN, then the first four and last two characters of the FY
            ' text, then 27EQ and the quarter. A FY text "XXXX-YY" gives "XXXXYY".
            strRevConsolidateFilePath27EQ = strConsolidateFolder & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_27EQ_" & cboQuarter.Text & ".tds"

            ' A file already at the standard location overrides any path stored earlier in
            ' strConsolidateFilePath27EQ.
            If System.IO.File.Exists(strRevConsolidateFilePath27EQ) = True Then
                strConsolidateFilePath27EQ = strRevConsolidateFilePath27EQ
            End If

            ' A stored path that no longer exists makes the user browse again. The chosen file is
            ' copied into the standard location and used from there.
            If strConsolidateFilePath27EQ <> "" Then


                If System.IO.File.Exists(strConsolidateFilePath27EQ) = False Then
                    MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return")
                    Dim obOpenDialog As New OpenFileDialog
                    obOpenDialog.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    obOpenDialog.FilterIndex = 1
                    If obOpenDialog.ShowDialog() <> DialogResult.OK Then
                        FileClose(2)
                        Exit Sub
                    End If

                    Dim strImportedFilePath As String

                    strImportedFilePath = strSharedFolderPath & "\TDS Consolidate File"

                    If (System.IO.Directory.Exists(strImportedFilePath) = False) Then
                        System.IO.Directory.CreateDirectory(strImportedFilePath)
                    End If
                    strImportedFilePath = strImportedFilePath & "\" & lblFY.Text

                    If (System.IO.Directory.Exists(strImportedFilePath) = False) Then
                        System.IO.Directory.CreateDirectory(strImportedFilePath)
                    End If

                    strImportedFilePath = strImportedFilePath & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_27EQ_" & cboQuarter.Text & ".tds"

                    ' This copy does not overwrite. The check at 163 found no file at this path,
                    ' which is why the code reached this branch.
                    System.IO.File.Copy(obOpenDialog.FileName, strImportedFilePath)
                    strConsolidateFilePath27EQ = strImportedFilePath

                End If

            Else
                ' With no stored path at all, the user must pick the consolidated file. Cancelling
                ' ends generation.
                MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return")
                Dim obOpenDialog As New OpenFileDialog
                obOpenDialog.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                obOpenDialog.FilterIndex = 1
                If obOpenDialog.ShowDialog() <> DialogResult.OK Then
                    FileClose(2)
                    Exit Sub
                End If

                Dim strNewConsolidateFile As String

                strNewConsolidateFile = strSharedFolderPath & "\TDS Consolidate File"

                If (System.IO.Directory.Exists(strNewConsolidateFile) = False) Then
                    System.IO.Directory.CreateDirectory(strNewConsolidateFile)
                End If
                strNewConsolidateFile = strNewConsolidateFile & "\" & lblFY.Text


                If (System.IO.Directory.Exists(strNewConsolidateFile) = False) Then
                    System.IO.Directory.CreateDirectory(strNewConsolidateFile)
                End If

                strNewConsolidateFile = strNewConsolidateFile & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_27EQ_" & cboQuarter.Text & ".tds"

                ' This copy overwrites any file already at the standard path, so the file just
                ' picked always wins.
                System.IO.File.Copy(obOpenDialog.FileName, strNewConsolidateFile, True)
                strConsolidateFilePath27EQ = strNewConsolidateFile
            End If




        End If

        ' Only reached after validation and any revised-return setup have succeeded. Every earlier
        ' failure exits before this call.
        Call GenerateETDSReturn()

L0:
        Exit Sub
L1:
        MsgBox("Error at frm143_NonSalaryTCS : Generate27EQFVUFileFromComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' Lets the user pick a .csi challan file, copies it to strCopyChallanPath, and places the
    ''' certificate beside the chosen file.
    ''' </summary>
    Private Sub ImportChallanFile()

        On Error GoTo L1

        Dim obOpenDialog As New OpenFileDialog

        obOpenDialog.Title = "GalreRen - Select Challan File for Validation of Challan"

        obOpenDialog.Filter = "e-TDS e-TCS Files (*.csi)|*.csi"
        obOpenDialog.FilterIndex = 1
        obOpenDialog.InitialDirectory = strOutFilePath
        obOpenDialog.FileName = ""

        ' The dialog result is not checked. On cancel, FileName stays "", and the test below
        ' exits.
        obOpenDialog.ShowDialog()

        strCINFileName = obOpenDialog.FileName


        strCINFilePath = strCINFileName
        If strCINFilePath = "" Then Exit Sub

        Dim FSO As Object

        FSO = CreateObject("Scripting.FileSystemObject")

        ' Doubled backslashes in the target path are collapsed to single ones before the copy. A
        ' failed copy goes to L1 and shows an error.
        FSO.CopyFile(strCINFilePath, Replace(strCopyChallanPath, "\\", "\"))
        ' From here on, errors are ignored. A failed certificate step gives no message.
        On Error Resume Next
        Dim strChallanOutPath As String
        ' A trailing separator is added because CopyNSDLCertificate joins the file name directly
        ' onto this folder path.
        strChallanOutPath = System.IO.Path.GetDirectoryName(strCINFilePath) & "\"
        Call CopyNSDLCertificate(strChallanOutPath)

L0:
        Exit Sub
L1:
        MsgBox("frm143_NonSalaryTCS- ImportChallanFile :" & Err.Description)
        Resume L0

    End Sub

    ''' <summary>
    ''' The caller must pass a folder path ending in a separator. The certificate is copied from the
    ''' "FVU Current26" folder under the application's startup path.
    ''' </summary>
    Private Sub CopyNSDLCertificate(ByVal strOutFilePath As String)

        On Error Resume Next


        ' Collapses doubled backslashes, so a path such as "C:\\Out\\" becomes "C:\Out\".
        strOutFilePath = Replace(strOutFilePath, "\\", "\")

        ' An existing certificate at the target is deleted first.
        If System.IO.File.Exists((strOutFilePath & "e-mudhra.cer")) Then
            My.Computer.FileSystem.DeleteFile(strOutFilePath & "e-mudhra.cer")
        End If


        ' Errors are suppressed for the whole method, so it returns normally whether or not this
        ' copy succeeds.
        System.IO.File.Copy(Application.StartupPath & "\FVU Current26\e-mudhra.cer", strOutFilePath & "e-mudhra.cer", True)


    End Sub

End Class
