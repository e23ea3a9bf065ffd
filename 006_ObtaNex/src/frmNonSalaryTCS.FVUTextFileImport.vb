' Imports a caret-delimited return file into the database for the assessee, quarter and return
' type shown on the form. The click handler picks the file, asks the user to confirm, then reads
' it line by line and dispatches on the record type held in the second field. The batch header
' (BH) record validates the file, rewrites lblFY, deletes existing transaction and challan rows
' and loads the working tables with their select queries. Because of this, BH must come before any
' CD or DD line. Challan and deductee records are then appended to those tables and written back
' through UpdateDataSet, and the form is reloaded at the end.
Imports System.IO
Imports System.Math
Imports System.Security
Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On Error sends any runtime failure to Err_Handler, which resumes at the exit label. Every
    ''' path that opened a reader therefore leaves through the code that closes it.
    ''' </summary>
    Private Sub btnImportTextFile_Click(sender As Object, e As EventArgs) Handles btnImportTextFile.Click
        On Error GoTo Err_Handler
        Dim strLineSP As String
        Dim strFullFilePath As String
        Dim strFolderName As String
        Dim strFilePath As String
        Dim fr As System.IO.StreamReader
        Dim od As OpenFileDialog
        od = New System.Windows.Forms.OpenFileDialog()

        ' Both folder levels are created when missing, so the default consolidated file path can
        ' be built even before any file has been saved there.
        strFolderName = TaxPro_TDS.strSharedFolderPath & "\" & "TDS Consolidate File"
        If System.IO.Directory.Exists(strFolderName) = False Then
            System.IO.Directory.CreateDirectory(strFolderName)
        End If

        strFolderName = strFolderName & "\" & Me.lblFY.Text
        If System.IO.Directory.Exists(strFolderName) = False Then
            System.IO.Directory.CreateDirectory(strFolderName)
        End If

        ' The default name is TAN, the first four characters of the FY label plus its last two,
        ' "_27EQ_", the quarter, then ".tds". For example, TAN T, FY "2014-2015" and quarter Q1
        ' give "T_201415_27EQ_Q1.tds".
        strFilePath = strFolderName & "\" & frmAssesseeIndex.txtTAN.Text & "_" & Me.lblFY.Text.Substring(0, 4) & Microsoft.VisualBasic.Right(Me.lblFY.Text, 2) & "_27EQ_" & Me.cboQuarter.Text & ".tds"

        ' Only Revised returns look for the default consolidated file. Dir returns "" when it is
        ' absent, and the user then browses for it. Other return types may pick either a .txt or a
        ' .tds file.
        If Me.cboReturnType.Text = "Revised" Then
            If Dir(strFilePath) <> "" Then
                If MsgBox("File Available is " & vbNewLine & strFilePath & vbNewLine & " Of Date " & FileDateTime(strFilePath) & vbNewLine & "Do you want to continue with the same ? Press No to manualy browse the file.", vbQuestion + vbYesNo) = vbYes Then
                    strFullFilePath = strFilePath
                    fr = System.IO.File.OpenText(strFilePath)
                Else
                    od.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    od.FilterIndex = 1
                    ' Cancelling a dialog leaves before any reader is opened, so there is nothing
                    ' to close.
                    If od.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                    strFullFilePath = od.FileName()
                    fr = System.IO.File.OpenText(od.FileName)
                End If
            Else
                od.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                od.FilterIndex = 1
                If od.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                strFullFilePath = od.FileName()
                fr = System.IO.File.OpenText(od.FileName)
            End If
        Else
            od.Filter = "TDS Text Files (*.txt)| *.txt|TDS Consolidated Files (*.tds)| *.tds"
            od.FilterIndex = 1
            If od.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            strFullFilePath = od.FileName()
            fr = System.IO.File.OpenText(od.FileName)
        End If

        ' The confirmation comes after the file is opened. Answering No goes to the exit label so
        ' the reader is closed.
        If MsgBox("This will clear Challan Details and TDS Transaction for the Selected Criterion from the Database." & vbNewLine & _
                  "Do you want to continue?", vbInformation + vbYesNo, "TaxPro Forms") = vbNo Then
            GoTo Exit_btnProcess_Text_File_Click
        End If

        ' The extension is matched without regard to case. The result is stored in the form-level
        ' strTypeOfFile rather than a local.
        If strFullFilePath.EndsWith(".tds", StringComparison.OrdinalIgnoreCase) = True Then
            strTypeOfFile = "Consolidate"
        Else
            strTypeOfFile = "Text"
        End If

        ' Both record counters start at -1, so the first CD or DD record raises them to 0.
        lnDeducteeDetailRecordNo = -1
        lnChallanRecordNo = -1

        Dim lnNextLineNo As Long
        Dim strLine As String
        Dim strSQLQuery As String
        Dim strSQLQueryUpdate As String
        Dim blnError As Boolean
        Dim strTableName As String
        Dim strCommand As String
        Dim adp As DataTable
        Dim adc As DataTable
        Dim lnLastDeductDetailsRecord As Long
        Dim lnLastUpdatedDetailsRecord As Long
        ' Split replaces this array on every line. Fixed indexes such as arrLine(16) on a line
        ' with fewer fields raise an error that Err_Handler reports, ending the import.
        Dim arrLine(100) As String

        blnError = False
        strTableName = ""
        lnNextLineNo = 1
        adp = New DataTable
        adc = New DataTable
        lnLastDeductDetailsRecord = 0
        lnLastUpdatedDetailsRecord = 0
        ' DoEvents keeps the form responsive during long files. lnNextLineNo counts blank lines
        ' too.
        Do While fr.EndOfStream = False
            Application.DoEvents()
            strLine = fr.ReadLine()
            ' Blank lines are skipped. Field 0 is ignored, and the trimmed field 1 picks the
            ' record type.
            If strLine <> "" Then

                arrLine = Split(strLine, "^")
                strLineSP = Trim(arrLine(1))
                Select Case strLineSP
                    Case "FH"
                        ' A file header whose field 3 is "C" is refused. For Revised returns, a
                        ' date in field 4 is shown as ddmmyyyy split into dd-mm-yyyy, so
                        ' "15062015" becomes "15-06-2015".
                        If arrLine(3) = "C" Then
                            MsgBox("Not Original Return FVU File. Please select Original Return FVU file .", vbInformation)
                            GoTo Exit_btnProcess_Text_File_Click
                        End If
                        If Me.cboReturnType.Text = "Revised" And arrLine(4) <> "" Then
                            MsgBox("This is the Consolidated TDS File of Date " & Microsoft.VisualBasic.Left(arrLine(4), 2) & "-" & Microsoft.VisualBasic.Mid(arrLine(4), 3, 2) & "-" & Microsoft.VisualBasic.Right(arrLine(4), 4) & vbNewLine & _
                                   "Make sure this file is the latest downloaded consolidated TDS file to avoid any inconveyance in Rejection of TDS Return", vbInformation)
                        End If
                        txtConsolidateHash.Text = arrLine(14)
                    Case "BH"
                        ' The checks run in order: TAN in field 12, form in field 4, then field 15
                        ' against "201415". That last test is a string comparison, not a numeric
                        ' one. Any failure exits before anything is deleted.
                        If arrLine(12) <> frmAssesseeIndex.txtTAN.Text.Trim Then
                            MsgBox("TAN Present in File is not matching with the TAN given in Master Index. File will not be imported.", vbInformation)
                            GoTo Exit_btnProcess_Text_File_Click
                        End If

                        If arrLine(4) <> "27EQ" Then
                            MsgBox("Not 27EQ File. Could not load the File.", vbInformation)
                            GoTo Exit_btnProcess_Text_File_Click
                        End If
                        If arrLine(15) < "201415" Then
                            MsgBox("This file is of FY before 2013-14 and this is New Form. Please select proper Financial Year from Main Index and then open the Form", vbInformation)
                            GoTo Exit_btnProcess_Text_File_Click
                        End If
                        If Me.cboReturnType.Text = "Revised" Then
                            ' A Revised import needs field 7 filled. A receipt number in field 8
                            ' equal to the previously saved one only triggers a warning, which the
                            ' user may use to stop.
                            If arrLine(7) = "" Then
                                MsgBox("File selected is not a consolidated file. Consolidated file can be request from the NSDL website with your TAN login option.", vbInformation)
                                GoTo Exit_btnProcess_Text_File_Click
                            End If

                            Dim strReceiptNo As String

                            strReceiptNo = arrLine(8)
                            If arrLine(8) = txtPreviousReceiptNo.Text Then
                                If MsgBox("Warning : Receipt No. of Last Accepted Return present in consolidate file is same as that of Last Saved/Processed Return." & vbNewLine & _
                                          " If your previously submitted return is Accepted partially of completely then it is mandatory to use the latest consolidate file" & vbNewLine & _
                                          " Otherwiese if your receipt no is not matching with last accepted receipt non of any batch(C1 to C9)then it may be rejected" & vbNewLine & _
                                          " Do you want to continue", vbYesNo + vbCritical) = vbNo Then
                                    GoTo Exit_btnProcess_Text_File_Click
                                End If
                            End If
                        End If
                        ' Field 16 must start with four digits and end with two. The label is then
                        ' rewritten, so "201415" becomes "2014-2015". This replaces the FY chosen
                        ' on screen, and the table name below is derived from it.
                        If Not (Microsoft.VisualBasic.Left(arrLine(16), 4) Like "####" And Microsoft.VisualBasic.Right(arrLine(16), 2) Like "##") Then
                            MsgBox("Financial Year present in File is not valid. File will not be imported.", vbInformation)
                            GoTo Exit_btnProcess_Text_File_Click
                        End If
                        Me.lblFY.Text = Microsoft.VisualBasic.Left(arrLine(16), 4) & "-20" & Microsoft.VisualBasic.Right(arrLine(16), 2)
                        ReadBatchHeader(arrLine)
                        ' The table name contains a hyphen from the FY label, so it is quoted with
                        ' brackets for SQL Server and backticks for MySQL.
                        If blnIsMySql = False Then
                            strTableName = "[TDS_NonSalaryTCSTransaction_" & Me.lblFY.Text & "]"
                        Else
                            strTableName = "`TDS_NonSalaryTCSTransaction_" & Me.lblFY.Text & "`"
                        End If

                        If blnError = False Then
                            ' Existing rows for this assessee, return type and quarter are deleted
                            ' from both tables first. Re-importing a file therefore replaces its
                            ' data instead of appending to it.
                            CheckTDSNonSalaryTCSTransactionTable("")
                            strCommand = "Delete From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & Me.cboReturnType.Text & "' And Quarter ='" & Me.cboQuarter.Text & "'"
                            RunSql(strCommand)

                            CheckTDSComputationChallanTable()
                            strCommand = "Delete From TDS_ComputationChallan Where FY ='" + lblFY.Text + "' And  AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & Me.cboReturnType.Text & "' And Quarter ='" & Me.cboQuarter.Text & "'"
                            RunSql(strCommand)
                        End If

                        If blnError = False Then
                            ' The queries are kept in strSQLQuery and strSQLQueryUpdate so
                            ' UpdateDataSet can write added rows back through the same select.
                            strSQLQuery = "Select * From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & Me.cboReturnType.Text & "'"
                            adp = GetTable(strSQLQuery)

                            strSQLQueryUpdate = "Select * From TDS_ComputationChallan Where FY ='" + lblFY.Text + "' And  AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & Me.cboReturnType.Text & "' And Quarter ='" & Me.cboQuarter.Text & "'"
                            adc = GetTable(strSQLQueryUpdate)
                        End If

                    Case "CD"
                        If blnError = False Then
                            lnChallanRecordNo = lnChallanRecordNo + 1
                            ' ReadChallanDetails is expected to add a row. If the count has not
                            ' changed, the import stops there, and rows already saved remain in
                            ' the database.
                            Dim intChallanRows As Integer = adc.Rows.Count
                            ReadChallanDetails(arrLine, adc)
                            If adc.Rows.Count = intChallanRows Then GoTo Exit_btnProcess_Text_File_Click
                            ' Each challan is saved at once so the following query can see its
                            ' ChallanID.
                            UpdateDataSet(strSQLQueryUpdate, adc)

                            Dim cmd As SqlClient.SqlDataReader
                            Dim cmdMysql As MySql.Data.MySqlClient.MySqlDataReader
                            Dim strCollectonCode As String

                            ' The highest ChallanID for this assessee, FY, quarter and return type
                            ' goes into the form-level lnFileChallanID. A null or missing result
                            ' gives 0. The null function differs by engine: isnull for SQL Server,
                            ' ifnull for MySQL.
                            If blnIsMySql = False Then
                                strCollectonCode = "Select isnull(Max(ChallanID),0) as CID From TDS_ComputationChallan  Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And FY='" & Me.lblFY.Text & "' And Quarter='" & Me.cboQuarter.Text & "' And ReturnType = '" & Me.cboReturnType.Text & "'"
                            Else
                                strCollectonCode = "Select ifnull(Max(ChallanID),0) as CID From TDS_ComputationChallan  Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And FY='" & Me.lblFY.Text & "' And Quarter='" & Me.cboQuarter.Text & "' And ReturnType = '" & Me.cboReturnType.Text & "'"
                            End If

                            If blnIsMySql = False Then
                                cmd = GetReader(strCollectonCode)
                                If cmd.Read = True Then
                                    lnFileChallanID = Val(IIf(IsDBNull(cmd!CID) = True, "", cmd!CID))
                                Else
                                    lnFileChallanID = 0
                                End If
                                cmd.Close()
                            Else
                                cmdMysql = GetReaderMysql(strCollectonCode)
                                If cmdMysql.Read = True Then
                                    lnFileChallanID = Val(IIf(IsDBNull(cmdMysql!CID) = True, "", cmdMysql!CID))
                                Else
                                    lnFileChallanID = 0
                                End If
                                cmdMysql.Close()
                            End If

                        End If
                    Case "DD"
                        If blnError = False Then
                            ' Deductee rows are flushed in batches of 2000. Index 1999 gives
                            ' Int(0.9995)=0, so nothing is written. Index 2000 gives 1, which
                            ' differs from the last flushed batch, so the rows are written.
                            ' AcceptChanges then stops those rows from being inserted again.
                            lnDeducteeDetailRecordNo = lnDeducteeDetailRecordNo + 1
                            ReadDeducteeDetails(arrLine, adp)
                            If blnError = False Then
                                lnLastDeductDetailsRecord = Int(lnDeducteeDetailRecordNo / 2000)
                                If lnLastDeductDetailsRecord > 0 And lnLastDeductDetailsRecord <> lnLastUpdatedDetailsRecord Then
                                    UpdateDataSet(strSQLQuery, adp)
                                    adp.AcceptChanges()
                                    lnLastUpdatedDetailsRecord = lnLastDeductDetailsRecord
                                End If
                            End If
                        End If
                End Select
            End If
            lnNextLineNo = lnNextLineNo + 1
        Loop

        ' The last partial batch, with fewer than 2000 rows since the previous flush, is written
        ' here.
        If blnError = False Then
            UpdateDataSet(strSQLQuery, adp)
        End If

        If blnError = False Then
            ' Deductor information, challans and transactions are reloaded from the database so
            ' the form shows what was imported.
            SaveDeductorInfo()
            LoadChallanDetails()
            LoadAllTransaction(False)
        End If

        ' This runs whether or not blnError is set.
        AddDeducteeToDeducteeMaster()

        Me.lblStatus.Text = "File Imported Successfully"
        ' The stored path is the computed default strFilePath, built from the FY label as it stood
        ' before the header rewrote it.
        Me.strConsolidateFilePath27EQ = strFilePath

' The normal end, every validation abort and the error handler all arrive here. The reader is
' closed when one was opened.
Exit_btnProcess_Text_File_Click:
        If Not fr Is Nothing Then fr.Close()
        Exit Sub
' The error description is shown with the form and handler name. Resume then continues at the exit
' label so the file is released.
Err_Handler:
        MsgBox("frmNonSalaryTCS - btnImportTextFile" & vbNewLine & _
               Err.Description, vbInformation)
        Resume Exit_btnProcess_Text_File_Click
    End Sub
End Class
