' Imports non-salary TDS deduction records into the per-tax-year transaction table, and converts
' stored section codes to short return codes. Two import paths build rows the same way: one reads
' the sprImport grid, the other reads a tab-delimited text file. Both fetch an empty schema table
' and fill one new row per usable input line. Each row gets its section from lstSecMaster, a
' summed tax total, and a deductee status taken from the input or from the PAN.
' UpdateReturnSecCode instead rewrites existing rows of the current assessee in place. Every
' routine calls CheckDatabaseConnection and CheckTDSNonSalaryTDSTransactionTable before it builds
' its query, and ends with one Connect.UpdateDataSet call.
Imports System.IO

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts long section codes to three-character return codes in the assessee's stored rows,
    ''' for example "194BB" becomes "4BB", "194LBA" becomes "4BA" and "192A" becomes "2AA". The
    ''' SELECT's IN list holds exactly the codes the Select Case handles, so rows already holding a
    ''' short code are not fetched and a second run changes nothing.
    ''' </summary>
    Private Sub UpdateTDSReturnSectionCode()
        Dim dtTranDataSet As New DataTable
        Dim drTranRow As DataRow
        Dim Temp(3) As String

        Dim strSQL As String
        Call CheckDatabaseConnection()
        Call CheckTDSNonSalaryTDSTransactionTable("")

        Dim strTableName As String
        ' The table name carries the tax year and is quoted with square brackets unless blnIsMySql
        ' is set, when MySQL backticks are used; the other two routines build it the same way.
        If blnIsMySql = False Then
            strTableName = "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
        Else
            strTableName = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
        End If

        ' This same SELECT text is handed to UpdateDataSet at the end, so the write-back works
        ' against these three columns. Val turns a non-numeric assessee label into 0.
        strSQL = "Select ID,NatureOfPayment,ReturnSecCode From " & strTableName & " Where " & _
                "AssesseeNo=" & Val(Me.lblAssesseeNo.Text) & " And " & _
                "ReturnSecCode IN('194A','194B','194BB','194C','194D','194EE','194F','194G','194H','194I','194I(a)','194I(b)','194J','194J(a)','194J(b)','194LA','194LBA','194DA','192A','194LBB','194LBC','194IC','194N','194K','194R','194S','194T')"
        dtTranDataSet = Connect.GetTable(strSQL)
        ' With no matching rows the loop is skipped, but UpdateDataSet still runs on the unchanged
        ' empty table.
        If dtTranDataSet.Rows.Count > 0 Then
            Dim intDS As Integer


            Dim strSection As String = ""
            For intDS = 0 To dtTranDataSet.Rows.Count - 1
                drTranRow = dtTranDataSet.Rows(intDS)
                strSection = drTranRow("ReturnSecCode")
                Select Case strSection
                    Case "194A"
                        drTranRow("ReturnSecCode") = "94A"
                    Case "194B"
                        drTranRow("ReturnSecCode") = "94B"
                    Case "194BB"
                        drTranRow("ReturnSecCode") = "4BB"
                    Case "194C"
                        drTranRow("ReturnSecCode") = "94C"
                    Case "194D"
                        drTranRow("ReturnSecCode") = "94D"
                    Case "194EE"
                        drTranRow("ReturnSecCode") = "4EE"
                    Case "194F"
                        drTranRow("ReturnSecCode") = "94F"
                    Case "194G"
                        drTranRow("ReturnSecCode") = "94G"
                    Case "194H"
                        drTranRow("ReturnSecCode") = "94H"
                    Case "194I"
                        ' Plain "194I" is split by nature of payment. Only the exact text "Rent of
                        ' Plant and Machinery u/s -194I" gives "4IA"; any other text, including
                        ' the same words spelled differently, gives "4IB".
                        If drTranRow("NatureOfPayment") = "Rent of Plant and Machinery u/s -194I" Then
                            drTranRow("ReturnSecCode") = "4IA"
                        Else
                            drTranRow("ReturnSecCode") = "4IB"
                        End If
                    Case "194I(a)"
                        drTranRow("ReturnSecCode") = "4IA"
                    Case "194I(b)"
                        drTranRow("ReturnSecCode") = "4IB"
                    Case "194J"
                        drTranRow("ReturnSecCode") = "94J"
                    Case "194J(a)"
                        drTranRow("ReturnSecCode") = "4JA"
                    Case "194J(b)"
                        drTranRow("ReturnSecCode") = "4JB"
                    Case "194LA"
                        drTranRow("ReturnSecCode") = "94L"
                    Case "194LBA"
                        drTranRow("ReturnSecCode") = "4BA"
                    Case "194DA"
                        drTranRow("ReturnSecCode") = "4DA"
                    Case "192A"
                        drTranRow("ReturnSecCode") = "2AA"
                    Case "194LBB"
                        drTranRow("ReturnSecCode") = "LBB"
                    Case "194LBC"
                        drTranRow("ReturnSecCode") = "LBC"
                    Case "194IC"
                        drTranRow("ReturnSecCode") = "4IC"
                    Case "194N"
                        drTranRow("ReturnSecCode") = "94N"
                    Case "194K"
                        drTranRow("ReturnSecCode") = "94K"
                    Case "194R"
                        drTranRow("ReturnSecCode") = "94R"
                    Case "194S"
                        drTranRow("ReturnSecCode") = "94S"
                    Case "194T"
                        drTranRow("ReturnSecCode") = "94T"
                End Select
            Next intDS
        End If
        Connect.UpdateDataSet(strSQL, dtTranDataSet)
    End Sub
    ''' <summary>
    ''' Copies grid rows into new transaction rows. Columns are read as: 0 branch, 1 section, 2
    ''' name, 3 PAN, 4 status, 5 and 6 dates, 7 amount paid, 9 rate, 10 to 12 TDS, surcharge and
    ''' cess, 13 reason, 14 certificate number, 15 TDS yes/no.
    ''' </summary>
    Private Sub SaveImportedTransaction()
        Dim dtTranDataSet As New DataTable
        Dim drTranRow As DataRow
        Dim Temp(3) As String

        Dim strSQL As String
        Call CheckDatabaseConnection()
        Call CheckTDSNonSalaryTDSTransactionTable("")

        Dim strTableName As String
        If blnIsMySql = False Then
            strTableName = "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
        Else
            strTableName = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
        End If

        ' No row has ID -1, so this returns an empty table that still has every column. NewRow can
        ' then build rows of the right shape, and every row added is saved as an insert.
        strSQL = "Select * From " & strTableName & " Where " & _
                "ID =-1"
        dtTranDataSet = Connect.GetTable(strSQL)

        Dim intLp As Integer
        Dim dblTotalTDS As Double
        Dim dblAmountPaid As Double
        Dim strPan As String
        Dim blnIsDateImport As Boolean
        Dim strDeducteeStatus As String
        ' Row 0 is skipped, so the first data row is row 1. The loop ends at NonEmptyRowCount - 1.
        For intLp = 1 To Me.sprImport.Sheets(0).NonEmptyRowCount - 1
            ' A row is imported only when it has a deductee name or a PAN; rows with neither are
            ' passed over silently.
            If Me.sprImport.Sheets(0).Cells(intLp, 2).Text <> "" Or Me.sprImport.Sheets(0).Cells(intLp, 3).Text <> "" Then
                dblTotalTDS = 0
                dblAmountPaid = 0
                strPan = ""
                blnIsDateImport = False

                drTranRow = dtTranDataSet.NewRow
                drTranRow("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
                drTranRow("Quarter") = Me.cboQuarter.Text
                drTranRow("ReturnType") = Me.cboReturnType.Text
                drTranRow("DeducteeName") = Me.sprImport.Sheets(0).Cells(intLp, 2).Text.Trim
                drTranRow("PAN") = Me.sprImport.Sheets(0).Cells(intLp, 3).Text.Trim
                strPan = Me.sprImport.Sheets(0).Cells(intLp, 3).Text
                ' IsDate and CDate parse using the current culture. The result is stored as
                ' dd/MM/yyyy text, and an unparseable or empty cell stores an empty string.
                If IsDate(Me.sprImport.Sheets(0).Cells(intLp, 5).Text) Then
                    drTranRow("PaymentDate") = CDate(Me.sprImport.Sheets(0).Cells(intLp, 5).Text).ToString("dd/MM/yyyy")
                Else
                    drTranRow("PaymentDate") = ""
                End If
                If IsDate(Me.sprImport.Sheets(0).Cells(intLp, 6).Text) Then
                    drTranRow("DeductionDate") = CDate(Me.sprImport.Sheets(0).Cells(intLp, 6).Text).ToString("dd/MM/yyyy")
                Else
                    drTranRow("DeductionDate") = ""
                End If
                Dim strImportSection As String = Me.sprImport.Sheets(0).Cells(intLp, 1).Text
                ' Takes the first master entry whose TDSSection equals the cell text exactly. Both
                ' the TDSSection and ReturnSecCode columns receive that entry's ReturnSecCode.
                ' When no entry matches, or the list is empty, these three columns stay unset on
                ' the new row.
                If lstSecMaster.Count > 0 Then
                    Dim drResult As cls26QSecMasterCorporateModel = lstSecMaster.FirstOrDefault(Function(x) x.TDSSection = strImportSection)
                    If drResult IsNot Nothing Then
                    Dim strSecCode As String = drResult.TDSSection
                    Dim strNatureOfPayment As String = drResult.NatureOfPayment
                    Dim strReturnSecCode As String = drResult.ReturnSecCode
                    drTranRow("TDSSection") = strReturnSecCode
                    drTranRow("NatureOfPayment") = strNatureOfPayment
                    drTranRow("ReturnSecCode") = strReturnSecCode
                    End If
                End If
                ' An empty reason cell stores the rate in Rate. A filled one moves it to
                ' ManualRate, so a row with rate 10 and reason "A" gets ManualRate 10 and Rate "".
                If Trim(Me.sprImport.Sheets(0).Cells(intLp, 13).Text) = "" Then
                    drTranRow("Rate") = Val(Me.sprImport.Sheets(0).Cells(intLp, 9).Value)
                    drTranRow("ManualRate") = ""
                Else
                    drTranRow("ManualRate") = Val(Me.sprImport.Sheets(0).Cells(intLp, 9).Value)
                    drTranRow("Rate") = ""
                End If
                ' Val gives 0 for empty cells and stops at the first non-numeric character.
                ' Example: amount 100000, TDS 10000, surcharge 0, cess 400 gives TotalTDS 10400
                ' and AmtAfterTDS 89600.
                drTranRow("AmountPaid") = Val(Me.sprImport.Sheets(0).Cells(intLp, 7).Value)
                dblAmountPaid = Val(Me.sprImport.Sheets(0).Cells(intLp, 7).Value)
                drTranRow("TDS") = Val(Me.sprImport.Sheets(0).Cells(intLp, 10).Value)
                dblTotalTDS = dblTotalTDS + Val(Me.sprImport.Sheets(0).Cells(intLp, 10).Value)
                drTranRow("Surcharge") = Val(Me.sprImport.Sheets(0).Cells(intLp, 11).Value)
                dblTotalTDS = dblTotalTDS + Val(Me.sprImport.Sheets(0).Cells(intLp, 11).Value)
                drTranRow("EduCess") = Val(Me.sprImport.Sheets(0).Cells(intLp, 12).Value)
                dblTotalTDS = dblTotalTDS + Val(Me.sprImport.Sheets(0).Cells(intLp, 12).Value)
                drTranRow("TotalTDS") = dblTotalTDS
                drTranRow("AmtAfterTDS") = dblAmountPaid - dblTotalTDS
                ' Only the first character of the reason is stored.
                drTranRow("ReasonForDeduction") = Strings.Left(Me.sprImport.Sheets(0).Cells(intLp, 13).Text, 1)
                drTranRow("CertNo") = Me.sprImport.Sheets(0).Cells(intLp, 14).Text.Trim
                drTranRow("TDSYesNo") = Me.sprImport.Sheets(0).Cells(intLp, 15).Text.Trim
                ' New rows start with ChallanStatus "NotPrepared" and a TagedChallanID of 0, that
                ' is, with no challan tagged.
                drTranRow("ChallanStatus") = "NotPrepared"
                drTranRow("TagedChallanID") = 0

                ' DeducteeCode is 1 when the PAN's fourth character is "C" and 2 for anything
                ' else, including an empty or short PAN.
                If Mid(strPan, 4, 1) = "C" Then
                    drTranRow("DeducteeCode") = 1
                Else
                    drTranRow("DeducteeCode") = 2
                End If
                ' A status typed in column 4 wins. Otherwise it comes from the fourth character of
                ' a trimmed 10-character PAN; for example "AAAPA0000A" has "P" and gives
                ' "Individual". Any other length or letter gives "".
                If Me.sprImport.Sheets(0).Cells(intLp, 4).Text = "" Then
                    If Len(Trim(strPan)) = 10 Then
                        Select Case Mid(Trim(strPan), 4, 1)
                            Case "P"
                                strDeducteeStatus = "Individual"
                            Case "H"
                                strDeducteeStatus = "HUF"
                            Case "C"
                                strDeducteeStatus = "Private Company"
                            Case "J"
                                strDeducteeStatus = "Artificial Juridical Person"
                            Case "F"
                                strDeducteeStatus = "Firm"
                            Case "A"
                                strDeducteeStatus = "AOP"
                            Case "T"
                                strDeducteeStatus = "AOP (Trusts)"
                            Case "B"
                                strDeducteeStatus = "BOI"
                            Case "L"
                                strDeducteeStatus = "Local Authority"
                            Case Else
                                strDeducteeStatus = ""
                        End Select
                    Else
                        strDeducteeStatus = ""
                    End If
                Else
                    strDeducteeStatus = Me.sprImport.Sheets(0).Cells(intLp, 4).Text
                End If

                drTranRow("DeducteeStatus") = strDeducteeStatus
                ' The deductee is always marked Resident, and the record number, PAN flag and
                ' counter are stored as empty strings.
                drTranRow("ResStatus") = "Resident"

                drTranRow("DeducteeRecNo") = ""
                drTranRow("PANFlag") = ""
                drTranRow("Pancounter") = ""
                drTranRow("Branch") = Me.sprImport.Sheets(0).Cells(intLp, 0).Text

                dtTranDataSet.Rows.Add(drTranRow)
            End If
        Next intLp
        ' All rows are written in one UpdateDataSet call after the loop. An exception earlier in
        ' the loop means nothing from this grid is saved.
        Connect.UpdateDataSet(strSQL, dtTranDataSet)
    End Sub

    ''' <summary>
    ''' Reads a user-chosen .txt file line by line into new transaction rows, using the same field
    ''' layout and rules as the grid import. Cancelling the dialog exits before any file is opened.
    ''' The reader is opened before the Try, and the Finally block closes it whether or not a line
    ''' fails.
    ''' </summary>
    Private Sub ImportTabDelimitedFile()
        Dim strTAGImportFullPathName As String
        Dim strTDSImportReadLine As String
        ' Split replaces this array for each line, so its declared size has no effect. A line with
        ' fewer than 15 fields throws on an index. The throw skips the final UpdateDataSet, so no
        ' rows from the file are saved.
        Dim strSplitLine(100) As String
        Dim filNum As StreamReader
        Dim strDeducteeStatus As String
        Dim lngRecCounter As Long
        Dim OpenFileDialog As OpenFileDialog
        OpenFileDialog = New OpenFileDialog()
        OpenFileDialog.Filter = "TDS Tab Delimited Files (*.txt)| *.txt"
        OpenFileDialog.FilterIndex = 1
        Select Case OpenFileDialog.ShowDialog()
            Case Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select
        strTAGImportFullPathName = OpenFileDialog.FileName
        filNum = File.OpenText(OpenFileDialog.FileName)
        Try
        Dim dtTranDataSet As New DataTable
        Call CheckDatabaseConnection()
        Call CheckTDSNonSalaryTDSTransactionTable("")
        Dim drTranRow As DataRow

        Dim strPan As String
        Dim strSQL As String

        Dim strTableName As String
        If blnIsMySql = False Then
            strTableName = "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
        Else
            strTableName = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
        End If

        strSQL = "Select * From " & strTableName & " Where " & _
                "ID =-1"
        dtTranDataSet = Connect.GetTable(strSQL)
        Do While filNum.EndOfStream = False
            strTDSImportReadLine = filNum.ReadLine

            ' lngRecCounter starts at 0, so the first line is treated as a header and skipped. The
            ' counter also advances on blank lines, which are skipped as well.
            If strTDSImportReadLine = "" Or lngRecCounter < 1 Then
            Else
                Dim dblTotalTDS As Double
                Dim dblAmountPaid As Double
                dblTotalTDS = 0
                dblAmountPaid = 0
                strPan = ""
                Dim blnIsDeduction As Boolean = False
                ' Field 0 is the branch, 1 the section, 2 the name, 3 the PAN and 4 the status.
                ' Fields 5 and 6 are dates, 7 the amount, 9 the rate, 10 to 12 the tax parts, 13
                ' the reason and 14 the certificate number. Surrounding double quotes are stripped
                ' only from the section, name and PAN.
                strSplitLine = Split(strTDSImportReadLine, vbTab)
                drTranRow = dtTranDataSet.NewRow
                drTranRow("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
                drTranRow("Quarter") = Me.cboQuarter.Text
                drTranRow("ReturnType") = Me.cboReturnType.Text
                drTranRow("DeducteeName") = strSplitLine(2).ToString.Trim(""""c)
                drTranRow("PAN") = strSplitLine(3).ToString.Trim(""""c)
                strPan = strSplitLine(3).ToString.Trim(""""c)
                If IsDate(strSplitLine(5).ToString) Then
                    drTranRow("PaymentDate") = CDate(strSplitLine(5).ToString).ToString("dd/MM/yyyy")
                Else
                    drTranRow("PaymentDate") = ""
                End If
                If IsDate(strSplitLine(6).ToString) Then
                    drTranRow("DeductionDate") = CDate(strSplitLine(6).ToString).ToString("dd/MM/yyyy")
                Else
                    drTranRow("DeductionDate") = ""
                End If

                ' The section is matched after its quotes are stripped. A value with other
                ' surrounding spaces will not find a master entry.
                Dim strImportSection As String = strSplitLine(1).ToString.Trim(""""c)
                If lstSecMaster.Count > 0 Then
                    Dim drResult As cls26QSecMasterCorporateModel = lstSecMaster.FirstOrDefault(Function(x) x.TDSSection = strImportSection)
                    If drResult IsNot Nothing Then
                    Dim strSecCode As String = drResult.TDSSection
                    Dim strNatureOfPayment As String = drResult.NatureOfPayment
                    Dim strReturnSecCode As String = drResult.ReturnSecCode
                    drTranRow("TDSSection") = strReturnSecCode
                    drTranRow("NatureOfPayment") = strNatureOfPayment
                    drTranRow("ReturnSecCode") = strReturnSecCode
                    End If
                End If
                If Trim(strSplitLine(13).ToString) = "" Then
                    drTranRow("Rate") = Val(strSplitLine(9).ToString)
                    drTranRow("ManualRate") = ""
                Else
                    drTranRow("ManualRate") = Val(strSplitLine(9).ToString)
                    drTranRow("Rate") = ""
                End If
                drTranRow("AmountPaid") = Val(strSplitLine(7).ToString)
                dblAmountPaid = Val(strSplitLine(7).ToString)
                drTranRow("TDS") = Val(strSplitLine(10).ToString)
                dblTotalTDS += Val(strSplitLine(10).ToString)
                drTranRow("Surcharge") = Val(strSplitLine(11).ToString)
                dblTotalTDS = dblTotalTDS + Val(strSplitLine(11).ToString)
                drTranRow("EduCess") = Val(strSplitLine(12).ToString)
                dblTotalTDS = dblTotalTDS + Val(strSplitLine(12).ToString)
                drTranRow("TotalTDS") = dblTotalTDS
                drTranRow("AmtAfterTDS") = dblAmountPaid - dblTotalTDS
                drTranRow("ReasonForDeduction") = Strings.Left(strSplitLine(13).ToString, 1)
                drTranRow("CertNo") = strSplitLine(14).ToString
                ' Unlike the grid path, the yes/no flag is not read from the input. It is "Y"
                ' whenever TDS plus surcharge plus cess is above 0, and "N" otherwise.
                If Val(dblTotalTDS) > 0 Then
                    drTranRow("TDSYesNo") = "Y"
                Else
                    drTranRow("TDSYesNo") = "N"
                End If

                drTranRow("ChallanStatus") = "NotPrepared"
                drTranRow("TagedChallanID") = 0
                If Mid(strPan, 4, 1) = "C" Then
                    drTranRow("DeducteeCode") = 1
                Else
                    drTranRow("DeducteeCode") = 2
                End If
                ' The status field is compared without trimming, so a field holding only spaces
                ' counts as supplied and is stored as is.
                If strSplitLine(4).ToString = "" Then
                    If Len(Trim(strPan)) = 10 Then
                        Select Case Mid(Trim(strPan), 4, 1)
                            Case "P"
                                strDeducteeStatus = "Individual"
                            Case "H"
                                strDeducteeStatus = "HUF"
                            Case "C"
                                strDeducteeStatus = "Private Company"
                            Case "J"
                                strDeducteeStatus = "Artificial Juridical Person"
                            Case "F"
                                strDeducteeStatus = "Firm"
                            Case "A"
                                strDeducteeStatus = "AOP"
                            Case "T"
                                strDeducteeStatus = "AOP (Trusts)"
                            Case "B"
                                strDeducteeStatus = "BOI"
                            Case "L"
                                strDeducteeStatus = "Local Authority"
                            Case Else
                                strDeducteeStatus = ""
                        End Select
                    Else
                        strDeducteeStatus = ""
                    End If
                Else
                    strDeducteeStatus = strSplitLine(4).ToString
                End If
                drTranRow("DeducteeStatus") = strDeducteeStatus
                drTranRow("ResStatus") = "Resident"
                drTranRow("DeducteeRecNo") = ""
                drTranRow("PANFlag") = ""
                drTranRow("Pancounter") = ""
                ' The branch is stored exactly as read, quotes included if the file has them.
                drTranRow("Branch") = strSplitLine(0).ToString

                dtTranDataSet.Rows.Add(drTranRow)
            End If
            ' Counts every line read, blank ones included, so only the very first line of the file
            ' is skipped as a header.
            lngRecCounter += 1

        Loop
        ' One UpdateDataSet call inserts every row gathered from the file. This happens inside the
        ' Try, before the reader is closed.
        Connect.UpdateDataSet(strSQL, dtTranDataSet)
        Finally
            filNum.Close()
        End Try
    End Sub
End Class
