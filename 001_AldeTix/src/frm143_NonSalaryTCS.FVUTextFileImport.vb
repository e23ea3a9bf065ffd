' Imports a quarterly Form 143 return file, either a plain text file or a consolidated .tds file,
' into the database and reloads the form's grids from it. Each nonblank line is split on "^", and
' field 1 selects the record type: FH checks the file header, BH checks the batch header and
' clears the stored data, CD adds a challan and DD adds a deductee transaction. BH must come
' before any CD or DD line, because it sets the query strings and loads the two DataTables that
' the challan and deductee readers fill and UpdateDataSet saves. The record counters,
' strTypeOfFile, lnFileChallanID and strConsolidateFilePath27EQ are form-level state shared with
' the reader methods and later processing. FillReason fills the reason dropdown in the entry grid.
Imports System.Data.SqlClient
Imports System.Math
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.CellType.ComboBoxCellType

Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses the file, confirms the delete, then reads the file line by line; every exit path,
    ''' including errors, goes through EndSub so the reader is closed.
    ''' </summary>
    Private Sub btnImportTextFile_Click(sender As Object, e As EventArgs) Handles btnImportTextFile.Click
        On Error GoTo EH
        Dim OpenText As IO.StreamReader
        Dim OFD As New OpenFileDialog
        Dim strFolderPath As String
        Dim strFileName As String
        Dim strTANFVU27EQFile As String
        ' The two folder levels, the shared consolidate folder and then the FY subfolder, are
        ' created in turn so the auto-located .tds path below can resolve.
        strFolderPath = GalreRen_TDS.strSharedFolderPath & "\TDS Consolidate File"
        If IO.Directory.Exists(strFolderPath) = False Then
            IO.Directory.CreateDirectory(strFolderPath)
        End If
        strFolderPath = strFolderPath & "\" & lblFY.Text
        If IO.Directory.Exists(strFolderPath) = False Then
            IO.Directory.CreateDirectory(strFolderPath)
        End If

        ' For TAN T, lblFY "2024-2025" and quarter Q1 this builds T_202425_27EQ_Q1.tds in the FY
        ' folder, using the first four and last two characters of lblFY.
        strTANFVU27EQFile = strFolderPath & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Strings.Right(lblFY.Text, 2) & "_27EQ_" & cboQuarter.Text & ".tds"
        ' Only a Revised return offers the stored consolidated file; any other return type always
        ' browses and may pick either a .txt or a .tds file.
        If cboReturnType.Text = "Revised" Then
            If Dir(strTANFVU27EQFile, Microsoft.VisualBasic.FileAttribute.Normal) <> "" Then
                ' Yes reuses the stored file; No falls through to the browse dialog, where Cancel
                ' leaves before any reader is opened.
                If MsgBox("File Available is " & Chr(13) & Chr(10) & strTANFVU27EQFile & Chr(13) & Chr(10) & " Of Date " & FileDateTime(strTANFVU27EQFile) & Chr(13) & Chr(10) & "Do you want to continue with the same ? Press No to manualy browse the file.", vbQuestion + vbYesNo) = MsgBoxResult.Yes Then
                    strFileName = strTANFVU27EQFile
                    OpenText = IO.File.OpenText(strTANFVU27EQFile)
                Else
                    OFD.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    OFD.FilterIndex = 1
                    If OFD.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                    strFileName = OFD.FileName
                    OpenText = IO.File.OpenText(OFD.FileName)
                End If
            Else
                OFD.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                OFD.FilterIndex = 1
                If OFD.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                strFileName = OFD.FileName
                OpenText = IO.File.OpenText(OFD.FileName)

            End If
        Else
            OFD.Filter = "TDS Text Files (*.txt)| *.txt|TDS Consolidated Files (*.tds)| *.tds"
            OFD.FilterIndex = 1
            If OFD.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            strFileName = OFD.FileName
            OpenText = IO.File.OpenText(OFD.FileName)
        End If

        ' Nothing has been deleted yet at this point, because deletion happens only when the BH
        ' line is read, so No just closes the file.
        If MsgBox("This will clear Challan Details and TDS Transaction for the Selected Criterion from the Database." & Chr(13) & Chr(10) & "Do you want to continue?", vbInformation + vbYesNo, "GalreRen Forms") = vbNo Then
            GoTo EndSub
        End If

        ' String.EndsWith is case-sensitive by default, so only a lowercase ".tds" name counts as
        ' Consolidate; the type later decides which path is kept in strConsolidateFilePath27EQ.
        If strFileName.EndsWith(".tds") Then
            strTypeOfFile = "Consolidate"
        Else
            strTypeOfFile = "Text"
        End If
        ' Both counters start at -1 so the first CD or DD line raises them to 0; the readers show
        ' counter + 1, so progress starts at 1.
        lnDeducteeDetailRecordNo = -1
        lnChallanRecordNo = -1

        Dim strRowData As String
        Dim lnLineNumber As Long
        Dim blnIsDataLoadStopped As Boolean
        Dim strType As String
        Dim strTDSTransactionTableName As String = ""
        Dim strSql As String
        Dim strSqlChallan As String
        Dim strProcessData As String
        Dim strRow As String
        Dim dtTDS As New DataTable
        Dim dtChallan As New DataTable

        lnLineNumber = 1

        Dim FVUFields(100) As String
        Dim strConsolidateHash As String
        Do Until OpenText.EndOfStream
            Application.DoEvents()

            strRowData = OpenText.ReadLine
            If strRowData <> "" Then
                ' Split replaces the preallocated array, so a line has only as many fields as it
                ' holds; indexing past them raises an error that EH reports before ending the
                ' import.
                FVUFields = Split(strRowData, "^")
                strType = Trim(FVUFields(1))
                Select Case strType
                    Case "FH" 'File Header Record
                        ' A field 3 of "C" rejects the whole file. For a Revised return, field 4
                        ' holds a DDMMYYYY date shown as DD-MM-YYYY, so "01072024" appears as
                        ' 01-07-2024.
                        If FVUFields(3) = "C" Then
                            MsgBox("Not Original Return FVU File. Please select Original Return FVU file .", vbInformation)
                            GoTo EndSub
                        End If
                        If cboReturnType.Text = "Revised" And FVUFields(4) <> "" Then 'Consolidated TDS File Download
                            MsgBox("This is the Consolidated TDS File of Date " & Strings.Left(FVUFields(4), 2) & "-" & Mid(FVUFields(4), 3, 2) & "-" & Strings.Right(FVUFields(4), 4) & Chr(13) & Chr(10) & "Make sure this file is the latest downloaded consolidated TDS file to avoid any inconveyance in Rejection of TDS Return", vbInformation)
                        End If
                        ' Field 14 of the file header is kept in txtConsolidateHash.
                        strConsolidateHash = FVUFields(14)
                        txtConsolidateHash.Text = strConsolidateHash

                    Case "BH" 'Deductor Batch Header
                        ' The batch header is checked in order: field 12 against the trimmed
                        ' master TAN, field 4 against "143", then for Revised returns field 7 and
                        ' the receipt number in field 8, then the year in field 16. Any failure
                        ' jumps to EndSub before data is deleted.
                        If FVUFields(12) <> frmAssesseeIndex.txtTAN.Text.Trim Then
                            MsgBox("TAN Present in File is not matching with the TAN given in Master Index. File will not be imported.", MsgBoxStyle.Information)
                            GoTo EndSub
                        End If

                        If FVUFields(4) <> "143" Then
                            MsgBox("Not Form 143 File. Could not load the File.", vbInformation)
                            GoTo EndSub
                        End If
                        If cboReturnType.Text = "Revised" Then
                            If FVUFields(7) = "" Then
                                MsgBox("File selected is not a consolidated file. Consolidated file can be request from the NSDL website with your TAN login option.", vbInformation)
                                GoTo EndSub
                            End If
                            Dim strPreviousReceiptNo As String
                            strPreviousReceiptNo = FVUFields(8)
                            If FVUFields(8) = txtPreviousReceiptNo.Text Then
                                If MsgBox("Warning : Receipt No. of Last Accepted Return present in consolidate file is same as that of Last Saved/Processed Return." & Chr(13) & Chr(10) & " If your previously submitted return is Accepted partially of completely then it is mandatory to use the latest consolidate file" & Chr(13) & Chr(10) & " Otherwiese if your receipt no is not matching with last accepted receipt non of any batch(C1 to C9)then it may be rejected" & Chr(13) & Chr(10) & " Do you want to continue", vbCritical + vbYesNo) = vbNo Then
                                    GoTo EndSub
                                End If
                            End If
                        End If
                        ' Field 16 must start with four digits and end with two, so "202425"
                        ' passes and sets lblFY to "2024-2025". strTANFVU27EQFile was built from
                        ' the earlier lblFY and is not rebuilt.
                        If Not (Strings.Left(FVUFields(16), 4) Like "####" AndAlso Strings.Right(FVUFields(16), 2) Like "##") Then
                            MsgBox("Financial Year present in File is not valid. File will not be imported.", MsgBoxStyle.Information)
                            GoTo EndSub
                        End If
                        lblFY.Text = Strings.Left(FVUFields(16), 4) & "-20" & Strings.Right(FVUFields(16), 2)

                        ReadBatchHeader(FVUFields)

                        ' The per-tax-year table name is quoted with brackets for SQL Server and
                        ' with backticks for MySQL.
                        If blnIsMySql = False Then
                            strTDSTransactionTableName = "[TDSForm143_NonSalaryTCSTransaction_" & GalreRen_TDS.strTaxYear & "]"
                        Else
                            strTDSTransactionTableName = "`TDSForm143_NonSalaryTCSTransaction_" & GalreRen_TDS.strTaxYear & "`"
                        End If

                        ' This is the delete the user confirmed. Transactions are removed by
                        ' assessee, return type and quarter in the per-year table, and challans by
                        ' FY, assessee, return type and quarter.
                        If blnIsDataLoadStopped = False Then
                            CheckTDSNonSalaryTCSTransactionTable("")
                            strSql = "Delete From " & strTDSTransactionTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                            RunSql(strSql)
                            CheckTDSComputationChallanTable()
                            strSqlChallan = "Delete From TDS_ComputationChallan Where FY ='" & lblFY.Text & "' And  AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                            RunSql(strSqlChallan)
                        End If
                        If blnIsDataLoadStopped = False Then
                            ' The transaction query filters only by assessee and return type, so
                            ' dtTDS also holds rows of other quarters. The challan query repeats
                            ' the delete filter, so dtChallan starts without the rows just
                            ' deleted. Both strings are reused by UpdateDataSet to save.
                            strProcessData = "Select * From " & strTDSTransactionTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'"
                            dtTDS = GetTable(strProcessData)
                            strRow = "Select * From TDS_ComputationChallan Where FY ='" & lblFY.Text & "' And  AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                            dtChallan = GetTable(strRow)
                        End If
                    Case "CD" 'Deductor Challan Info
                        If blnIsDataLoadStopped = False Then
                            ' Each challan is saved as soon as it is read. After that the highest
                            ' ChallanID for this assessee, FY, quarter and return type is read
                            ' into lnFileChallanID, with isnull or ifnull chosen for the database
                            ' in use.
                            lnChallanRecordNo = lnChallanRecordNo + 1
                            ReadChallanDetails(FVUFields, dtChallan)
                            UpdateDataSet(strRow, dtChallan)
                            If blnIsMySql = False Then
                                strSqlChallan = "Select isnull(Max(ChallanID),0) as CID From TDS_ComputationChallan  Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
                            Else
                                strSqlChallan = "Select ifnull(Max(ChallanID),0) as CID From TDS_ComputationChallan  Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
                            End If

                            If blnIsMySql = False Then
                                Dim Readerchallan As SqlDataReader
                                Readerchallan = GetReader(strSqlChallan)
                                If Readerchallan.Read = True Then
                                    ' IIf evaluates both branches, and a null CID becomes "",
                                    ' which Val turns into 0.
                                    lnFileChallanID = Val(IIf(IsDBNull(Readerchallan("CID")), "", Readerchallan("CID")))
                                Else
                                    lnFileChallanID = 0
                                End If
                                Readerchallan.Close()
                            Else
                                Dim mySqlReaderchallan As MySqlDataReader
                                mySqlReaderchallan = GetReaderMysql(strSqlChallan)
                                If mySqlReaderchallan.Read = True Then
                                    lnFileChallanID = Val(IIf(IsDBNull(mySqlReaderchallan.Item("CID")), "", mySqlReaderchallan.Item("CID")))
                                Else
                                    lnFileChallanID = 0
                                End If
                                mySqlReaderchallan.Close()
                            End If
                        End If
                    Case "DD" 'Form 27Q Deductee Transaction
                        If blnIsDataLoadStopped = False Then
                            ' Deductee rows are saved in blocks: Int(record number / 2000) is 0
                            ' for records 0 to 1999 and becomes 1 at record 2000, which triggers a
                            ' save. These Dims have no initializer, so VB keeps lnLastLoopNumber
                            ' across loop passes and each block is saved once. AcceptChanges stops
                            ' saved rows from being inserted again.
                            lnDeducteeDetailRecordNo = lnDeducteeDetailRecordNo + 1
                            ReadDeducteeDetails(FVUFields, dtTDS)
                            Dim lnLoopNumber As Long
                            Dim lnLastLoopNumber As Long
                            If blnIsDataLoadStopped = False Then
                                lnLoopNumber = Int(lnDeducteeDetailRecordNo / 2000)
                                If lnLoopNumber > 0 And lnLastLoopNumber <> lnLoopNumber Then
                                    UpdateDataSet(strProcessData, dtTDS)
                                    dtTDS.AcceptChanges()
                                    lnLastLoopNumber = lnLoopNumber
                                End If
                            End If
                        End If
                    Case Else
                        'Do Nothing
                End Select
            End If
            lnLineNumber = lnLineNumber + 1
        Loop
        ' The last save covers the rows read after the final 2000-record boundary, or every row of
        ' a smaller file.
        If blnIsDataLoadStopped = False Then
            UpdateDataSet(strProcessData, dtTDS)
        End If


        If blnIsDataLoadStopped = False Then
            SaveDeductorInfo()
            LoadChallanDetails()

            LoadAllTransaction(False)
        End If
        ' This call sits outside the blnIsDataLoadStopped check, so it runs after every import
        ' that reaches this point.
        AddDeducteeToDeducteeMaster()

        lblStatus.Text = "File Imported Successfully"

        ' A consolidated import keeps the path of the chosen file, while a text import keeps the
        ' auto-built .tds path whether or not that file exists.
        If strTypeOfFile = "Consolidate" Then
            strConsolidateFilePath27EQ = strFileName
        Else
            strConsolidateFilePath27EQ = strTANFVU27EQFile
        End If
