' Imports a caret-separated TDS return file (plain .txt, or a consolidated .tds) into the database
' for the assessee, return type and quarter chosen on this form, and also holds the deductor-panel
' handlers. The import handler picks the file, gets confirmation, then reads it line by line and
' dispatches on the record type in field 1. FH checks the file header. BH validates the batch and
' clears the old rows. Each CD challan is saved at once so its database ChallanID can be read
' back, and each later DD deductee row is tagged with that ID and flushed in batches.
' ReadChallanDetails and ReadDeducteeDetails share the counters lnChallanRecordNo,
' lnDeducteeDetailRecordNo and lnFileChallanID with the handler, so a BH line must come before any
' CD or DD line and each CD before its DDs.
#Region "Imports"
Imports System.IO
Imports System.Data.SqlClient
Imports AldeTix.clsBLL
#End Region

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

#Region "Import From TDS FVU File"
    Private Sub btnImportTextFile_Click(sender As Object, e As EventArgs) Handles btnImportTextFile.Click
        ' Both queries are assigned only when a BH record is read, and they are reused by the CD
        ' and DD branches and the final save as the update commands for rtChallan and rtRecord.
        Dim strTDSQuery, strChallanQuery As String
        Dim objOpenFileDialog As New OpenFileDialog

        Dim strFolderPath As String
        Dim strTempFilePath As String = ""
        ' Builds the shared-folder path "TDS Consolidate File\<FY>", creating each level on demand
        ' so the stored-file lookup below always has a folder.
        strFolderPath = strSharedFolderPath & "\TDS Consolidate File"

        If Not System.IO.Directory.Exists(strFolderPath) Then
            System.IO.Directory.CreateDirectory(strFolderPath)
        End If
        strFolderPath = strFolderPath & "\" & lblFY.Text
        If Not System.IO.Directory.Exists(strFolderPath) Then
            System.IO.Directory.CreateDirectory(strFolderPath)
        End If
        ' Expected name of the stored consolidated file. With lblFY "2014-2015" the middle part is
        ' "2014" plus "15", giving "<TAN>_201415_26Q_<quarter>.tds".
        Dim strTempFilePath1 As String = strFolderPath & "\" + frmAssesseeIndex.txtTAN.Text + "_" + lblFY.Text.Substring(0, 4) + Strings.Right(lblFY.Text, 2) + "_26Q_" + cboQuarter.Text + ".tds"
        Dim objStreamReader As StreamReader
        ' A revised return may reuse the stored consolidated file and otherwise allows only .tds
        ' files. Other return types may pick a .txt or a .tds file.
        If cboReturnType.Text = "Revised" Then
            ' Dir returns an empty string when the stored file is absent, so the user goes
            ' straight to the dialog.
            If Dir(strTempFilePath1, FileAttribute.Normal) <> "" Then
                ' Yes opens the stored file directly. No falls back to browsing with the .tds
                ' filter.
                If MsgBox("File Available is " & vbCrLf & strTempFilePath1 & vbCrLf & " Of Date " & FileDateTime(strTempFilePath1) & vbCrLf & "Do you want to continue with the same ? Press No to manualy browse the file.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
                    strTempFilePath = strTempFilePath1
                    objStreamReader = File.OpenText(strTempFilePath1)
                Else
                    objOpenFileDialog.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    objOpenFileDialog.FilterIndex = 1
                    ' Cancelling leaves before any stream is opened, so nothing needs closing.
                    If objOpenFileDialog.ShowDialog() = DialogResult.Cancel Then
                        Exit Sub
                    End If
                    strTempFilePath = objOpenFileDialog.FileName
                    objStreamReader = File.OpenText(objOpenFileDialog.FileName)
                End If
            Else
                objOpenFileDialog.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                objOpenFileDialog.FilterIndex = 1
                If objOpenFileDialog.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If
                strTempFilePath = objOpenFileDialog.FileName
                objStreamReader = File.OpenText(objOpenFileDialog.FileName)
            End If
        Else
            objOpenFileDialog.Filter = "TDS Text Files (*.txt)| *.txt|TDS Consolidated Files (*.tds)| *.tds"
            objOpenFileDialog.FilterIndex = 1
            If objOpenFileDialog.ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
            strTempFilePath = objOpenFileDialog.FileName
            objStreamReader = File.OpenText(objOpenFileDialog.FileName)
        End If
        ' The Finally closes the reader on every later exit, including each Exit Sub taken for a
        ' declined prompt or a failed header check.
        Try
        ' Nothing is deleted yet at this point. The deletes run only once a BH record has passed
        ' its checks.
        If MsgBox("This will clear Challan Details and TDS Transaction for the Selected Criterion from the Database." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "TaxPro Forms") = vbNo Then
            Exit Sub
        End If

        ' The file type is taken from the path of the file being read. The stored consolidated file,
        ' accepted without opening the dialog, is typed the same way.
        If strTempFilePath.EndsWith(".tds") = True Then
            strTypeOfFile = "Consolidate"
        Else
            strTypeOfFile = "Text"
        End If
        ' Counters start at -1 so the first CD or DD record becomes number 0, and the status text
        ' adds 1 to show "1".
        lnDeducteeDetailRecordNo = -1
        lnChallanRecordNo = -1

        Dim lnLineCount As Long = 1, strTemp As String
        ' blnFullImport is set False here and never reassigned in this method, so every block
        ' guarded by it runs on each import.
        Dim blnFullImport As Boolean = False
        Dim strTable As String = ""
        Dim strDeleteQuery As String
        Dim rtRecord As New DataTable
        Dim rtChallan As New DataTable
        Dim lnBreakPoint As Long = 0
        Dim lnLastBreakPoint As Long = 0
        Dim strFVUFields(100) As String

2:      While Not objStreamReader.EndOfStream
            Application.DoEvents()
            strTemp = objStreamReader.ReadLine
            ' Blank lines jump to label 1, which only advances the line counter.
            If strTemp = "" Then GoTo 1
            ' Split on "^" replaces the whole array, so field indexes below refer to positions in
            ' the current line only.
            strFVUFields = Split(strTemp, "^")
Skip:
            Select Case Trim(strFVUFields(1))
                Case "FH"
                    ' A header whose field 3 is "C" is refused, and the user is asked for the
                    ' original-return file instead.
                    If strFVUFields(3) = "C" Then
                        MsgBox("Not Original Return FVU File. Please select Original Return FVU file .", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    ' Field 4 is shown as a ddmmyyyy date, e.g. "15062015" is displayed as
                    ' "15-06-2015". This is only a warning and the import continues.
                    If cboReturnType.Text = "Revised" And strFVUFields(4) <> "" Then
                        MsgBox("This is the Consolidated TDS File of Date " & Strings.Left(strFVUFields(4), 2) & "-" & Mid(strFVUFields(4), 3, 2) & "-" & Strings.Right(strFVUFields(4), 4) & vbCrLf & "Make sure this file is the latest downloaded consolidated TDS file to avoid any inconveyance in Rejection of TDS Return", MsgBoxStyle.Information)
                    End If
                    ' Field 14 of the header is kept in txtConsolidateHash.
                    txtConsolidateHash.Text = strFVUFields(14)
                Case "BH"
                    ' Field 12 is compared untrimmed with the trimmed TAN from the assessee index,
                    ' so any stray space in the file rejects the file.
                    If strFVUFields(12) <> frmAssesseeIndex.txtTAN.Text.Trim Then
                        MsgBox("TAN Present in File is not matching with the TAN given in Master Index. File will not be imported.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    ' Only batches whose field 4 is "140" are accepted.
                    If strFVUFields(4) <> "140" Then
                        MsgBox("Not 26Q File. Could not load the File.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    ' This is a string comparison, so "201314" sorts before "201415" and is
                    ' refused, while "201415" and later values pass.
                    If strFVUFields(15) < "201415" Then
                        MsgBox("This file is of FY before 2013-14 and this is New Form. Please select proper Financial Year from Main Index and then open the Form", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    If cboReturnType.Text = "Revised" Then
                        ' A revised return needs a non-empty field 7, otherwise the file is
                        ' treated as not consolidated.
                        If strFVUFields(7) = "" Then
                            MsgBox("File selected is not a consolidated file. Consolidated file can be request from the NSDL website with your TAN login option.", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                        strTemp = strFVUFields(8)
                        ' A receipt number equal to the last saved one only warns. Answering Yes
                        ' carries on with the import.
                        If strFVUFields(8) = txtPreviousReceiptNo.Text Then
                            If MsgBox("Warning : Receipt No. of Last Accepted Return present in consolidate file is same as that of Last Saved/Processed Return." & vbCrLf & " If your previously submitted return is Accepted partially of completely then it is mandatory to use the latest consolidate file" & vbCrLf & " Otherwiese if your receipt no is not matching with last accepted receipt non of any batch(C1 to C9)then it may be rejected" & vbCrLf & " Do you want to continue", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = vbNo Then
                                Exit Sub
                            End If
                        End If
                    End If
                    ' The FY label is rebuilt from field 16, e.g. "201415" becomes "2014-2015".
                    ' Later challan rows and FY filters use this value, while strTempFilePath1 was
                    ' already built from the earlier label.
                    lblFY.Text = Strings.Left(strFVUFields(16), 4) & "-20" & Strings.Right(strFVUFields(16), 2)
                    Call ReadBatchHeader(strFVUFields)
                    ' The table name is per tax year and is quoted with brackets for SQL Server or
                    ' backticks for MySQL.
                    If blnIsMySql = False Then
                        strTable = "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
                    Else
                        strTable = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
                    End If
                    If blnFullImport = False Then
                        Call CheckTDSNonSalaryTDSTransactionTable("")

                        ' Clears this assessee's transactions for the return type and quarter. The
                        ' challan delete below adds an FY filter as well.
                        strDeleteQuery = "Delete From " & strTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                        Connect.RunSql(strDeleteQuery)
                        Call CheckTDSComputationChallanTable()
                        strDeleteQuery = "Delete From TDS_ComputationChallan Where FY ='" & lblFY.Text & "' And  AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                        Connect.RunSql(strDeleteQuery)
                    End If
                    If blnFullImport = False Then
                        ' Unlike the delete, this select has no quarter filter, so rtRecord holds
                        ' that return type's rows for all quarters. New DD rows are appended to it
                        ' and saved through this query.
                        strTDSQuery = "Select * From " & strTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'"
                        rtRecord = Connect.GetTable(strTDSQuery)
                        strChallanQuery = "Select * From TDS_ComputationChallan Where FY ='" & lblFY.Text & "' And  AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                        rtChallan = Connect.GetTable(strChallanQuery)
                    End If
                Case "CD"
                    If blnFullImport = False Then
                        ' Each challan is numbered before ReadChallanDetails, which shows the
                        ' count as number + 1.
                        lnChallanRecordNo = lnChallanRecordNo + 1
                        Call ReadChallanDetails(strFVUFields, rtChallan)
                        ' Saving each challan immediately lets the database assign its ChallanID
                        ' before any DD row needs it.
                        Connect.UpdateDataSet(strChallanQuery, rtChallan)
                        If blnIsMySql = False Then
                            ' Reads the highest ChallanID for the same criteria into
                            ' lnFileChallanID, and the following DD records are tagged with it.
                            ' When there is no row the value is 0.
                            strDeleteQuery = "Select isnull(Max(ChallanID),0) as CID From TDS_ComputationChallan  Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
                            Dim myReaderFileChallanID As SqlDataReader = Connect.GetReader(strDeleteQuery)
                            If myReaderFileChallanID.Read Then
                                ' A DBNull becomes "" and Val("") gives 0, so the ID falls back to
                                ' 0 rather than failing.
                                lnFileChallanID = CLng(Val(IIf(IsDBNull(myReaderFileChallanID("CID")) = True, "", myReaderFileChallanID("CID"))))
                            Else
                                lnFileChallanID = 0
                            End If
                            myReaderFileChallanID.Close()
                        Else
                            strDeleteQuery = "Select ifnull(Max(ChallanID),0) as CID From TDS_ComputationChallan  Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
                            Dim myReaderFileChallanID As MySql.Data.MySqlClient.MySqlDataReader = Connect.GetReaderMysql(strDeleteQuery)
                            If myReaderFileChallanID.Read Then
                                lnFileChallanID = CLng(Val(IIf(IsDBNull(myReaderFileChallanID("CID")) = True, "", myReaderFileChallanID("CID"))))
                            Else
                                lnFileChallanID = 0
                            End If
                            myReaderFileChallanID.Close()
                        End If
                    End If
                Case "DD"
                    If blnFullImport = False Then
                        lnDeducteeDetailRecordNo = lnDeducteeDetailRecordNo + 1
                        Call ReadDeducteeDetails(strFVUFields, rtRecord)
                        If blnFullImport = False Then
                            ' Rows are flushed every 2000 records. Records 0–1999 give breakpoint
                            ' 0 (no flush), record 2000 gives 1 (flush), records 2001–3999 stay at
                            ' 1 (no flush), and record 4000 gives 2 (flush).
                            lnBreakPoint = CLng(Int(lnDeducteeDetailRecordNo / 2000))
                            If lnBreakPoint > 0 And lnBreakPoint <> lnLastBreakPoint Then
                                Call Connect.UpdateDataSet(strTDSQuery, rtRecord)
                                ' AcceptChanges marks the flushed rows unchanged so the next
                                ' UpdateDataSet does not insert them again.
                                rtRecord.AcceptChanges()
                                lnLastBreakPoint = lnBreakPoint
                            End If
                        End If
                    End If
                Case Else
            End Select
1:          lnLineCount = lnLineCount + 1
        End While
        ' Saves the rows added since the last 2000-record flush, or all rows when there were fewer
        ' than 2000.
        If blnFullImport = False Then Call Connect.UpdateDataSet(strTDSQuery, rtRecord)
        If blnFullImport = False Then
            ' Deductor details are saved first, then the challan and transaction views are
            ' reloaded from the rows just written.
            Call SaveDeductorInfo()
            Call LoadChallanDetails()
            Call LoadAllTransaction(False)
        End If
        AddDeducteeToDeducteeMaster()
        lblStatus.Text = "File Imported Successfully"
        ' The stored path is the computed consolidated-file name, whichever file was actually
        ' read.
        strConsolidateFilePath26Q = strTempFilePath1
        Finally
            objStreamReader.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Maps one DD record to a new transaction row and adds it to dtTDS. Numeric fields go through
    ''' Val, so empty or non-numeric text becomes 0. Dates arrive as ddmmyyyy and are stored as
    ''' dd/mm/yyyy, e.g. "01042014" becomes "01/04/2014".
    ''' </summary>
    Private Sub ReadDeducteeDetails(ByVal FVUFields() As String, ByRef dtTDS As DataTable)
        Application.DoEvents()
        lblStatus.Text = "Importing TDS Record :" & (lnDeducteeDetailRecordNo + 1).ToString
        Dim lnNewRowDTRecord As DataRow
        lnNewRowDTRecord = dtTDS.NewRow
        lnNewRowDTRecord.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        lnNewRowDTRecord.Item("Quarter") = cboQuarter.Text
        lnNewRowDTRecord.Item("ReturnType") = cboReturnType.Text
        ' Double quotes are stripped from the deductee name after trimming.
        lnNewRowDTRecord.Item("DeducteeName") = FVUFields(8).Trim.Replace("""", "")
        lnNewRowDTRecord.Item("PAN") = FVUFields(7)
        lnNewRowDTRecord.Item("TDSYesNo") = FVUFields(17)
        lnNewRowDTRecord.Item("PaymentDate") = Strings.Left(FVUFields(18), 2) & "/" & Mid(FVUFields(18), 3, 2) & "/" & Strings.Right(FVUFields(18), 4)
        lnNewRowDTRecord.Item("DeductionDate") = Strings.Left(FVUFields(26), 2) & "/" & Mid(FVUFields(26), 3, 2) & "/" & Strings.Right(FVUFields(26), 4)
        Dim strSection As String
        strSection = FVUFields(14)
        lnNewRowDTRecord.Item("TDSSection") = strSection
        Dim lnSec As cls26QSecMasterCorporateModel
        ' The nature of payment is looked up by section in lstSecMaster. With no match the column
        ' is left unset.
        lnSec = lstSecMaster.Where(Function(f) f.TDSSection = strSection).FirstOrDefault
        If IsNothing(lnSec) = False Then
            lnNewRowDTRecord.Item("NatureOfPayment") = lnSec.NatureOfPayment
        End If
        lnNewRowDTRecord.Item("Rate") = Val(FVUFields(27))
        ' Rate and ManualRate both take field 27.
        lnNewRowDTRecord.Item("ManualRate") = Val(FVUFields(27))
        lnNewRowDTRecord.Item("AmountPaid") = Val(FVUFields(19))
        lnNewRowDTRecord.Item("TDS") = Val(FVUFields(23))
        lnNewRowDTRecord.Item("TotalTDS") = Val(FVUFields(24))
        ' Net amount is paid minus TDS, e.g. 10000 − 1000 = 9000.
        lnNewRowDTRecord.Item("AmtAfterTDS") = Val(FVUFields(19)) - Val(FVUFields(23))
        lnNewRowDTRecord.Item("UIDNo") = FVUFields(30)
        lnNewRowDTRecord.Item("ReasonForDeduction") = FVUFields(31)
        lnNewRowDTRecord.Item("CertNo") = FVUFields(32)
        lnNewRowDTRecord.Item("ChallanStatus") = "Paid"
        ' The row links to the challan read most recently, so each DD belongs to the CD line that
        ' precedes it.
        lnNewRowDTRecord.Item("TagedChallanID") = lnFileChallanID
        lnNewRowDTRecord.Item("DeducteeRecNo") = Val(FVUFields(3))
        lnNewRowDTRecord.Item("Branch") = cboBranch.Text
        dtTDS.Rows.Add(lnNewRowDTRecord)
    End Sub
    ''' <summary>
    ''' Maps one CD record to a new challan row for the current assessee, FY, quarter and return
    ''' type, and adds it to dtChallan. The caller saves it straight away.
    ''' </summary>
    Private Sub ReadChallanDetails(ByVal FVUFields() As String, ByRef dtChallan As DataTable)
        Application.DoEvents()
        Dim lnNewRowChallan As DataRow
        lnNewRowChallan = dtChallan.NewRow
        lblStatus.Text = "Importing Challan:" & (lnChallanRecordNo + 1).ToString
        lnNewRowChallan.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        lnNewRowChallan.Item("FY") = lblFY.Text
        lnNewRowChallan.Item("Quarter") = cboQuarter.Text
        lnNewRowChallan.Item("ReturnType") = cboReturnType.Text
        lnNewRowChallan.Item("FormType") = "140"
        lnNewRowChallan.Item("TDS") = Val(FVUFields(7))
        lnNewRowChallan.Item("Interest") = Val(FVUFields(8))
        lnNewRowChallan.Item("Fees") = Val(FVUFields(9))
        lnNewRowChallan.Item("Other") = Val(FVUFields(10))
        lnNewRowChallan.Item("TotalTaxDeposited") = Val(FVUFields(11))
        ' Field 12 "B" is stored as book adjustment and "C" as challan. Any other value stores an
        ' empty string.
        If FVUFields(12) = "B" Then lnNewRowChallan.Item("ModeOfDeposite") = "Book Adjustment" Else If FVUFields(12) = "C" Then lnNewRowChallan.Item("ModeOfDeposite") = "Challan" Else lnNewRowChallan.Item("ModeOfDeposite") = ""
        lnNewRowChallan.Item("BSRCode") = FVUFields(14)
        ' Only the last five characters are kept, e.g. "0012345" becomes "12345".
        lnNewRowChallan.Item("ChallanNo") = Strings.Right(FVUFields(16), 5)
        ' Deposit date and challan date both come from field 18, converted from ddmmyyyy to
        ' dd/mm/yyyy.
        lnNewRowChallan.Item("DateOfDeposit") = Strings.Left(FVUFields(18), 2) & "/" & Mid(FVUFields(18), 3, 2) & "/" & Strings.Right(FVUFields(18), 4)
        lnNewRowChallan.Item("ChallanDate") = Strings.Left(FVUFields(18), 2) & "/" & Mid(FVUFields(18), 3, 2) & "/" & Strings.Right(FVUFields(18), 4)
        ' Only the codes 200, 400 and 100 set a minor head. Any other code leaves the column
        ' unset.
        If FVUFields(22) = "200" Then
            lnNewRowChallan.Item("MinorHead") = "200-TDS payable by taxpayer"
        ElseIf FVUFields(22) = "400" Then
            lnNewRowChallan.Item("MinorHead") = "400-TDS regular assessment (Raised by I. T, Dept.)"
        ElseIf FVUFields(22) = "100" Then
            lnNewRowChallan.Item("MinorHead") = "100-Advance Tax"
        End If
        lnNewRowChallan.Item("Interest2") = Val(FVUFields(20))
        lnNewRowChallan.Item("Other2") = Val(FVUFields(21))
        dtChallan.Rows.Add(lnNewRowChallan)
    End Sub
#End Region

    ''' <summary>
    ''' Copies the deductor and responsible-person details from the assessee index form into this
    ''' form's deductor fields. Each address line except the deductor city is cut to its first 25
    ''' characters. A state of "UTTARANCHAL" is shown as "UTTARAKHAND", and an empty source combo
    ''' clears the selection with index -1.
    ''' </summary>
    Private Sub FillFromMaster()
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtDeductorName.Text = strAssesseeName
        txtBranch.Text = frmAssesseeIndex.txtBranchName.Text
        If frmAssesseeIndex.txtFlat.Text.Length > 25 Then
            txtFlatNo.Text = frmAssesseeIndex.txtFlat.Text.Substring(0, 25)
        Else
            txtFlatNo.Text = frmAssesseeIndex.txtFlat.Text
        End If
        If frmAssesseeIndex.txtPremises.Text.Length > 25 Then
            txtPremise.Text = frmAssesseeIndex.txtPremises.Text.Substring(0, 25)
        Else
            txtPremise.Text = frmAssesseeIndex.txtPremises.Text
        End If
        If frmAssesseeIndex.txtRoad.Text.Length > 25 Then
            txtRoad.Text = frmAssesseeIndex.txtRoad.Text.Substring(0, 25)
        Else
            txtRoad.Text = frmAssesseeIndex.txtRoad.Text
        End If
        If frmAssesseeIndex.txtArea.Text.Length > 25 Then
            txtArea.Text = frmAssesseeIndex.txtArea.Text.Substring(0, 25)
        Else
            txtArea.Text = frmAssesseeIndex.txtArea.Text
        End If
        txtCity.Text = frmAssesseeIndex.txtCity.Text
        If frmAssesseeIndex.cboState.Text <> "" Then
            If frmAssesseeIndex.cboState.Text = "UTTARANCHAL" Then
                cboState.Text = "UTTARAKHAND"
            Else
                cboState.Text = frmAssesseeIndex.cboState.Text
            End If
        Else
            cboState.SelectedIndex = -1
        End If
        txtPIN.Text = frmAssesseeIndex.mskPIN.Text
        ' The STD field is always set to "91" rather than copied from the index.
        txtSTD.Text = "91"
        txtPhone.Text = frmAssesseeIndex.txtMobile1.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        If frmAssesseeIndex.cboDeductorType.Text <> "" Then
            cboDeductorType.Text = frmAssesseeIndex.cboDeductorType.Text
        Else
            cboDeductorType.SelectedIndex = -1
        End If
        txtPRName.Text = frmAssesseeIndex.txtPRNAme.Text
        txtPRDesignation.Text = frmAssesseeIndex.txtPRDesignation.Text
        If frmAssesseeIndex.txtPRFlat.Text.Length > 25 Then
            txtPRFlat.Text = frmAssesseeIndex.txtPRFlat.Text.Substring(0, 25)
        Else
            txtPRFlat.Text = frmAssesseeIndex.txtPRFlat.Text
        End If
        If frmAssesseeIndex.txtPRPremises.Text.Length > 25 Then
            txtPRPremise.Text = frmAssesseeIndex.txtPRPremises.Text.Substring(0, 25)
        Else
            txtPRPremise.Text = frmAssesseeIndex.txtPRPremises.Text
        End If
        If frmAssesseeIndex.txtPRRoad.Text.Length > 25 Then
            txtPRRoad.Text = frmAssesseeIndex.txtPRRoad.Text.Substring(0, 25)
        Else
            txtPRRoad.Text = frmAssesseeIndex.txtPRRoad.Text
        End If
        If frmAssesseeIndex.txtPRArea.Text.Length > 25 Then
            txtPRArea.Text = frmAssesseeIndex.txtPRArea.Text.Substring(0, 25)
        Else
            txtPRArea.Text = frmAssesseeIndex.txtPRArea.Text
        End If
        ' The responsible person's city is truncated to 25 characters, unlike the deductor city
        ' above.
        If frmAssesseeIndex.txtPRCity.Text.Length > 25 Then
            txtPRTown.Text = frmAssesseeIndex.txtPRCity.Text.Substring(0, 25)
        Else
            txtPRTown.Text = frmAssesseeIndex.txtPRCity.Text
        End If
        If frmAssesseeIndex.cboPRState.Text <> "" Then
            If frmAssesseeIndex.cboPRState.Text = "UTTARANCHAL" Then
                cboPRState.Text = "UTTARAKHAND"
            Else
                cboPRState.Text = frmAssesseeIndex.cboPRState.Text
            End If
        Else
            cboPRState.SelectedIndex = -1
        End If
        txtPRPIN.Text = frmAssesseeIndex.txtPRPIN.Text
        txtPRSTD.Text = frmAssesseeIndex.txtPRStd.Text
        txtPRPhone.Text = frmAssesseeIndex.txtPRPhone.Text
        txtPREmail.Text = frmAssesseeIndex.txtPREmail1.Text
        If frmAssesseeIndex.cboMinistryName.Text <> "" Then
            cboMinistry.Text = frmAssesseeIndex.cboMinistryName.Text
        Else
            cboMinistry.SelectedIndex = -1
        End If
        txtMinistryOther.Text = frmAssesseeIndex.txtOtherName.Text.Trim
        If frmAssesseeIndex.cboStateName.Text.Trim <> "" Then
            If frmAssesseeIndex.cboStateName.Text.Trim = "UTTARANCHAL" Then
                cboMinistryState.Text = "UTTARAKHAND"
            Else
                cboMinistryState.Text = frmAssesseeIndex.cboStateName.Text.Trim
            End If
        Else
            cboMinistryState.SelectedIndex = -1
        End If
        txtAIN.Text = frmAssesseeIndex.txtAIN.Text
        txtPRPAN.Text = frmAssesseeIndex.txtPRPAN.Text
    End Sub

    ''' <summary>
    ''' Hides the deductor panel without saving the edits.
    ''' </summary>
    Private Sub btnCancelDeductor_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelDeductor.Click
        grpDeductorInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Saves the deductor details before hiding the panel.
    ''' </summary>
    Private Sub btnOkDeductor_Click(sender As System.Object, e As System.EventArgs) Handles btnOkDeductor.Click
        Call SaveDeductorInfo()
        grpDeductorInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Brings the deductor panel forward at a fixed position and size, then shows it.
    ''' </summary>
    Private Sub btnF1_Click(sender As System.Object, e As System.EventArgs) Handles btnF1.Click
        grpDeductorInfo.BringToFront()
        grpDeductorInfo.Left = 3
        grpDeductorInfo.Top = 25
        grpDeductorInfo.Width = 1010
        grpDeductorInfo.Height = 624
        grpDeductorInfo.Visible = True
    End Sub

End Class
