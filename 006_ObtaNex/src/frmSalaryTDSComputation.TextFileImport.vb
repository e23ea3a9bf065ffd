' Imports a Form 24Q TDS return, either a caret-delimited text file or a consolidated .tds file,
' into the salary TDS tables for the current assessee, return type and quarter. The file is read
' line by line, and the record type in each line's second field picks the branch. File and batch
' header lines validate the file; the batch header also deletes the existing rows for the selected
' criteria and loads DataTables for transactions, challans and, in Q4, annual salary. Challan,
' deductee and salary lines then fill those tables through the Read helpers, and the tables are
' written back with the same select text that loaded them. After the loop, deductor info is saved,
' the grids are reloaded and deductees are added to the masters.
Option Strict Off
Option Explicit On

Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    Private Sub btnImportTextFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportTextFile.Click

        Dim strCommand As String
        Dim strCommand1 As String
        Dim strCommand0 As String
        Dim strCommand23 As String

        Dim strFolderPath As String
        Dim i As Long
        Dim fileReader As StreamReader
        Dim strFilePath As String
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim strDefaultFilePath As String

        Dim strLine As String
        Dim blnReadAllLine As Boolean
        Dim strSalTabName As String
        Dim strSalTabName2 As String
        Dim DT As DataTable
        Dim Ds201819 As DataTable
        Dim drSal As DataRow

        Dim dt16 As DataTable

        Dim lnDeduteePassCount As Long
        Dim lnTempDeduteePassCount As Long

        ' Split replaces this array with a new one, so the declared bound does not limit how many
        ' fields a line can have.
        Dim strSplit(100) As String

        ' Builds the expected consolidated file name from the TAN, the year code, the form and the
        ' quarter. For example, an FY label of "2019-2020" gives "201920" from the first four and
        ' last two characters.
        strDefaultFilePath = strFolderPath & "\" & frmAssesseeIndex.txtTAN.Text & "_" & Me.lblFY.Text.Substring(0, 4) & Microsoft.VisualBasic.Right(Me.lblFY.Text, 2) & "_24Q_" & Me.cboQuarter.Text & ".tds"
        ' Revised returns need a consolidated .tds file. If the default file exists, the user may
        ' accept it; otherwise the browse dialog only offers .tds files.
        If Me.cboReturnType.Text = "Revised" Then
            If Dir(strDefaultFilePath) <> "" Then
                If MsgBox("File Available is " & vbCrLf & strDefaultFilePath & vbCrLf & " Of Date " & FileDateTime(strDefaultFilePath) & vbCrLf & "Do you want to continue with the same ? Press No to manualy browse the file.", vbQuestion + vbYesNo) = vbYes Then
                    strFilePath = strDefaultFilePath
                    fileReader = File.OpenText(strDefaultFilePath)
                Else
                    OpenFileDialog1.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    OpenFileDialog1.FilterIndex = 1
                    If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                    strFilePath = OpenFileDialog1.FileName
                    fileReader = File.OpenText(OpenFileDialog1.FileName)
                End If
            Else
                OpenFileDialog1.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                OpenFileDialog1.FilterIndex = 1
                If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                strFilePath = OpenFileDialog1.FileName
                fileReader = File.OpenText(OpenFileDialog1.FileName)
            End If
        Else
            ' Regular returns may be imported from either a .txt or a .tds file.
            OpenFileDialog1.Filter = "TDS Text Files (*.txt)| *.txt|TDS Consolidated Files (*.tds)| *.tds"
            OpenFileDialog1.FilterIndex = 1
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            strFilePath = OpenFileDialog1.FileName
            fileReader = File.OpenText(OpenFileDialog1.FileName)
        End If
        Try
        ' Answering No leaves through the Finally block, so the opened reader is still closed.
        If MsgBox("This will clear Challan Details and TDS Transaction for the Selected Criterion from the Database." & vbCrLf & "Do you want to continue?", MsgBoxStyle.Information + vbYesNo, "GalreRen Forms") = MsgBoxResult.No Then Exit Sub

        ' The file type is decided by a case-insensitive extension check and kept in a form-level
        ' field.
        If strFilePath.EndsWith(".tds", StringComparison.OrdinalIgnoreCase) Then
            strTypeOfFile = "Consolidate"
        Else
            strTypeOfFile = "Text"
        End If

        ' The record counters start at -1 so that the first record of each kind becomes number 0.
        ' The SD branch relies on this, because a salary counter of 0 or more means a salary row
        ' is pending.
        lnDeducteeDetailRecordNo = -1
        lnSalDetailRecordNo = -1
        lnChallanRecordNo = -1
        lnSec16DetailRecordNo = -1
        lnChapVIADetailRecordNo = -1

        i = 1
        blnReadAllLine = False
        strSalTabName = ""
        strSalTabName2 = ""

        DT = New DataTable
        Ds201819 = New DataTable
        dt16 = New DataTable

        lnDeduteePassCount = 0
        lnTempDeduteePassCount = 0

        Do Until fileReader.EndOfStream
            ' Lets the form repaint and respond while long files are read.
            Windows.Forms.Application.DoEvents()
            strLine = fileReader.ReadLine
            ' Blank lines are skipped. In every other line, field 1 holds the record type.
            If strLine <> "" Then
                strSplit = Split(strLine, "^")

                Select Case Trim(strSplit(1))
                    Case "FH"
                        ' A file header with "C" in field 3 is rejected.
                        If strSplit(3) = "C" Then
                            MsgBox("Not Original Return FVU File. Please select Original Return FVU file .", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                        ' For revised returns, field 4 is shown as a date by slicing it into day,
                        ' month and year, so "01022020" is shown as "01-02-2020".
                        If (Me.cboReturnType.Text = "Revised") And (strSplit(4) <> "") Then
                            MsgBox("This is the Consolidated TDS File of Date " & Microsoft.VisualBasic.Left(strSplit(4), 2) & "-" & Mid(strSplit(4), 3, 2) & "-" & Microsoft.VisualBasic.Right(strSplit(4), 4) & vbNewLine & _
                                   "Make sure this file is the latest downloaded consolidated TDS file to avoid any inconveyance in Rejection of TDS Return", MsgBoxStyle.Information)
                        End If
                        ' The hash from the file header is shown in a text box.
                        txtConsolidateHash.Text = strSplit(14)

                    Case "BH"
                        ' The batch header is checked in this order: the TAN must match the master
                        ' index, the form must be 24Q, and the year code must not sort below the
                        ' literal. Because both strings are six digits, the string comparison
                        ' orders them the same way numbers would.
                        If strSplit(12) <> frmAssesseeIndex.txtTAN.Text.Trim Then
                            MsgBox("TAN Present in File is not matching with the TAN given in Master Index. File will not be imported.", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                        If strSplit(4) <> "24Q" Then
                            MsgBox("Not 24Q File. Could not load the File.", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                        If strSplit(15) < "201415" Then
                            MsgBox("This file is of FY before 2013-14 and this is New Form. Please select proper Financial Year from Main Index and then open the Form", MsgBoxStyle.Information)
                            Exit Sub
                        End If

                        ' A revised import needs field 7 to be filled. If field 8 matches the
                        ' previously saved receipt number, the user must confirm before
                        ' continuing.
                        If (Me.cboReturnType.Text = "Revised") Then
                            If (strSplit(7) = "") Then
                                MsgBox("File selected is not a consolidated file. Consolidated file can be request from the NSDL website with your TAN login option.", MsgBoxStyle.Information)
                                Exit Sub
                            End If
                            If strSplit(8) = Me.txtPreviousReceiptNo.Text Then
                                If MsgBox("Warning : Receipt No. of Last Accepted Return present in consolidate file is same as that of Last Saved/Processed Return." & vbNewLine & _
                                " If your previously submitted return is Accepted partially of completely then it is mandatory to use the latest consolidate file" & vbNewLine & _
                                " Otherwiese if your receipt no is not matching with last accepted receipt non of any batch(C1 to C9)then it may be rejected" & vbNewLine & _
                                " Do you want to continue", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                    Exit Sub
                                End If
                            End If
                        End If

                        ' Rebuilds the FY label from field 16, so "201920" becomes "2019" & "-20"
                        ' & "20" = "2019-2020". The label is overwritten here, so every later
                        ' table name and FY filter uses the file's year rather than the one shown
                        ' before the import.
                        Me.lblFY.Text = String.Concat(Microsoft.VisualBasic.Left(strSplit(16), 4), "-20", Microsoft.VisualBasic.Right(strSplit(16), 2))
                        If Not System.Text.RegularExpressions.Regex.IsMatch(Me.lblFY.Text, "^\d{4}-\d{4}$") Then
                            MsgBox("Financial Year present in File is not valid. File will not be imported.", MsgBoxStyle.Information)
                            Exit Sub
                        End If

                        ' Passes the batch header fields to ReadBatchHeader.
                        ReadBatchHeader(strSplit)

                        ' Table names depend on the backend: SQL Server names are bracketed, and
                        ' MySQL names use backticks. The string comparison with "2018-2019" picks
                        ' the older or the New annual table. The older MySQL annual name has its
                        ' hyphens turned into underscores and is left unquoted.
                        If GalreRen_TDS.blnIsMySql = False Then
                            strSalTabName = "[TDS_SalaryTDSTransaction_" & Me.lblFY.Text & "]"
                            If Me.lblFY.Text < "2018-2019" Then
                                strSalTabName2 = "[TDS_AnnualSalaryTDSTransaction_" & Me.lblFY.Text & "]"
                            Else
                                strSalTabName2 = "[TDS_AnnualSalaryTDSTransactionNew_" & Me.lblFY.Text & "]"
                            End If
                        Else
                            strSalTabName = "`TDS_SalaryTDSTransaction_" & Me.lblFY.Text & "`"
                            If Me.lblFY.Text < "2018-2019" Then
                                strSalTabName2 = "TDS_AnnualSalaryTDSTransaction_" & Me.lblFY.Text.Replace("-", "_")
                            Else
                                strSalTabName2 = "`TDS_AnnualSalaryTDSTransactionNew_" & Me.lblFY.Text & "`"
                            End If
                        End If

                        ' Before any new rows are read, the table-check routines run and the
                        ' existing rows for this assessee, return type and quarter are deleted.
                        ' The annual salary rows are deleted only for Q4, and that filter has no
                        ' quarter because the table is annual.
                        If blnReadAllLine = False Then
                            CheckTDSSalaryTDSComputationTable("")
                            strCommand = "Delete From " & strSalTabName & " Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And ReturnType='" & Me.cboReturnType.Text & "' And Quarter ='" & Me.cboQuarter.Text & "'"

                            DataGateway.CheckDatabaseConnection()
                            Connect.RunSql(strCommand)

                            CheckTDSComputationChallanTable()

                            strCommand = "Delete From TDS_ComputationChallan Where FY ='" & Me.lblFY.Text & "' And  AssesseeNo=" & Me.lblAssesseeNo.Text & " And ReturnType='" & Me.cboReturnType.Text & "' And Quarter ='" & Me.cboQuarter.Text & "'"

                            DataGateway.CheckDatabaseConnection()
                            Connect.RunSql(strCommand)

                            If Me.cboQuarter.Text = "Q4" Then
                                If Me.lblFY.Text < "2018-2019" Then
                                    CheckAnnualSalaryTDSTransactionTable()
                                Else
                                    CheckAnnualSalaryTDSTransactionTableNew()
                                End If

                                strCommand = "Delete From " & strSalTabName2 & " Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And ReturnType='" & Me.cboReturnType.Text & "'"
                                DataGateway.CheckDatabaseConnection()
                                Connect.RunSql(strCommand)

                            End If
                        End If

                        ' The tables are loaded after the deletes so each DataTable has the right
                        ' schema. The select strings are kept because Connect.UpdateDataSet later
                        ' receives the same text to write each table back. The transaction select
                        ' has no quarter filter, so DT also holds this assessee's rows for other
                        ' quarters.
                        If blnReadAllLine = False Then
                            strCommand0 = "Select * From " & strSalTabName & " Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And ReturnType='" & Me.cboReturnType.Text & "'"
                            DT = Connect.GetTable(strCommand0)
                            strCommand1 = "Select * From TDS_ComputationChallan Where FY ='" & Me.lblFY.Text & "' And  AssesseeNo=" & Me.lblAssesseeNo.Text & " And ReturnType='" & Me.cboReturnType.Text & "' And Quarter ='" & Me.cboQuarter.Text & "'"
                            Ds201819 = Connect.GetTable(strCommand1)

                            If Me.cboQuarter.Text = "Q4" Then
                                strCommand23 = "Select * From " & strSalTabName2 & " Where  AssesseeNo=" & Me.lblAssesseeNo.Text & " And ReturnType='" & Me.cboReturnType.Text & "'"
                                dt16 = Connect.GetTable(strCommand23)
                            End If

                        End If
                    Case "CD"
                        If blnReadAllLine = False Then
                            ' Each challan is saved as soon as it is read. AcceptChanges marks the
                            ' saved rows unchanged, so the next save only writes the newly added
                            ' row.
                            lnChallanRecordNo = lnChallanRecordNo + 1
                            ReadChallanDetails(strSplit, Ds201819)
                            Connect.UpdateDataSet(strCommand1, Ds201819)
                            Ds201819.AcceptChanges()

                            ' Reads the highest ChallanID for these criteria into lnFileChallanID,
                            ' using isnull on SQL Server and ifnull on MySQL. If no row is
                            ' returned, the value is 0, and a null value also becomes 0 because
                            ' Val of an empty string is 0.
                            If GalreRen_TDS.blnIsMySql = False Then
                                strCommand = "Select isnull(Max(ChallanID),0) as CID From TDS_ComputationChallan  Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And FY='" & Me.lblFY.Text & "' And Quarter='" & Me.cboQuarter.Text & "' And ReturnType = '" & Me.cboReturnType.Text & "'"
                                Dim drDeductorTemp As SqlClient.SqlDataReader

                                drDeductorTemp = Connect.GetReader(strCommand)
                                If drDeductorTemp.Read Then
                                    lnFileChallanID = Val(IIf(IsDBNull(drDeductorTemp("CID")) = True, "", drDeductorTemp("CID")))
                                Else
                                    lnFileChallanID = 0
                                End If
                                drDeductorTemp.Close()
                            Else
                                strCommand = "Select ifnull(Max(ChallanID),0) as CID From TDS_ComputationChallan  Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And FY='" & Me.lblFY.Text & "' And Quarter='" & Me.cboQuarter.Text & "' And ReturnType = '" & Me.cboReturnType.Text & "'"
                                Dim drDeductorTemp As MySqlDataReader

                                drDeductorTemp = Connect.GetReaderMysql(strCommand)
                                If drDeductorTemp.Read Then
                                    lnFileChallanID = Val(IIf(IsDBNull(drDeductorTemp("CID")) = True, "", drDeductorTemp("CID")))
                                Else
                                    lnFileChallanID = 0
                                End If
                                drDeductorTemp.Close()
                            End If
                        End If
                    Case "DD"
                        If blnReadAllLine = False Then
                            ' ReadDeducteeDetails adds the deductee line to DT.
                            lnDeducteeDetailRecordNo = lnDeducteeDetailRecordNo + 1
                            ReadDeducteeDetails(strSplit, DT)
                            If blnReadAllLine = False Then
                                ' Deductee rows are flushed in batches of 2000. Record numbers 0
                                ' to 1999 give a pass count of 0; number 2000 gives 1, which
                                ' differs from the stored count, so DT is saved once and the
                                ' stored count becomes 1. The next save happens at record 4000.
                                lnTempDeduteePassCount = Int(lnDeducteeDetailRecordNo / 2000)

                                If lnTempDeduteePassCount > 0 And lnDeduteePassCount <> lnTempDeduteePassCount Then
                                    Connect.UpdateDataSet(strCommand0, DT)
                                    DT.AcceptChanges()
                                    lnDeduteePassCount = lnTempDeduteePassCount
                                End If
                            End If
                        End If

                    ' Salary records are used only in Q4. Each SD line adds the previous pending
                    ' row to dt16 and then starts a new row, so a salary row is added only when
                    ' the next SD line arrives.
                    Case "SD"
                        If Me.cboQuarter.Text = "Q4" Then
                            If blnReadAllLine = False Then
                                If lnSalDetailRecordNo >= 0 Then
                                    dt16.Rows.Add(drSal)
                                End If
                                lnSalDetailRecordNo = lnSalDetailRecordNo + 1
                                drSal = dt16.NewRow
                                If Me.lblFY.Text < "2018-2019" Then
                                    ReadSalaryDetails(strSplit, drSal)
                                Else
                                    ReadSalaryDetails201819(strSplit, drSal)
                                End If
                            End If
                        End If
                    ' Section 16 lines write into the current salary row, so they must come after
                    ' their SD line.
                    Case "S16"
                        If Me.cboQuarter.Text = "Q4" Then
                            If blnReadAllLine = False Then
                                lnSec16DetailRecordNo = lnSec16DetailRecordNo + 1
                                ReadSec16Details(strSplit, drSal)
                            End If
                        End If
                    ' Chapter VI-A lines also fill the current salary row. The FY label chooses
                    ' the reader for the older or the 2018-19 layout.
                    Case "C6A"
                        If Me.cboQuarter.Text = "Q4" Then
                            If blnReadAllLine = False Then
                                lnChapVIADetailRecordNo = lnChapVIADetailRecordNo + 1
                                If Me.lblFY.Text < "2018-2019" Then
                                    ReadChapVIADetails(strSplit, drSal)
                                Else
                                    ReadChapVIADetails1819(strSplit, drSal)
                                End If
                            End If
                        End If
                End Select
            End If
            i = i + 1
        Loop
        ' Saves the deductee rows left after the last 2000-record batch. In Q4, it also adds the
        ' final pending salary row, which the loop never adds because no further SD line follows
        ' it, and then saves dt16.
        If blnReadAllLine = False Then
            Connect.UpdateDataSet(strCommand0, DT)
            If Me.cboQuarter.Text = "Q4" Then
                If lnSalDetailRecordNo >= 0 Then
                    dt16.Rows.Add(drSal)
                End If
                Connect.UpdateDataSet(strCommand23, dt16)
            End If
        End If

        If blnReadAllLine = False Then
            ' Deductor info is saved and the challan and transaction views are reloaded only after
            ' all the tables have been written.
            SaveDeductorInfo()
            LoadChallanDetails()
            LoadAllTransaction(False)
        End If

        ' Deductees from the file are added to the deductee master; the salary master is updated
        ' only in Q4.
        AddDeducteeToDeducteeMaster()
        If Me.cboQuarter.Text = "Q4" Then
            AddDeducteeToDeducteeMasterSal()
        End If

        lblStatus.Text = "File Imported Successfully"
        ' The imported file's path is kept in a form-level field.
        strConsolidateFilePath24Q = strFilePath
        Finally
            ' Runs on every exit from the Try block, including the Exit Sub paths taken on failed
            ' checks.
            fileReader.Close()
        End Try
    End Sub

End Class