EndSub:
        If OpenText IsNot Nothing Then OpenText.Close()
        Exit Sub
EH:
        MsgBox("frm143_NonSalaryTCS - btnImportTextFile" & Chr(13) & Chr(10) & Err.Description, vbInformation)
        Resume EndSub
    End Sub
    ''' <summary>
    ''' Builds one transaction row from a DD line and adds it to dtTDS. An error before Resume Next
    ''' is reported and the row is not added, but the import continues with the next line.
    ''' </summary>
    Private Sub ReadDeducteeDetails(ByVal FVUFields() As String, ByRef dtTDS As DataTable)
        On Error GoTo EH
        'Form27Q/27EQ/27C Deductee Transaction
        Dim dRow As DataRow
        Application.DoEvents()
        lblStatus.Text = "Importing TDS Record :" & (lnDeducteeDetailRecordNo + 1).ToString
        dRow = dtTDS.NewRow                   'Add a new row to i/p table
        dRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        dRow.Item("Quarter") = cboQuarter.Text
        dRow.Item("ReturnType") = cboReturnType.Text
        dRow.Item("PAN") = FVUFields(7)

        ' Double quotes are stripped from the name after trimming.
        dRow.Item("DeducteeName") = FVUFields(8).Trim.Replace(Chr(34), "")

        ' Field 10 maps "Y" to Non-Resident and "N" to Resident; any other value stores an empty
        ' string.
        If FVUFields(10) = "Y" Then
            dRow.Item("ResStatus") = "Non-Resident"
        ElseIf FVUFields(10) = "N" Then
            dRow.Item("ResStatus") = "Resident"
        Else
            dRow.Item("ResStatus") = ""
        End If


        dRow.Item("DeducteeCode") = FVUFields(11)
        dRow.Item("IsPermanentEstIndia") = FVUFields(12)
        dRow.Item("TaxOptOut115BAC") = FVUFields(13)

        Dim strSection As String

        ' Field 14 fills both section columns. NatureOfPayment is taken from each sprCustomize row
        ' whose column 3 equals the section, so the last match wins, and it stays unset when no
        ' row matches.
        strSection = FVUFields(14)
        dRow.Item("ReturnSecCode") = strSection
        dRow.Item("TDSSection") = strSection

        Dim lnLoopCount As Integer
        For lnLoopCount = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
            If strSection = sprCustomize_Sheet1.Cells(lnLoopCount, 3).Text Then
                dRow.Item("NatureOfPayment") = sprCustomize_Sheet1.Cells(lnLoopCount, 3).Text & "-" & sprCustomize_Sheet1.Cells(lnLoopCount, 2).Text
            End If
        Next

        ' File dates are DDMMYYYY, so "01072024" is stored as "01/07/2024".
        dRow.Item("PaymentDate") = Strings.Left(FVUFields(18), 2) & "/" & Mid(FVUFields(18), 3, 2) & "/" & Strings.Right(FVUFields(18), 4)
        dRow.Item("AmountPaid") = Val(FVUFields(19))

        ' Field 23 fills both TDS and TotalTDS, and AmtAfterTDS is field 19 minus field 23, so
        ' 100000 and 1000 give 99000.
        dRow.Item("TDS") = Val(FVUFields(23))
        dRow.Item("TotalTDS") = Val(FVUFields(23))
        dRow.Item("AmtAfterTDS") = Val(FVUFields(19)) - Val(FVUFields(23))
        dRow.Item("DeductionDate") = Strings.Left(FVUFields(26), 2) & "/" & Mid(FVUFields(26), 3, 2) & "/" & Strings.Right(FVUFields(26), 4)
        dRow.Item("ManualRate") = Val(FVUFields(27))

        dRow.Item("ReasonForDeduction") = FVUFields(31)
        dRow.Item("CertNo") = FVUFields(32)
        dRow.Item("CentGovtPayYN") = FVUFields(33)
        dRow.Item("CentGovtPayChallan") = FVUFields(34)
        ' CentGovtPayDate is set only when field 35 has a value.
        If FVUFields(35) <> "" Then
            dRow.Item("CentGovtPayDate") = Strings.Left(FVUFields(35), 2) & "/" & Mid(FVUFields(35), 3, 2) & "/" & Strings.Right(FVUFields(35), 4)
        End If
        ' From here errors are ignored, so a bad record number or branch still lets the row be
        ' added.
        On Error Resume Next
        dRow.Item("DeducteeRecNo") = Val(FVUFields(3))
        dRow.Item("Branch") = cboBranch.Text
        dtTDS.Rows.Add(dRow)
