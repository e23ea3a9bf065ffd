' Prepares the quarterly salary TDS return for the salary TDS computation form.
' Generate24QFVUFileFromComputationFY201819Onwards checks the deductor details for Original
' returns. For Revised returns it opens the output file through OpenSaveDialog, counts added and
' corrected challans and deductee rows, and locates the consolidated file. For Q4 it counts
' corrected annual salary rows. All results travel to GenerateETDSReturnFromFY201819Onwards
' through form-level fields: the bln24Q flags, the int24Q counters, the output paths set by
' OpenSaveDialog, and file number 2, which is left open for writing.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic

Imports System.Data.SqlClient
Imports System.IO

Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '  Purpose:              Open Dialog Box for Save
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Function OpenSaveDialog(ByVal strName As String, ByVal strFormNo As String, Optional ByVal strTAN As String = "") As Boolean
        Dim strCollectorTAN As String
        Dim strToken As String
        Dim objToken As Object
        Dim strFilename As String
        Dim strFilePath As String


        strCollectorTAN = ""

        ' The three-letter file prefix comes from the TAN when one is entered, otherwise from the
        ' deductor name's initials.
        If frmAssesseeIndex.txtTAN.Text = "" Then

            strCollectorTAN = ""
            ' Takes the upper-cased first letter of each space-separated word, so "Sample Rubber
            ' Traders" gives "SRT". Double spaces yield empty words, which add nothing.
            For Each objToken In Split(strName, " ")
                strCollectorTAN = strCollectorTAN + UCase(Microsoft.VisualBasic.Left(objToken, 1))
            Next

        Else
            ' Takes characters 3 to 5 of the TAN, so a TAN "ABCD12345E" gives "CD1".
            strCollectorTAN = UCase(Mid(frmAssesseeIndex.txtTAN.Text, 3, 3))
        End If
        ' From here on, runtime errors are skipped and execution continues with the next line,
        ' except while opening the output file.
        On Error Resume Next
        Dim sfd As New SaveFileDialog


        sfd.Filter = "Text Files (*.txt)|*.txt"
        sfd.FilterIndex = 1
        ' Suggests the prefix plus the form number as the default name, e.g. "SRT" & "138Q1C" =
        ' "SRT138Q1C".
        sfd.FileName = Microsoft.VisualBasic.Left(strCollectorTAN, 3) & strFormNo


        If sfd.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            OpenSaveDialog = False
            Exit Function
        End If
        strFilePath = sfd.FileName

        ' If the returned name equals the bare suggested name, with no folder, the file is placed
        ' at "C:\SRT138Q1C.txt".
        If Microsoft.VisualBasic.Left(strCollectorTAN, 3) & strFormNo = strFilePath Then
            strFilePath = "C:\" & Microsoft.VisualBasic.Left(strCollectorTAN, 3) & strFormNo & ".txt"
        End If

        strToken = strFilePath

        ' The error report name follows the same pattern, e.g. "SRT138Q1Cerr.html".
        strErrorHTMLFileName = Microsoft.VisualBasic.Left(strCollectorTAN, 3) & strFormNo & "err.html"

        strInFilePath = strToken
        strErrorDirPath = Mid(strToken, 1, Len(strToken) - Len(strFilename))
        strOutFilePath = Mid(strToken, 1, Len(strToken) - Len(strFilename))
        ' The output folder is the chosen path minus its file name.
        ' For example, "D:\Returns\SRT138Q1C.txt" gives "D:\Returns\".
        strOutDirPath = Mid(strToken, 1, Len(strToken) - Len(System.IO.Path.GetFileName(strToken)))

        str27APath = strOutDirPath

        ' Challan files are copied to the output folder.
        strCopyChallanPath = strOutDirPath 'copy challan pdf path

        ' File number 2 stays open for output after this function returns. Later writes to the
        ' return go through it. A file 2 left open by an earlier run is closed first.
        FileClose(2)
        ' Only the open itself is trapped. A failure there jumps to cancel_error, which returns
        ' False and leaves through Err_Handler.
        On Error GoTo cancel_error
        FileOpen(2, strFilePath, OpenMode.Output)

        ' Errors are skipped again, so a missing e-mudhra.cer in the output folder does not fail
        ' the function.
        On Error Resume Next
        My.Computer.FileSystem.DeleteFile(strOutDirPath & "e-mudhra.cer")

        OpenSaveDialog = True
