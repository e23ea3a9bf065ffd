' Imports a caret-delimited return file, either a plain text file or a consolidated .tds file,
' into the non-salary deductee transaction table and the challan table for the assessee, return
' type and quarter selected on the form. The button handler picks and opens the file, asks for
' confirmation, then reads it line by line and dispatches on the record type held in field 1. A BH
' line validates the batch, sets the FY, deletes existing rows and loads the target tables. Each
' CD line goes through ReadChallanDetails and is saved at once, so that its ChallanID can tag the
' DD lines that follow through ReadDeducteeDetails. The three methods share form-level state
' (record counters, lnFileChallanID, strTypeOfFile), so a BH line must come before any CD or DD
' line, and each challan before its deductees.
Imports System.IO
Imports MySql.Data.MySqlClient
Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    Private Sub btnImportTextFile_Click(sender As Object, e As EventArgs) Handles btnImportTextFile.Click
        On Error GoTo err_Renamed
        Dim strChallanSQL As String
        Dim strBatchSQL As String
        Dim strDeducteeSQLSQL As String
        Dim dlgOpen As New OpenFileDialog()
        Dim strFilePath As IO.StreamReader = Nothing
        Dim strFilePathTDS As String
        Dim strFolderPath As String
        ' The default consolidated file lives under the shared folder in "TDS Consolidate File\<FY
        ' label>"; both folder levels are created if absent.
        strFolderPath = TaxPro_TDS.strSharedFolderPath & "\TDS Consolidate File"
        If Not IO.Directory.Exists(strFolderPath) Then IO.Directory.CreateDirectory(strFolderPath)
        strFolderPath = strFolderPath & "\" & lblFY.Text
        If Not IO.Directory.Exists(strFolderPath) Then IO.Directory.CreateDirectory(strFolderPath)
        ' The name joins TAN, the first four and last two characters of the FY label, "_26Q_", the
        ' quarter text and ".tds"; for an FY label "1234-56" the middle part is "123456".
        Dim strConsoldatedFilePath As String = strFolderPath & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_26Q_" & cboQuarter.Text & ".tds"
        ' Revised returns offer this expected file when it exists and otherwise allow only .tds
        ' files; other return types may pick either .txt or .tds.
        If cboReturnType.Text = "Revised" Then
            ' Dir returns an empty string when no file matches the path.
            If Dir(strConsoldatedFilePath) <> "" Then
                If MsgBox("File Available is " & vbNewLine & strConsoldatedFilePath & vbNewLine & " Of Date " & FileDateTime(strConsoldatedFilePath) & vbNewLine & "Do you want to continue with the same ? Press No to manualy browse the file.", vbYesNo + vbQuestion) = vbYes Then
                    strFilePathTDS = strConsoldatedFilePath
                    strFilePath = IO.File.OpenText(strConsoldatedFilePath)
                Else
                    dlgOpen.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    dlgOpen.FilterIndex = 1
                    ' A cancel here exits before any reader is opened, so there is nothing to
                    ' close.
                    If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
                    strFilePathTDS = dlgOpen.FileName
                    strFilePath = IO.File.OpenText(dlgOpen.FileName)
                End If
            Else
                dlgOpen.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                dlgOpen.FilterIndex = 1
                If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
                strFilePathTDS = dlgOpen.FileName
                strFilePath = IO.File.OpenText(dlgOpen.FileName)
            End If
        Else
            dlgOpen.Filter = "TDS Text Files (*.txt)| *.txt|TDS Consolidated Files (*.tds)| *.tds"
            dlgOpen.FilterIndex = 1
            If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            strFilePathTDS = dlgOpen.FileName
            strFilePath = IO.File.OpenText(dlgOpen.FileName)
        End If
        ' The reader is already open at this point, so answering No goes through ExitImport to
        ' close it rather than exiting directly.
        If MsgBox("This will clear Challan Details and TDS Transaction for the Selected Criterion " &
              "from the Database." & vbNewLine & "Do you want to continue?", vbInformation + vbYesNo, "TaxPro Forms") = vbNo Then GoTo ExitImport
        ' The extension decides strTypeOfFile, which shifts the field positions read in
        ' ReadDeducteeDetails and ReadChallanDetails.
        If strFilePathTDS.EndsWith(".tds", StringComparison.OrdinalIgnoreCase) Then
            strTypeOfFile = "Consolidate"
        Else
            strTypeOfFile = "Text"
        End If
        ' Both counters start at -1 so the first increment gives 0; the status text adds 1 to show
        ' a one-based count.
        lnDeducteeDetailRecordNo = -1
        lnChallanRecordNo = -1
        Dim LineNo As Long = 1
        Dim FVULine As String
        Dim DoNotImport As Boolean = False
        Dim strTDSSQLTable As String = ""
        Dim dt As New DataTable
        Dim dtChallan As New DataTable
        Dim MBTotal As Long = 0
        Dim MBCount As Long = 0
        Dim FVUFields() As String
        ReDim FVUFields(100)
        ' Split replaces this array on each line, so its length follows the number of carets in
        ' that line; reading an index past the end raises an error that ends the import through
        ' err_Renamed.
        While Not strFilePath.EndOfStream
            ' DoEvents lets the status label repaint and keeps the window responsive during long
            ' files.
            System.Windows.Forms.Application.DoEvents()
            FVULine = strFilePath.ReadLine
            ' Blank lines are skipped but still counted in LineNo.
            If FVULine <> "" Then
                FVUFields = Split(FVULine, "^")
                ' Field 0 is whatever precedes the first caret; field 1 carries the record type
                ' that selects the branch.
                Select Case Trim(FVUFields(1))
                    Case "FH"
                        ' A header whose field 3 is "C" is refused before anything is deleted.
                        If FVUFields(3) = "C" Then
                            MsgBox("Not Original Return FVU File. " &
                                   "Please select Original Return FVU file .", vbInformation)
                            GoTo ExitImport
                        End If
                        ' A non-empty field 4 is shown as dd-mm-yyyy by cutting its first two,
                        ' middle two and last four characters.
                        If cboReturnType.Text = "Revised" And Not FVUFields(4) = "" Then
                            MsgBox("This is the Consolidated TDS File of" &
                                   " Date " & Microsoft.VisualBasic.Left(FVUFields(4), 2) & "-" & Mid(FVUFields(4), 3, 2) & "-" & Microsoft.VisualBasic.Right(FVUFields(4), 4) & vbNewLine & "Make sure this file is the latest downloaded consolidated TDS file to avoid any inconveyance in Rejection of TDS Return",
                                    MsgBoxStyle.Information)
                        End If
                        txtConsolidateHash.Text = FVUFields(14)
                    Case "BH"
                        ' The TAN, form, FY and consolidated-file checks all run before the delete
                        ' below, so any rejection leaves the database untouched.
                        If Not FVUFields(12) = frmAssesseeIndex.txtTAN.Text.Trim Then
                            MsgBox("TAN Present in File is not matching with the TAN given in Master Index." &
                               " File will not be imported.", MsgBoxStyle.Information)
                            GoTo ExitImport
                        End If
                        If Not FVUFields(4) = "26Q" Then
                            MsgBox("Not 26Q File. Could not load the File.", MsgBoxStyle.Information)
                            GoTo ExitImport
                        End If
                        ' This is a text comparison of strings, not a numeric one, so it works
                        ' character by character.
                        If FVUFields(15) < "201415" Then
                            MsgBox("This file is of FY before 2013-14 and this is New Form." &
                                   " Please select proper Financial Year from Main Index and then open the Form", MsgBoxStyle.Information)
                            GoTo ExitImport
                        End If
                        If cboReturnType.Text = "Revised" Then
                            If FVUFields(7) = "" Then
                                MsgBox("File selected is not a consolidated file. Consolidated file can be request from " &
                                       "the NSDL website with your TAN login option.", MsgBoxStyle.Information)
                                GoTo ExitImport
                            Else
                                Dim LastDocIDReceiptNo As String = FVUFields(8)
                                ' Field 8 matching the previous receipt number only warns;
                                ' answering No stops the import before any delete.
                                If FVUFields(8) = txtPreviousReceiptNo.Text Then
                                    If MsgBox("Warning : Receipt No. of Last Accepted Return present in consolidate file is same as that of Last Saved/Processed Return." & vbNewLine &
                                              " If your previously submitted return is Accepted partially of completely then it is mandatory to use the latest consolidate file" & vbNewLine &
                                              " Otherwiese if your receipt no is not matching with last accepted receipt non of any batch(C1 to C9)then it may be rejected" & vbNewLine &
                                              " Do you want to continue", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = vbNo Then
                                        GoTo ExitImport
                                    End If
                                End If
                            End If
                        End If
                        ' Field 16 becomes the first four characters, "-20", then the last two;
                        ' "123456" gives "1234-2056", which passes the pattern check.
                        Dim strFileFY As String = Microsoft.VisualBasic.Left(FVUFields(16), 4) & "-20" & Microsoft.VisualBasic.Right(FVUFields(16), 2)
                        If Not strFileFY Like "####-20##" Then
                            MsgBox("Financial Year present in File is not valid." &
                               " File will not be imported.", MsgBoxStyle.Information)
                            GoTo ExitImport
                        End If
                        ' The FY label is overwritten from the file, so the table name and challan
                        ' FY follow the file, while strConsoldatedFilePath keeps the value built
                        ' from the earlier label.
                        lblFY.Text = strFileFY
                        ReadBatchHeader(FVUFields)
                        ' SQL Server quotes the per-FY table name with brackets and MySQL with
                        ' backticks.
                        If blnIsMySql = False Then
                            strTDSSQLTable = "[TDS_NonSalaryTDSTransaction_" & lblFY.Text & "]"
                        Else
                            strTDSSQLTable = "`TDS_NonSalaryTDSTransaction_" & lblFY.Text & "`"
                        End If
                        If DoNotImport = False Then
                            CheckTDSNonSalaryTDSTransactionTable("")
                            ' Existing rows for this assessee, return type and quarter are removed
                            ' from both tables before reloading, so a re-import replaces rather
                            ' than duplicates; the transaction table is already per-FY, so it
                            ' needs no FY filter.
                            strBatchSQL = "Delete From " & strTDSSQLTable & " Where AssesseeNo=" & lblAssesseeNo.Text &
                                            " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                            RunSql(strBatchSQL)
                            CheckTDSComputationChallanTable()
                            strBatchSQL = "Delete From TDS_ComputationChallan" &
                                             " Where FY ='" & lblFY.Text & "' And  AssesseeNo=" & lblAssesseeNo.Text &
                                             " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                            RunSql(strBatchSQL)
                        End If
                        If DoNotImport = False Then
                            ' The query text is kept because UpdateDataSet reuses it to write the
                            ' added rows back; if a DD or CD line came before the BH line, these
                            ' strings and tables would not be set.
                            strDeducteeSQLSQL = "Select * From " & strTDSSQLTable &
                                    " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'"
                            dt = GetTable(strDeducteeSQLSQL)
                            strChallanSQL = "Select * From TDS_ComputationChallan" &
                                             " Where FY ='" & lblFY.Text & "' And  AssesseeNo=" & lblAssesseeNo.Text &
                                             " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                            dtChallan = GetTable(strChallanSQL)
                        End If
                    Case "CD"
                        If DoNotImport = False Then
                            ' Counting rows before and after lets the caller detect a failed read,
                            ' because ReadChallanDetails adds no row when it errors before its
                            ' Resume Next point.
                            lnChallanRecordNo += 1
                            Dim intChallanRows As Integer = dtChallan.Rows.Count
                            ReadChallanDetails(FVUFields, dtChallan)
                            ' Stopping here leaves challans and deductees already saved in the
                            ' database, since the deletes above are not undone.
                            If dtChallan.Rows.Count = intChallanRows Then GoTo ExitImport
                            ' The challan is saved immediately so the database assigns its
                            ' ChallanID; the following query then reads the highest ID for this
                            ' assessee, FY, quarter and return type as the ID of the challan just
                            ' saved.
                            UpdateDataSet(strChallanSQL, dtChallan)
                            If blnIsMySql = False Then
                                ' isnull and ifnull are the SQL Server and MySQL forms that turn
                                ' an empty maximum into 0.
                                strBatchSQL = "Select isnull(Max(ChallanID),0) as CID From TDS_ComputationChallan " &
                                                " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
                                Dim drChallanDetails As SqlClient.SqlDataReader =
                                    GetReader(strBatchSQL)
                                If drChallanDetails.Read Then
                                    ' A null CID becomes "" and Val("") gives 0, so
                                    ' lnFileChallanID is 0 in that case as well.
                                    lnFileChallanID = Val(IIf(IsDBNull(drChallanDetails("CID")) = True, "", drChallanDetails("CID")))
                                Else
                                    lnFileChallanID = 0
                                End If
                                drChallanDetails.Close()
                            Else
                                strBatchSQL = "Select ifnull(Max(ChallanID),0) as CID From TDS_ComputationChallan " &
                                                " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
                                Dim drChallanDetails As MySql.Data.MySqlClient.MySqlDataReader =
                                      GetReaderMysql(strBatchSQL)
                                If drChallanDetails.Read Then
                                    lnFileChallanID = Val(IIf(IsDBNull(drChallanDetails("CID")) = True, "", drChallanDetails("CID")))
                                Else
                                    lnFileChallanID = 0
                                End If
                                drChallanDetails.Close()
                            End If
                        End If
                    Case "DD"
                        If DoNotImport = False Then
                            ' Each deductee row is tagged with the lnFileChallanID of the last CD
                            ' line read before it.
                            lnDeducteeDetailRecordNo += 1
                            ReadDeducteeDetails(FVUFields, dt)
                            If DoNotImport = False Then
                                ' MBTotal is the number of full 2000-record blocks; at record
                                ' number 2000 (the 2001st line) Int(2000/2000)=1 differs from
                                ' MBCount 0, so the rows are flushed, and the next flush comes at
                                ' record number 4000.
                                MBTotal = Int(lnDeducteeDetailRecordNo / 2000)
                                If MBTotal > 0 And Not MBCount = MBTotal Then
                                    UpdateDataSet(strDeducteeSQLSQL, dt)
                                    ' AcceptChanges marks the flushed rows as unchanged so the
                                    ' final UpdateDataSet does not send them again.
                                    dt.AcceptChanges()
                                    MBCount = MBTotal
                                End If
                            End If
                        End If
                End Select
            End If
            LineNo += 1
        End While
        If DoNotImport = False Then
            ' This flush writes the rows left after the last 2000-record block.
            UpdateDataSet(strDeducteeSQLSQL, dt)
        End If
        If DoNotImport = False Then
            SaveDeductorInfo()
            LoadChallanDetails()
            LoadAllTransaction(False)
        End If
        ' Deductees are added to the master even when DoNotImport is set, unlike the save and
        ' reload steps above.
        AddDeducteeToDeducteeMaster()
        lblStatus.Text = "File Imported Successfully"
        ' The stored path is the expected default path, even when a different file was browsed.
        strConsolidateFilePath26Q = strConsoldatedFilePath
' Every path after the file is opened, including cancel, validation failure and error, ends here
' so the reader is closed.
ExitImport:
        If strFilePath IsNot Nothing Then strFilePath.Close()
        Exit Sub
err_Renamed:
        ' Any untrapped error in the loop shows its description and resumes at ExitImport; rows
        ' already deleted or saved stay as they are.
        MsgBox("frmNonSalaryTDS - btnImportTextFile" & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ExitImport
    End Sub

    ''' <summary>
    ''' Builds one transaction row from a DD line and appends it to dtTDS without saving; the caller
    ''' decides when to flush. Revised or consolidated lines carry one extra field, so the section
    ''' and certificate number sit one position later than in plain text files.
    ''' </summary>
    Private Sub ReadDeducteeDetails(ByVal FVUFields() As String, ByRef dtTDS As DataTable)
        System.Windows.Forms.Application.DoEvents()
        lblStatus.Text = "Importing TDS Record :" & (lnDeducteeDetailRecordNo + 1).ToString
        Dim rwTDS As DataRow
        rwTDS = dtTDS.NewRow
        rwTDS("AssesseeNo") = Val(lblAssesseeNo.Text)
        rwTDS("Quarter") = cboQuarter.Text
        rwTDS("ReturnType") = cboReturnType.Text
        rwTDS("DeducteeName") = FVUFields(12).Trim.Replace("""", "")
        rwTDS("PAN") = FVUFields(9)
        ' Eight-character dates are cut into dd/mm/yyyy text; "12345678" becomes "12/34/5678".
        rwTDS("PaymentDate") = Microsoft.VisualBasic.Left(FVUFields(22), 2) & "/" & Mid(FVUFields(22), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(22), 4)
        rwTDS("DeductionDate") = Microsoft.VisualBasic.Left(FVUFields(23), 2) & "/" & Mid(FVUFields(23), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(23), 4)
        Dim strTDSSection As String
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            strTDSSection = FVUFields(33)
        Else
            strTDSSection = FVUFields(32)
        End If
        ' The code "4C1" is matched as "94C1"; when the list is empty or no entry matches, the
        ' section, nature and return-code columns are left unset.
        If lstSecMaster.Count > 0 Then
            If strTDSSection = "4C1" Then strTDSSection = "94C1"
            Dim cSecMaster As cls26QSecMasterCorporateModel = lstSecMaster.FirstOrDefault(Function(x) x.TDSSection = strTDSSection)
            If Not IsNothing(cSecMaster) Then
                rwTDS("TDSSection") = cSecMaster.TDSSection
                rwTDS("NatureOfPayment") = cSecMaster.NatureOfPayment
                rwTDS("ReturnSecCode") = cSecMaster.ReturnSecCode
            End If
        End If
        ' Rate is left blank and the file's rate in field 25 is kept as ManualRate.
        rwTDS("Rate") = ""
        rwTDS("ManualRate") = Val(FVUFields(25))
        rwTDS("AmountPaid") = Val(FVUFields(21))
        rwTDS("TDS") = Val(FVUFields(13))
        rwTDS("Surcharge") = Val(FVUFields(14))
        rwTDS("EduCess") = Val(FVUFields(15))
        rwTDS("TotalTDS") = Val(FVUFields(16))
        ' Net amount is amount paid minus total TDS; 10000 paid with 1000 total TDS gives 9000.
        rwTDS("AmtAfterTDS") = Val(FVUFields(21)) - Val(FVUFields(16))
        rwTDS("ReasonForDeduction") = FVUFields(29)
        rwTDS("CertNo") = sprEntry_Sheet1.Cells(2, 3).Text

        ' The certificate number from the grid cell above is always replaced here by the file
        ' field.
        If (cboReturnType.Text = "Revised") Or strTypeOfFile = "Consolidate" Then
            rwTDS("CertNo") = FVUFields(34)
        Else
            rwTDS("CertNo") = FVUFields(33)
        End If
        rwTDS("ChallanStatus") = "Paid"
        rwTDS("TagedChallanID") = lnFileChallanID
        rwTDS("DeducteeCode") = FVUFields(7)
        ' Placeholder PAN values and a blank PAN give no status; otherwise the fourth character
        ' picks it, so "xxxPxxxxxx" gives "Individual".
        If FVUFields(9) = "PANAPPLIED" Or FVUFields(9) = "PANINVALID" Or
            FVUFields(9) = "PANNOTAVBL" Or FVUFields(9) = "" Then
            rwTDS("DeducteeStatus") = ""
        Else
            Select Case Mid(FVUFields(9), 4, 1)
                Case "A"
                    rwTDS("DeducteeStatus") = "AOP"
                Case "B"
                    rwTDS("DeducteeStatus") = "BOI"
                Case "C"
                    rwTDS("DeducteeStatus") = "Private Company"
                Case "F"
                    rwTDS("DeducteeStatus") = "Firm"
                Case "G"
                    rwTDS("DeducteeStatus") = ""
                Case "H"
                    rwTDS("DeducteeStatus") = "HUF"
                Case "L"
                    rwTDS("DeducteeStatus") = "Local Authority"
                Case "J"
                    rwTDS("DeducteeStatus") = "Artificial Juridical Person"
                Case "P"
                    rwTDS("DeducteeStatus") = "Individual"
                Case "T"
                    rwTDS("DeducteeStatus") = "AOP (Trusts)"
                Case Else
                    rwTDS("DeducteeStatus") = ""
            End Select
        End If
        rwTDS("ResStatus") = "Resident"
        ' Revised returns store the current file values again as the "Last" values, so the
        ' previously filed figures are kept beside any later edits.
        If cboReturnType.Text = "Revised" Then
            rwTDS("UpdationMode") = ""
            rwTDS("LastDeducteeRefNo") = FVUFields(11)
            rwTDS("LastPAN") = FVUFields(9)
            rwTDS("LastTDS") = Val(FVUFields(13))
            rwTDS("LastSurcharge") = Val(FVUFields(14))
            rwTDS("LastEduCess") = Val(FVUFields(15))
            rwTDS("LastTotalTDSDeducted") = Val(FVUFields(16))
            rwTDS("LastTotalTDSDeposited") = Val(FVUFields(18))
        End If
        rwTDS("DeducteeRecNo") = Val(FVUFields(4))
        rwTDS("PANFlag") = FVUFields(30)
        rwTDS("PANCounter") = Val(FVUFields(31))
        ' When the PAN flag and counter at 30 and 31 are both blank in a revised or consolidated
        ' line, positions 40 and 41 are used instead.
        If FVUFields(30) = "" And FVUFields(31) = "" And
            (cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate") Then
            rwTDS("PANFlag") = FVUFields(40)
            rwTDS("PANCounter") = Val(FVUFields(41))
        End If
        ' Surcharge above zero marks surcharge as applicable (1); zero or non-numeric text gives
        ' 0.
        If Val(Val(FVUFields(14))) > 0 Then
            rwTDS("SurchargeApplicable") = 1
        Else
            rwTDS("SurchargeApplicable") = 0
        End If
        rwTDS("Branch") = cboBranch.Text
        dtTDS.Rows.Add(rwTDS)
    End Sub

    ''' <summary>
    ''' Builds one challan row from a CD line and adds it to dtChallan. The caller treats an
    ''' unchanged row count as failure and stops the import.
    ''' </summary>
    Private Sub ReadChallanDetails(ByVal FVUFields() As String, ByRef dtChallan As DataTable)
        On Error GoTo err_Renamed
        System.Windows.Forms.Application.DoEvents()
        Dim rwChallan As DataRow
        rwChallan = dtChallan.NewRow
        lblStatus.Text = "Importing Challan:" & (lnChallanRecordNo + 1).ToString
        rwChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
        rwChallan("FY") = lblFY.Text
        rwChallan("Quarter") = cboQuarter.Text
        rwChallan("ReturnType") = cboReturnType.Text
        rwChallan("FormType") = "26Q"
        ' Field 8 is stored as the match status after trimming.
        rwChallan("ChallanMatchStatus") = Trim(FVUFields(8))
        rwChallan("UpdationMode") = ""
        rwChallan("TDSSection") = ""
        rwChallan("TDS") = Val(FVUFields(21))
        rwChallan("Surcharge") = Val(FVUFields(22))
        rwChallan("EduCess") = Val(FVUFields(23))
        rwChallan("Interest") = Val(FVUFields(24))
        rwChallan("Other") = Val(FVUFields(25))
        rwChallan("BSRCode") = FVUFields(15)
        ' Deposit date and challan date both come from field 17 in the same dd/mm/yyyy form.
        rwChallan("DateOfDeposit") = Microsoft.VisualBasic.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(17), 4)
        rwChallan("ChallanDate") = Microsoft.VisualBasic.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(17), 4)
        ' Only the last five characters of field 11 are kept as the challan number.
        rwChallan("ChallanNo") = Microsoft.VisualBasic.Right(FVUFields(11), 5)
        ' Any value other than "Y" or "N" leaves the deposit mode unset.
        If FVUFields(36) = "Y" Then
            rwChallan("ModeOfDeposite") = "Book Adjustment"
        ElseIf FVUFields(36) = "N" Then
            rwChallan("ModeOfDeposite") = "Challan"
        End If
        rwChallan("Interest2") = Val(FVUFields(33))
        rwChallan("Other2") = Val(FVUFields(34))

        ' From here on, a short line that lacks the trailing fields skips those assignments and
        ' the row is still added. An error above this point jumps to the message instead, the row
        ' is not added, and the caller stops the import.
        On Error Resume Next
        rwChallan("PendingBalance") = Val(FVUFields(37))
        ' Revised or consolidated lines put fees at 39 and the minor head at 40; plain text lines
        ' use 38 and 39. The Length checks skip the minor head for lines that stop short, and an
        ' unmatched code leaves it unset.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            rwChallan("Fees") = Val(FVUFields(39))
            If FVUFields.Length > 40 AndAlso FVUFields(40) = "200" Then
                rwChallan("MinorHead") = "200 - TDS payable by taxpayer"
            ElseIf FVUFields.Length > 40 AndAlso FVUFields(40) = "400" Then
                rwChallan("MinorHead") = "400 - TDS regular assessment (Raised by I. T, Dept.)"
            ElseIf FVUFields.Length > 40 AndAlso FVUFields(40) = "100" Then
                rwChallan("MinorHead") = "100 - Advance Tax ( 194BP,194RP,194SP)"
            End If
        Else
            rwChallan("Fees") = Val(FVUFields(38))
            If FVUFields.Length > 39 AndAlso FVUFields(39) = "200" Then
                rwChallan("MinorHead") = "200 - TDS payable by taxpayer"
            ElseIf FVUFields.Length > 39 AndAlso FVUFields(39) = "400" Then
                rwChallan("MinorHead") = "400 - TDS regular assessment (Raised by I. T, Dept.)"
            ElseIf FVUFields.Length > 39 AndAlso FVUFields(39) = "100" Then
                rwChallan("MinorHead") = "100 - Advance Tax ( 194BP,194RP,194SP)"
            End If
        End If
        ' Revised returns copy the current BSR code, challan number, total and date into the
        ' "Last" columns.
        If cboReturnType.Text = "Revised" Then
            rwChallan("LastBSRCode") = FVUFields(15)
            rwChallan("LastChallanNo") = Microsoft.VisualBasic.Right(FVUFields(11), 5)
            rwChallan("LastTotalTaxDeposited") = Val(FVUFields(26))
            rwChallan("LastDateOfDeposit") = Microsoft.VisualBasic.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(17), 4)
        End If
        ' The total tax deposited comes from field 26, independent of the component amounts above.
        rwChallan("TotalTaxDeposited") = Val(FVUFields(26))
        rwChallan("MajorHead") = ""
        dtChallan.Rows.Add(rwChallan)
' The normal path falls through to here after the row is added; the error path resumes here
' without adding it.
ExitRead:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmNonSalaryTDS - ReadChallanDetails :" & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ExitRead
    End Sub

End Class
