' Imports a fixed-layout, caret-delimited return file into the database for the chosen assessee,
' quarter and return type, replacing any earlier import for the same selection.
' btnImportTextFile_Click opens the file and reads it line by line, choosing a path by each line's
' record type. The FH and BH records are checked first, and BH also deletes the old rows and loads
' the working tables. Each CD record saves a challan and records its new ID in lnFileChallanID,
' which ReadDeducteeDetails stamps on every DD row that follows, so each challan must come before
' its deductee lines. Deductee rows are written in batches and again at the end.
Imports System.IO
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports TPITTDSTools

Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    'Declaring Variables
    'Subroutine to Import Text File Contents in to Database
    Private Sub btnImportTextFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportTextFile.Click
        Dim strFileName As String
        Dim strSQLQuery As String
        Dim strDeducteeDetails As String
        Dim strChallanDetails As String
        Dim blnRead As Boolean
        Dim lnLineCounter As Long
        Dim strLineItem As String
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim strFilePath As String

        ' The folder is built up one level at a time: the shared folder, then a consolidate
        ' subfolder, then a subfolder per financial year.
        strFilePath = strSharedFolderPath & "\TDS Consolidate File"
        If Not Directory.Exists(strFilePath) Then
            Directory.CreateDirectory(strFilePath)
        End If

        strFilePath = strFilePath & "\" & lblFY.Text
        If Not Directory.Exists(strFilePath) Then
            Directory.CreateDirectory(strFilePath)
        End If
        ' The name is made from the TAN, the first four characters of the year label and its last
        ' two characters, then the quarter. A label of 2023-2024 gives 202324, so the name is
        ' TAN_202324_27Q_ plus the quarter and .tds.
        strFileName = strFilePath & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Strings.Right(lblFY.Text, 2) & "_27Q_" & cboQuarter.Text & ".tds"
        Dim objPCTextFile As StreamReader
        ' Only revised returns offer the expected .tds file from the year folder. Original returns
        ' always go through the dialog, which also accepts .txt files. Cancelling any dialog
        ' leaves before a reader is opened.
        If cboReturnType.Text = "Revised" Then
            If Dir(strFileName) <> "" Then
                If MsgBox("File Available is " & vbCrLf & strFileName & vbCrLf & " Of Date " & FileDateTime(strFileName) & vbCrLf & "Do you want to continue with the same ? Press No to manualy browse the file.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    objPCTextFile = File.OpenText(strFileName)
                Else
                    OpenFileDialog1.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    OpenFileDialog1.FilterIndex = 1
                    If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
                    strFileName = OpenFileDialog1.FileName
                    objPCTextFile = File.OpenText(strFileName)
                End If
            Else
                OpenFileDialog1.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                OpenFileDialog1.FilterIndex = 1
                If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
                strFileName = OpenFileDialog1.FileName
                objPCTextFile = File.OpenText(strFileName)
            End If
        Else
            OpenFileDialog1.Filter = "TDS Text Files (*.txt)| *.txt|TDS Consolidated Files (*.tds)| *.tds"
            OpenFileDialog1.FilterIndex = 1
            If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
            strFileName = OpenFileDialog1.FileName
            objPCTextFile = File.OpenText(strFileName)
        End If
        ' The reader is open from here on, so each Exit Sub below still passes through Finally,
        ' which closes the file.
        Try
        ' Answering No leaves before anything is deleted or read.
        If MsgBox("This will clear Challan Details and TDS Transaction for the Selected Criterion from the Database." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "GalreRen Forms") = MsgBoxResult.No Then Exit Sub
        ' strTypeOfFile is set from the extension and decides at the end whether this path is kept
        ' as the consolidated file path.
        If strFileName.EndsWith(".tds", StringComparison.OrdinalIgnoreCase) Then
            strTypeOfFile = "Consolidate"
        Else
            strTypeOfFile = "Text"
        End If
        ' Both record counters start at -1 so that the first CD or DD line bumps them to index 0.
        lnDeducteeDetailRecordNo = -1
        lnChallanRecordNo = -1
        lnLineCounter = 1
        strDeducteeDetails = ""
        Dim strDeleteQuery As String
        Dim tblDirect As New DataTable
        Dim tblChallan As New DataTable
        Dim lnCurrentCounter As Long = 0
        Dim lnDeducteeCounter As Long = 0
        ' Split replaces this array with one sized to the fields of each line, so the declared
        ' size has no effect.
        Dim arrUnicodeFields(100) As String
        While Not objPCTextFile.EndOfStream
            ' DoEvents runs on each line so the form keeps repainting and the status label updates
            ' during long imports.
            Application.DoEvents()
            strLineItem = objPCTextFile.ReadLine()
            If strLineItem <> "" Then
                arrUnicodeFields = Split(strLineItem, "^")
                ' Field 1 holds the record type. Lines of any other type fall through the Select
                ' and are skipped.
                Select Case Trim(arrUnicodeFields(1))
                    Case "FH"
                        ' A header whose field 3 is C is rejected outright.
                        If arrUnicodeFields(3) = "C" Then
                            MsgBox("Not Original Return FVU File. Please select Original Return FVU file .", MsgBoxStyle.Information)
                            Exit Sub
                        Else
                            If cboReturnType.Text = "Revised" And arrUnicodeFields(4) <> "" Then
                                ' Field 4 is read as DDMMYYYY and shown as DD-MM-YYYY so the user
                                ' can check how old the consolidated file is.
                                MsgBox("This is the Consolidated TDS File of Date " & Strings.Left(arrUnicodeFields(4), 2) & "-" & Mid(arrUnicodeFields(4), 3, 2) & "-" & Strings.Right(arrUnicodeFields(4), 4) & vbCrLf & "Make sure this file is the latest downloaded consolidated TDS file to avoid any inconveyance in Rejection of TDS Return", MsgBoxStyle.Information)
                            End If
                        End If
                        ' The file hash from header field 14 is kept on the form.
                        txtConsolidateHash.Text = arrUnicodeFields(14)
                    Case "BH"
                        'Check TAN No is matching in file and database
                        If arrUnicodeFields(12) <> frmAssesseeIndex.txtTAN.Text.Trim() Then
                            MsgBox("TAN Present in File is not matching with the TAN given in Master Index. File will not be imported.", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                        ' Field 4 of the batch header must be exactly 144, or the import stops
                        ' before anything is deleted.
                        If arrUnicodeFields(4) <> "144" Then
                            MsgBox("Not Form 144 File. Could not load the File.", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                        'Check previous receipt no is available in text file in case of revised return
                        If cboReturnType.Text = "Revised" Then
                            ' For revised returns, field 7 must be filled, and field 8 is checked
                            ' against the receipt number already saved. A match only warns, and
                            ' the user may go on.
                            If arrUnicodeFields(7) = "" Then
                                MsgBox("File selected is not a consolidated file. Consolidated file can be request from the NSDL website with your TAN login option.", MsgBoxStyle.Information)
                                Exit Sub
                            End If
                            Dim strPreviousReceiptNo As String = arrUnicodeFields(8)
                            If arrUnicodeFields(8) = txtPreviousReceiptNo.Text Then
                                If MsgBox("Warning : Receipt No. of Last Accepted Return present in consolidate file is same as that of Last Saved/Processed Return." & vbCrLf & " If your previously submitted return is Accepted partially of completely then it is mandatory to use the latest consolidate file" & vbCrLf & " Otherwiese if your receipt no is not matching with last accepted receipt non of any batch(C1 to C9)then it may be rejected" & vbCrLf & " Do you want to continue", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.No Then Exit Sub
                            End If
                        End If

                        ' Field 16 is turned into the year label. A value of 202324 becomes
                        ' 2023-2024. The regex rejects anything that is not four digits, -20, then
                        ' two digits.
                        Dim strFileFY As String = Strings.Left(arrUnicodeFields(16), 4) & "-20" & Strings.Right(arrUnicodeFields(16), 2)
                        If Not System.Text.RegularExpressions.Regex.IsMatch(strFileFY, "^[0-9]{4}-20[0-9]{2}$") Then
                            MsgBox("Financial Year present in File is not valid. File will not be imported.", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                        ' lblFY is overwritten from the file, so all later queries use the file's
                        ' year, not the one used to build the folder above.
                        lblFY.Text = strFileFY
                        Call ReadBatchHeader(arrUnicodeFields)
                        ' The transaction table name ends with strTaxYear. It is quoted in
                        ' brackets for SQL Server and in backticks for MySQL.
                        If blnIsMySql = False Then
                            strDeducteeDetails = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
                        Else
                            strDeducteeDetails = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
                        End If
                        If blnRead = False Then
                            Call CheckNonResidentTDSTable("")
                            ' Earlier rows for this assessee, return type and quarter are removed
                            ' before import, so importing again replaces the data rather than
                            ' duplicating it. Challans are also filtered by FY because their table
                            ' is shared across years.
                            strDeleteQuery = "Delete From " + strDeducteeDetails + " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                            DataGateway.CheckDatabaseConnection()
                            Connect.RunSql(strDeleteQuery)
                            Call CheckTDSComputationChallanTable()
                            strDeleteQuery = "Delete From TDS_ComputationChallan Where FY ='" & lblFY.Text & "' And  AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                            DataGateway.CheckDatabaseConnection()
                            Connect.RunSql(strDeleteQuery)
                        End If
                        If blnRead = False Then
                            ' These selects load the tables that new rows are added to. The same
                            ' query text is later handed to Connect.UpdateDataSet with each table
                            ' to write the rows back.
                            strSQLQuery = "Select * From " + strDeducteeDetails + " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'"
                            tblDirect = Connect.GetTable(strSQLQuery)
                            strChallanDetails = "Select * From TDS_ComputationChallan Where FY ='" & lblFY.Text & "' And  AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                            tblChallan = Connect.GetTable(strChallanDetails)
                        End If
                    Case "CD"
                        If blnRead = False Then
                            lnChallanRecordNo = lnChallanRecordNo + 1
                            ' The challan row is saved at once so that the database gives it a
                            ' ChallanID before any deductee line refers to it.
                            Call ReadChallanDetails(arrUnicodeFields, tblChallan)

                            Connect.UpdateDataSet(strChallanDetails, tblChallan)
                            If blnIsMySql = False Then
                                ' The old challans for this selection were deleted at BH, so the
                                ' highest ChallanID left is the one just saved. isnull and ifnull
                                ' return 0 when no row exists, and Val of an empty string also
                                ' gives 0.
                                strDeleteQuery = "Select isnull(Max(ChallanID),0) as CID From TDS_ComputationChallan  Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
                                Dim drChallanID As SqlDataReader
                                drChallanID = Connect.GetReader(strDeleteQuery)
                                If drChallanID.Read Then
                                    lnFileChallanID = Val(IIf(IsDBNull(drChallanID!CID), "", (drChallanID!CID)))
                                Else
                                    lnFileChallanID = 0
                                End If
                                drChallanID.Close()
                            Else
                                ' This is the MySQL form of the same lookup, using ifnull and the
                                ' MySQL reader.
                                strDeleteQuery = "Select ifnull(Max(ChallanID),0) as CID From TDS_ComputationChallan  Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
                                Dim drChallanID As MySqlDataReader
                                drChallanID = Connect.GetReaderMysql(strDeleteQuery)
                                If drChallanID.Read Then
                                    lnFileChallanID = Val(IIf(IsDBNull(drChallanID("CID")), "", (drChallanID("CID"))))
                                Else
                                    lnFileChallanID = 0
                                End If
                                drChallanID.Close()
                            End If
                        End If
                    Case "DD"
                        If blnRead = False Then
                            lnDeducteeDetailRecordNo = lnDeducteeDetailRecordNo + 1
                            Call ReadDeducteeDetails(arrUnicodeFields, tblDirect)
                            If blnRead = False Then
                                ' Rows are flushed each time the record index crosses a multiple
                                ' of 2000. Index 2000 gives counter 1, which differs from 0 and
                                ' triggers a write. Indices 2001 to 3999 give the same counter and
                                ' do not. Index 4000 writes again.
                                lnCurrentCounter = Int(lnDeducteeDetailRecordNo / 2000)
                                If lnCurrentCounter > 0 And lnCurrentCounter <> lnDeducteeCounter Then
                                    Connect.UpdateDataSet(strSQLQuery, tblDirect)
                                    lnDeducteeCounter = lnCurrentCounter
                                End If
                            End If
                        End If
                End Select
            End If
            ' lnLineCounter counts every line read, blank lines included.
            lnLineCounter = lnLineCounter + 1
        End While
        If blnRead = False Then
            ' This final write saves the rows added after the last 2000 boundary. With 4500
            ' records, writes happen at indices 2000 and 4000 and then here.
            Connect.UpdateDataSet(strSQLQuery, tblDirect)
        End If

        If blnRead = False Then
            ' These follow-up steps run only after all challans and deductee rows are saved.
            Call SaveDeductorInfo()
            Call LoadChallanDetails()
            Call LoadAllTransaction(False)
        End If
        Call AddDeducteeToDeducteeMaster()
        lblStatus.Text = "File Imported Successfully"
        ' This saves the path of the consolidated file that was imported.
        If strTypeOfFile = "Consolidate" Then strConsolidateFilePath27Q = strFileName
        Finally
            objPCTextFile.Close()
        End Try
    End Sub

    'Subroutine to Decode Nature of Remittance
    Private Function DecodeNatureOfRemitance(strCode As String) As String
        ' Known two-digit codes become the code followed by a description. Any other code,
        ' including an empty one, is returned unchanged, so the field is never left blank by this
        ' lookup.
        Select Case strCode
            Case "16"
                Return "16-Dividend income referred to in the section 207(1)[2]"
            Case "21"
                Return "21-Fees for Technical Services/Fees for included services where the agreement is made after the 31st March,1976"
            Case "27"
                Return "27-Interest income"
            Case "28"
                Return "28-Investment income"
            Case "49"
                Return "49-Royalty where the agreement is made after the 31st March,1976"
            Case "66"
                Return "66-Long term capital gains referred to in section 214[2]"
            Case "67"
                Return "67-Long term capital gains referred to in section 197(1)"
            Case "68"
                Return "68-LTCG other than those specifically listed under Schedule II,Sl.No.14 and Sl.No.17 [related to section 10(36) of IT ACT 1961]"
            Case "69"
                Return "69-Long term capital gains referred to in section 198 exceeding one lakh twenty five thousand rupees"
            Case "70"
                Return "70-Short term capital gains referred to in section 196"
            Case "71"
                Return "71-Long Term Capital Gains arising from transfer of Units referred to in Section 208"
            Case "72"
                Return "72-Long term capital gains arising from the transfer of bonds or Global Depository Receipts referred to in section 209"
            Case "73"
                Return "73-Dividend income referred to in the section 207(1)[1]"
            Case "74"
                Return "74-Fees for Technical Services/Fees for included services where the agreement is made after the 29th February,1964 but before the 1st April,1976"
            Case "75"
                Return "75-Royalty where the agreement is made after the 31st March,1961 but before the 1st April,1976"
            Case "99"
                Return "99-Other income"
            Case Else
                Return strCode
        End Select

    End Function

    'Subroutine to Read Deductees Transaction Details
    Private Sub ReadDeducteeDetails(ByVal FVUFields() As String, ByRef dtTDS As DataTable)
        ' Each call builds one row from a DD record's fields and adds it to the caller's table,
        ' and the caller decides when it is written.
        Application.DoEvents()
        ' The record index starts at 0, so 1 is added to show a count that starts from 1.
        lblStatus.Text = "Importing TDS Record :" + (lnDeducteeDetailRecordNo + 1).ToString
        Dim drTDS As DataRow

        drTDS = dtTDS.NewRow
        drTDS!AssesseeNo = Val(lblAssesseeNo.Text)
        drTDS!Quarter = cboQuarter.Text
        drTDS!ReturnType = cboReturnType.Text
        drTDS!PAN = FVUFields(7)
        ' Double quotes are removed from the deductee name.
        drTDS!DeducteeName = FVUFields(8).Trim().Replace("""", "")
        drTDS!DeducteeCode = FVUFields(11)
        drTDS!TaxOptOut115BAC = FVUFields(13)
        Dim lnFetchedTDSSectionIndex As Integer
        Dim strFetchedTDSSectionName As String
        strFetchedTDSSectionName = FVUFields(14)
        ' Each filled row of the customise sheet is scanned. When column 3 matches the section in
        ' field 14, column 2 supplies the description. With no match the section fields stay
        ' unset, and with several matches the last one wins.
        For lnFetchedTDSSectionIndex = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
            If strFetchedTDSSectionName = sprCustomize_Sheet1.Cells(lnFetchedTDSSectionIndex, 3).Text Then
                drTDS!TDSSection = strFetchedTDSSectionName
                drTDS!NatureOfPayment = strFetchedTDSSectionName & "-" & sprCustomize_Sheet1.Cells(lnFetchedTDSSectionIndex, 2).Text
                drTDS!ReturnSecCode = strFetchedTDSSectionName
            End If
        Next

        drTDS!NatureOfRemittance = DecodeNatureOfRemitance(FVUFields(15))
        drTDS!Country = DecodeCountry(FVUFields(16))
        drTDS!TDSYesNo = FVUFields(17)
        ' File dates are DDMMYYYY and are stored as DD/MM/YYYY. The deduction date below uses
        ' field 26 the same way.
        drTDS!PaymentDate = Strings.Left(FVUFields(18), 2) & "/" & Mid(FVUFields(18), 3, 2) & "/" & Strings.Right(FVUFields(18), 4)
        drTDS!AmountPaid = Val(FVUFields(19))
        drTDS!GrossingUp = FVUFields(20)
        drTDS!AmtSec194N = Val(FVUFields(21))
        drTDS!AmtSec194NF20L = Val(FVUFields(22))
        drTDS!TDS = Val(FVUFields(23))
        drTDS!TotalTDS = Val(FVUFields(24))
        drTDS!DeductionDate = Strings.Left(FVUFields(26), 2) & "/" & Mid(FVUFields(26), 3, 2) & "/" & Strings.Right(FVUFields(26), 4)
        drTDS!Rate = ""
        drTDS!ManualRate = Val(FVUFields(27))
        Select Case FVUFields(29)
            Case "A"
                drTDS!RateAsPer = "A-Income Tax Act"
            Case "B"
                drTDS!RateAsPer = "B-DTAA"
            Case Else
                drTDS!RateAsPer = ""
        End Select
        drTDS!AckNo15CA = FVUFields(30)
        drTDS!ReasonForDeduction = FVUFields(31)
        drTDS!CertNo = FVUFields(32)
        drTDS!Address = FVUFields(36)
        drTDS!EmailID = FVUFields(37)
        drTDS!ContactNo = FVUFields(38)
        ' The net amount is the amount paid minus the total tax. Fields of 100000 and 20000 store
        ' 80000.
        drTDS!AmtAfterTDS = Val(FVUFields(19)) - Val(FVUFields(24))
        ' TIN is only set when field 40 has text; otherwise the column keeps its default.
        If FVUFields(40).Length > 0 Then
            drTDS!TIN = FVUFields(40)
        End If
        drTDS!ChallanStatus = "Paid"
        ' The row is tied to the challan most recently saved by the CD branch. Deductee lines read
        ' before any CD line get whatever lnFileChallanID already held.
        drTDS!TagedChallanID = lnFileChallanID
        ' The placeholder PAN values and a blank PAN get an empty status. Otherwise the status is
        ' taken from the fourth character of the PAN, so a PAN with P there is stored as
        ' Individual.
        If FVUFields(7) = "PANAPPLIED" Or FVUFields(7) = "PANINVALID" Or FVUFields(7) = "PANNOTAVBL" Or FVUFields(7) = "" Then
            drTDS!DeducteeStatus = ""
        Else

            Select Case Mid(FVUFields(7), 4, 1)
                Case "A"
                    drTDS!DeducteeStatus = "AOP"
                Case "B"
                    drTDS!DeducteeStatus = "BOI"
                Case "C"
                    drTDS!DeducteeStatus = "Private Company"
                Case "F"
                    drTDS!DeducteeStatus = "Firm"
                Case "G"
                    drTDS!DeducteeStatus = ""
                Case "H"
                    drTDS!DeducteeStatus = "HUF"
                Case "L"
                    drTDS!DeducteeStatus = "Local Authority"
                Case "J"
                    drTDS!DeducteeStatus = "Artificial Juridical Person"
                Case "P"
                    drTDS!DeducteeStatus = "Individual"
                Case "T"
                    drTDS!DeducteeStatus = "AOP (Trusts)"
                Case Else
                    drTDS!DeducteeStatus = ""
            End Select
        End If
        drTDS!ResStatus = "Non-Resident"

        ' The deductee record number is kept from field 3 of the line.
        drTDS!DeducteeRecNo = Val(FVUFields(3))
        drTDS!PANFlag = ""
        drTDS!PANCounter = ""
        drTDS!Branch = cboBranch.Text
        dtTDS.Rows.Add(drTDS)
    End Sub

End Class