Err_Handler:
        Exit Function
cancel_error:
        OpenSaveDialog = False
        Resume Err_Handler
    End Function

    ''' <summary>
    ''' Entry point for producing the salary return file. Every validation failure shows a message
    ''' and exits before any file is opened, so no partial output is left behind.
    ''' </summary>
    Private Sub Generate24QFVUFileFromComputationFY201819Onwards()

        Dim lngCountRows As Long

        Dim strSqlStatement As String
        Dim strTableName As String
        Dim strChallanTableName As String

        Dim rsData As SqlDataReader
        Dim rsMysqlData As MySql.Data.MySqlClient.MySqlDataReader

        Dim lngUpdateModePANUpdate As Long


        ' The deductor checks run only for Original returns. Revised returns skip them and go
        ' straight to opening the output file.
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

            If Trim(txtEmail.Text) = "" And Trim(txtPREmail.Text) = "" Then
                MsgBox("E-mail id of deductor/collector or person responsible for deducting/collecting tax should be provided.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                Exit Sub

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

            ' A PIN must be non-blank and at least six characters after trimming; "5600" is
            ' rejected.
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

            ' STD code and phone must be given together or both left blank. This check and the
            ' next one reject either half alone.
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

            ' Government deductor types additionally need an AIN.
            If (cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government") And Trim(txtAIN.Text) = "" Then
                MsgBox("In Case of Central or State Government Deductor AIN Code of PAO/TO/CDDO is required. Please give the AIN", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtAIN.Focus()
                Exit Sub
            End If
        End If


        ' These counters and flags are shared fields read later by the generator. They are reset
        ' on every run so that values from a previous run do not carry over.
        int24QChallanAdded = 0
        int24QChallanCorrected = 0
        bln24QChallanAdded = False

        'Check TDS Transactions for Updation and Addition.
        bln24QTDSDetails = False

        'Check Challan for details added and updated.
        bln24QChallanDetails = False

        If cboReturnType.Text = "Revised" Then
            ' Revised returns open the output file first, with form number "138" & quarter & "C",
            ' e.g. "138Q3C". A cancelled dialog or a failed open ends the run here.
            If OpenSaveDialog(txtDeductorName.Text, "138" & cboQuarter.Text & "C") = False Then
                Exit Sub
            End If
            ' Processes pending window messages so the form repaints after the dialog closes,
            ' before the queries run.
            System.Windows.Forms.Application.DoEvents()


            bln24QDeductorDetails = True

            ' Column 2 holds the challan's mode text. A leading "A" counts as added and a leading
            ' "U" as corrected, so rows "ADD", "UPDATE", "ADD" give 2 added and 1 corrected.
            For lngCountRows = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                If sprChallan_Sheet1.Cells(lngCountRows, 2).Text.StartsWith("A") Then
                    int24QChallanAdded = int24QChallanAdded + 1
                    bln24QChallanAdded = True
                End If

                If sprChallan_Sheet1.Cells(lngCountRows, 2).Text.StartsWith("U") Then
                    int24QChallanCorrected = int24QChallanCorrected + 1
                    bln24QChallanDetails = True
                End If
            Next lngCountRows



            strChallanTableName = "TDS_ComputationChallan"

            ' SQL Server needs the year-suffixed table name in brackets; MySQL takes it bare.
            If blnIsMySql = False Then
                strTableName = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
            Else
                strTableName = "TDSForm138_SalaryTDSTransaction_" & strTaxYear
            End If

            'Check TDS Details added or updated.
            strSqlStatement = "Select Count(UpdationMode) as UpdateDeducteeCount From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' " & " And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "' " & " And Upper(UpdationMode) IN ('PANUPDATE','ADD', 'UPDATE') And TagedChallanID Not IN ( Select ChallanID From " & strChallanTableName & " Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FY='" & Replace(lblFY.Text, "'", "''") & "' And Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "' And Upper(UpdationMode) = 'ADD') "

            If blnIsMySql = False Then
                rsData = GetReader(strSqlStatement)
                If rsData.Read Then
                    ' A null count is read as 0, so only a positive count sets bln24QTDSDetails.
                    If Val(IIf(IsDBNull(rsData.Item("UpdateDeducteeCount")), 0, rsData.Item("UpdateDeducteeCount"))) > 0 Then
                        bln24QTDSDetails = True
                    End If
                End If
                rsData.Close()
            Else
                rsMysqlData = GetReaderMysql(strSqlStatement)
                If rsMysqlData.Read Then
                    If Val(IIf(IsDBNull(rsMysqlData.Item("UpdateDeducteeCount")), 0, rsMysqlData.Item("UpdateDeducteeCount"))) > 0 Then
                        bln24QTDSDetails = True
                    End If
                End If
                rsMysqlData.Close()
            End If

        End If

        If blnIsMySql = False Then
            ' Names the annual salary table for the FY label; MySQL quotes it with backticks. The
            ' name is built for every quarter but is used only in the Q4 block.
            strTableName = "[TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text & "]"
        Else
            strTableName = "`TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text & "`"
        End If

        int24QSalaryCorrected = 0
        bln24QSalaryDetail = False

        ' Annual salary corrections are examined only for the fourth quarter. The Check routines
        ' are called before the annual table is queried.
        If cboQuarter.Text = "Q4" Then
            CheckAnnualSalaryTDSTransactionTableNew()


            'Check Salary Correction.
            '*************************

            CheckComputationChapVIDetailsTable()
            CheckComputationUnderSection10DetailsTable()

            ' Counts ADD and DELETE rows for this assessee and return type. Unlike the deductee
            ' query, this one is not filtered by quarter.
            strSqlStatement = "Select Count(*) as SalaryCorrected From " & strTableName & "  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "' And Upper(UpdationMode) IN ('ADD', 'DELETE')"

            If blnIsMySql = False Then
                rsData = GetReader(strSqlStatement)
                If rsData.Read Then
                    ' The count is kept in int24QSalaryCorrected for the generator, and the flag
                    ' is set when it is above zero.
                    int24QSalaryCorrected = Val(IIf(IsDBNull(rsData.Item("SalaryCorrected")), 0, rsData.Item("SalaryCorrected")))
                    If int24QSalaryCorrected > 0 Then
                        bln24QSalaryDetail = True
                    Else
                        bln24QSalaryDetail = False
                    End If
                End If
                rsData.Close()
            Else
                rsMysqlData = GetReaderMysql(strSqlStatement)
                If rsMysqlData.Read Then
                    int24QSalaryCorrected = Val(IIf(IsDBNull(rsMysqlData.Item("SalaryCorrected")), 0, rsMysqlData.Item("SalaryCorrected")))
                    If int24QSalaryCorrected > 0 Then
                        bln24QSalaryDetail = True
                    Else
                        bln24QSalaryDetail = False
                    End If
                End If
                rsMysqlData.Close()
            End If


            bln24QPanSalaryDetail = False
            ' PAN-only updates are counted separately so the generator can tell them apart from
            ' added or deleted salary rows.
            strSqlStatement = "Select Count(*) as SalaryCorrected From " & strTableName & "  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "' And Upper(UpdationMode) IN ('PANUPDATE')"
            If blnIsMySql = False Then
                rsData = GetReader(strSqlStatement)
                If rsData.Read Then
                    lngUpdateModePANUpdate = Val(IIf(IsDBNull(rsData.Item("SalaryCorrected")), 0, rsData.Item("SalaryCorrected")))
                    If lngUpdateModePANUpdate > 0 Then
                        bln24QPanSalaryDetail = True
                    Else
                        bln24QPanSalaryDetail = False
                    End If
                End If
                rsData.Close()
            Else
                rsMysqlData = GetReaderMysql(strSqlStatement)
                If rsMysqlData.Read Then
                    lngUpdateModePANUpdate = Val(IIf(IsDBNull(rsMysqlData.Item("SalaryCorrected")), 0, rsMysqlData.Item("SalaryCorrected")))
                    If lngUpdateModePANUpdate > 0 Then
                        bln24QPanSalaryDetail = True
                    Else
                        bln24QPanSalaryDetail = False
                    End If
                End If
                rsMysqlData.Close()
            End If
        End If


        If cboReturnType.Text = "Revised" Then
            'For Revised returns only
        End If

        ' Sets the shared FVU version string before generation reads it.
        strFVUVersion = "1.2"

        strCINFilePath = strCINFileName

        If cboReturnType.Text = "Revised" Then
            Dim dirTDSConsolidatedFiles As String
            Dim strConsolidateFilePath As String

            ' Consolidated files live under the shared folder in "TDS Consolidate File\<FY>". Each
            ' level is created if missing.
            dirTDSConsolidatedFiles = strSharedFolderPath & "\TDS Consolidate File"
            If Not Directory.Exists(dirTDSConsolidatedFiles) Then
                Directory.CreateDirectory(dirTDSConsolidatedFiles)
            End If
            dirTDSConsolidatedFiles = dirTDSConsolidatedFiles & "\" & lblFY.Text
            If Not Directory.Exists(dirTDSConsolidatedFiles) Then
                Directory.CreateDirectory(dirTDSConsolidatedFiles)
            End If

            ' For an FY label "2018-19", Substring(0, 4) gives "2018" and Right(.., 2) gives "19".
            ' With TAN "ABCD12345E" and Q3 the path ends "ABCD12345E_201819_24Q_Q3.tds".
            strConsolidateFilePath = dirTDSConsolidatedFiles & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_24Q_" & cboQuarter.Text & ".tds"

            ' If the file already exists there it is used. Otherwise strConsolidateFilePath24Q
            ' keeps whatever value the field held before.
            If System.IO.File.Exists(strConsolidateFilePath) Then
                strConsolidateFilePath24Q = strConsolidateFilePath
            End If

            ' A remembered path whose file has since gone makes the user browse for the file
            ' again. It is then copied into the standard location.
            If strConsolidateFilePath24Q <> "" Then

                If Not System.IO.File.Exists(strConsolidateFilePath24Q) Then
                    MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return", MsgBoxStyle.OkOnly)
                    Dim ofdConsolidateFilePath As New OpenFileDialog
                    ofdConsolidateFilePath.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    ofdConsolidateFilePath.FilterIndex = 1
                    If ofdConsolidateFilePath.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                        ' Cancelling here must close file 2, which OpenSaveDialog left open,
                        ' before leaving.
                        FileClose(2)
                        Exit Sub
                    End If

                    'Copy into the shared folder
                    dirTDSConsolidatedFiles = strSharedFolderPath & "\TDS Consolidate File"
                    If Not Directory.Exists(dirTDSConsolidatedFiles) Then
                        Directory.CreateDirectory(dirTDSConsolidatedFiles)
                    End If
                    dirTDSConsolidatedFiles = dirTDSConsolidatedFiles & "\" & lblFY.Text
                    If Not Directory.Exists(dirTDSConsolidatedFiles) Then
                        Directory.CreateDirectory(dirTDSConsolidatedFiles)
                    End If

                    strConsolidateFilePath = dirTDSConsolidatedFiles & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_24Q_" & cboQuarter.Text & ".tds"


                    ' This copy does not overwrite. The destination was just found absent, since
                    ' an existing file would have been taken at the earlier check.
                    System.IO.File.Copy(ofdConsolidateFilePath.FileName, strConsolidateFilePath)
                    strConsolidateFilePath24Q = strConsolidateFilePath
                End If
            Else
                ' No path is known at all, so the user must browse for the consolidated file used
                ' to prepare the revision.
                MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return", MsgBoxStyle.OkOnly)
                Dim ofdConsolidateFilePath As New OpenFileDialog
                ofdConsolidateFilePath.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                ofdConsolidateFilePath.FilterIndex = 1
                If ofdConsolidateFilePath.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    FileClose(2)
                    Exit Sub
                End If

                'Copy into the shared folder
                dirTDSConsolidatedFiles = strSharedFolderPath & "\TDS Consolidate File"
                If Not Directory.Exists(dirTDSConsolidatedFiles) Then
                    Directory.CreateDirectory(dirTDSConsolidatedFiles)
                End If
                dirTDSConsolidatedFiles = dirTDSConsolidatedFiles & "\" & lblFY.Text
                If Not Directory.Exists(dirTDSConsolidatedFiles) Then
                    Directory.CreateDirectory(dirTDSConsolidatedFiles)
                End If


                strConsolidateFilePath = dirTDSConsolidatedFiles & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_24Q_" & cboQuarter.Text & ".tds"
                ' This copy overwrites any file already at the standard path.
                System.IO.File.Copy(ofdConsolidateFilePath.FileName, strConsolidateFilePath, True)

                strConsolidateFilePath24Q = strConsolidateFilePath
            End If

        End If

        ' Every path that reaches this call has passed validation for Original returns. For
        ' Revised returns it has an open file 2 and a consolidated file path. No output file is
        ' opened in this method for Original returns.
        GenerateETDSReturnFromFY201819Onwards()


    End Sub

End Class