EndSub:
        Exit Sub
EH:
        MsgBox("Error at frm143_NonSalaryTCS - ReadDeducteeDetails :" & Chr(13) & Chr(10) & Err.Description)
        Resume EndSub
    End Sub
    ''' <summary>
    ''' Builds one challan row from a CD line and adds it to dtChallan, tagged with the form's
    ''' assessee, FY, quarter, return type and form "143". An error is reported and that row is
    ''' skipped.
    ''' </summary>
    Private Sub ReadChallanDetails(ByVal FVUFields() As String, ByRef dtChallan As DataTable)
        On Error GoTo EH
        Application.DoEvents()
        Dim drChallan As DataRow
        drChallan = dtChallan.NewRow                   'Add a new row to i/p table
        lblStatus.Text = "Importing Challan:" & (lnChallanRecordNo + 1).ToString

        drChallan.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        drChallan.Item("FY") = lblFY.Text
        drChallan.Item("Quarter") = cboQuarter.Text
        drChallan.Item("ReturnType") = cboReturnType.Text
        drChallan.Item("FormType") = "143"
        drChallan.Item("ChallanMatchStatus") = ""
        drChallan.Item("UpdationMode") = ""
        drChallan.Item("TDSSection") = ""
        ' Fields 7 to 10 are the tax, interest, fee and other amounts, and field 11 is the total
        ' deposited; Val turns blank fields into 0.
        drChallan.Item("TDS") = (Val(FVUFields(7)))
        drChallan.Item("Interest") = (Val(FVUFields(8)))
        drChallan.Item("Fees") = (Val(FVUFields(9)))
        drChallan.Item("Other") = (Val(FVUFields(10)))

        ' Field 12 maps "B" to Book Adjustment and "C" to Challan; anything else stores an empty
        ' string.
        If FVUFields(12) = "B" Then
            drChallan.Item("ModeOfDeposite") = "Book Adjustment"
        ElseIf FVUFields(12) = "C" Then
            drChallan.Item("ModeOfDeposite") = "Challan"
        Else
            drChallan.Item("ModeOfDeposite") = ""
        End If
        drChallan.Item("BSRCode") = FVUFields(14)
        ' Only the last five characters of the challan number are kept, so "00012345" becomes
        ' "12345"; LastChallanNo is cut the same way.
        drChallan.Item("ChallanNo") = Strings.Right(FVUFields(16), 5)
        ' The DDMMYYYY date in field 18 fills both DateOfDeposit and ChallanDate.
        drChallan.Item("DateOfDeposit") = Strings.Left(FVUFields(18), 2) & "/" & Mid(FVUFields(18), 3, 2) & "/" & Strings.Right(FVUFields(18), 4)
        drChallan.Item("ChallanDate") = Strings.Left(FVUFields(18), 2) & "/" & Mid(FVUFields(18), 3, 2) & "/" & Strings.Right(FVUFields(18), 4)
        ' Minor head codes 200, 400 and 100 get their labels; any other code stores an empty
        ' string.
        Select Case FVUFields(22)
            Case "200"
                drChallan.Item("MinorHead") = "200 - TDS payable by taxpayer"
            Case "400"
                drChallan.Item("MinorHead") = "400 - TDS regular assessment (Raised by I. T, Dept.)"
            Case "100"
                drChallan.Item("MinorHead") = "100 - Advance Tax"
            Case Else
                drChallan.Item("MinorHead") = ""
        End Select
        drChallan.Item("Interest2") = (Val(FVUFields(20)))
        drChallan.Item("Other2") = (Val(FVUFields(21)))
        ' Only Revised returns store the earlier challan's BSR code, number, amount and date, from
        ' fields 13, 15, 19 and 17.
        If cboReturnType.Text = "Revised" Then
            drChallan.Item("LastBSRCode") = FVUFields(13)
            drChallan.Item("LastChallanNo") = Strings.Right(FVUFields(15), 5)
            drChallan.Item("LastTotalTaxDeposited") = Val(FVUFields(19))
            drChallan.Item("LastDateOfDeposit") = Strings.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Strings.Right(FVUFields(17), 4)
        End If

        drChallan.Item("TotalTaxDeposited") = (Val(FVUFields(11)))

        drChallan.Item("MajorHead") = ""
        dtChallan.Rows.Add(drChallan)
EndSub:
        Exit Sub
EH:
        MsgBox("Error at frm143_NonSalaryTCS - ReadChallanDetails :" & Chr(13) & Chr(10) & Err.Description, vbInformation)
        Resume EndSub
    End Sub
    ''' <summary>
    ''' Sets the reason-code dropdown on entry cell (1,3). Each item begins with its code letter
    ''' followed by a hyphen.
    ''' </summary>
    Private Sub FillReason()
        On Error GoTo EH
        Dim TypeRemark As New ComboBoxCellType
        TypeRemark.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter
        TypeRemark.ListWidth = 0
        TypeRemark.MaxDrop = 20
        TypeRemark.ListAlignment = FarPoint.Win.ListAlignment.Left
        ' Dim strList(6) creates seven slots, indices 0 to 6, one for each reason below.
        Dim strList(6) As String

        strList(0) = "A-if lower collection is on account of a cert-ificate under section 395(3)."
        strList(1) = "B-if non-collection is on account of furnishing of declaration under section 394(2)."
        strList(2) = "C-if collection is at higher rate under section 397(2) on account of non-furnishing of PAN."
        strList(3) = "F-if no collection is on account of section 394(5) or section 402(6) [Table: Sl. No. 4 & 5, Column D]."
        strList(4) = "K-if no collection as per the provisions of section 394(4)."
        strList(5) = "Y-if no collection is on account of receipt below threshold limit as spec-ified in section 394(1) [Table: Sl. No. 7]."
        strList(6) = "Z-if no collection or lower collection is in view of not-ification issued under section 400(1) of the Income-tax Act, 2025."
        TypeRemark.Items = strList
        sprEntry_Sheet1.Cells(1, 3).CellType = TypeRemark
EndSub:
        Exit Sub
EH:
        MsgBox("frmForm27EQ-LoadReasonList")
        Resume EndSub
    End Sub

End Class
