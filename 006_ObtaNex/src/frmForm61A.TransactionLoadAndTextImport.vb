' Loads, saves and imports Form 61A transaction details for the assessee shown on the form.
' LoadTransDetails reads rows from a per-financial-year detail table, filtered by assessee number
' and return type, into the grid. btnSave_Click saves the header and then the details.
' btnImportTextFile_Click reads a caret-delimited fvu file: its BH record fills the header
' controls through ReadBatchHeader and clears the stored rows, its TD records are handed to
' ReadTrasactionDetails and written in batches, and the grid is then reloaded through
' LoadTransDetails. The table name comes from lblFY, so ReadBatchHeader must run before that name
' is built during an import.
Imports System.IO

Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

    Private Sub LoadTransDetails()
        ' Any failure jumps to Err, which reports it and resumes at L0, so blnLoadingTransaction
        ' is still reset to False.
        On Error GoTo Err

        Call CheckDatabaseConnection()
        Call CheckAIR_Form_61A_Trans_Detail_Table()


        Dim strSql As String

        Dim TransactionTable As New DataTable
        Dim FieldList As String
        Dim Tablename As String

        ' Stays True until L0, on both the success and error paths.
        blnLoadingTransaction = True
        '- 151024
        If cboReturnType.Text = "Original" Then
            ' Original returns have no Last… columns, so empty-string columns are selected in
            ' their place. ID and PANFlag stay at the end of both lists, which keeps the grid's
            ' column positions the same for either return type.
            FieldList = "JointTransPartyCount,RevisionMode,TransactionDetailRecordNo,DateOfTransaction,TPName,TPPAN,GovtIndicator,Form61Indicator,TPFlatNo," _
                        & "TPFloorNo,TPBuildName,TPSector,TPRoad,TPCity,TPState,TPDistrict,TPPin,ModeOfTrans,TransAmount,TransCode," _
                        & "OffName,OffFlatNo,OffFloorNo,OffBuildName,OffSectorNo,OffRoad,OffCity,OffState,OffDistrict,OffPin," _
                        & "'','','','','','','','','','','','','','','','','','','','','','','','','','','','','','',ID,PANFlag"

        Else
            FieldList = "JointTransPartyCount,RevisionMode,TransactionDetailRecordNo,DateOfTransaction,TPName,TPPAN,GovtIndicator,Form61Indicator,TPFlatNo," _
                        & "TPFloorNo,TPBuildName,TPSector,TPRoad,TPCity,TPState,TPDistrict,TPPin,ModeOfTrans,TransAmount,TransCode," _
                        & "OffName,OffFlatNo,OffFloorNo,OffBuildName,OffSectorNo,OffRoad,OffCity,OffState,OffDistrict,OffPin,LastJointTransPartyCount," _
                        & "'',LastTransactionDetailRecordNo,LastDateOfTransaction,LastTPName,LastTPPAN,LastGovtIndicator,LastForm61Indicator,LastTPFlatNo," _
                        & "LastTPFloorNo,LastTPBuildName,LastTPSector,LastTPRoad,LastTPCity,LastTPState,LastTPDistrict,LastTPPin,LastModeOfTrans,LastTransAmount,LastTransCode," _
                        & "LastOffName,LastOffFlatNo,LastOffFloorNo,LastOffBuildName,LastOffSectorNo,LastOffRoad,LastOffCity,LastOffState,LastOffDistrict,LastOffPin,ID,PANFlag"

        End If
        '-

        Tablename = "AIR_Form_61A_Trans_Detail_" & lblFY.Text.Replace("-", "_")
        ' Val turns the assessee label into a number, and a non-numeric label becomes 0. Quotes in
        ' the return type are doubled so they stay inside the SQL literal. For example, lblFY
        ' "1234-2056" gives table AIR_Form_61A_Trans_Detail_1234_2056.
        strSql = "Select " & FieldList & " From " & Tablename & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "' Order By ID"

        TransactionTable = GetTable(strSql)

        ' Zeroing the rows first drops any rows left from an earlier load before the sheet is
        ' resized and rebound.
        sprTranDetail_Sheet1.RowCount = 0

        sprTranDetail_Sheet1.RowCount = TransactionTable.Rows.Count
        sprTranDetail_Sheet1.DataSource = TransactionTable

        ' Blank rows are added for new entries: a result of 6 rows shows 15 rows, and a result of
        ' 40 rows shows 50.
        If TransactionTable.Rows.Count < 15 Then
            sprTranDetail_Sheet1.RowCount = 15
        Else
            sprTranDetail_Sheet1.RowCount = sprTranDetail_Sheet1.RowCount + 10
        End If

        If cboReturnType.Text = "Revised" Then
            ' Walks only the filled rows. Column 1 holds RevisionMode, the second selected field,
            ' and that value decides which cells LockCellForUpdationMode locks. Each row's column
            ' 0 Tag is cleared.
            For I As Integer = 0 To sprTranDetail_Sheet1.NonEmptyRowCount - 1

                Call LockCellForUpdationMode(I, sprTranDetail_Sheet1.Cells(I, 1).Text)

                sprTranDetail_Sheet1.Cells(I, 0).Tag = ""

            Next
        Else
            For I As Integer = 0 To sprTranDetail_Sheet1.NonEmptyRowCount - 1

                Call LockCellForUpdationMode(I, sprTranDetail_Sheet1.Cells(I, 1).Text)

                sprTranDetail_Sheet1.Cells(I, 0).Tag = ""

            Next

        End If

        ' The count shown is the number of database rows, not counting the padded blank rows.
        lblStatus.Text = "Total Transaction Rows : " & TransactionTable.Rows.Count.ToString
        Call CalculateTotal()

L0:

        blnLoadingTransaction = False
        Exit Sub
Err:
        MsgBox("Error at frmForm61A : LoadTransDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        On Error GoTo Err

        Me.Cursor = Cursors.WaitCursor

        ' Disabling the button blocks a second click while a save is running.
        btnSave.Enabled = False
        ' The rotating-text timer on frmAssesseeIndex is paused while saving. It is re-enabled
        ' once the save ends, whether or not it succeeded.
        frmAssesseeIndex.timRotateText.Enabled = False
        ' The form header is saved before the transaction grid rows.
        Call SaveForm61AInfo()

        Call SaveTransDetailsNew()

        ' NonEmptyRowCount counts only grid rows holding data, so the padded blank rows are not
        ' counted.
        lblStatus.Text = "Saved Successfully - No. of Rows :" & sprTranDetail_Sheet1.NonEmptyRowCount


        btnSave.Enabled = True
        frmAssesseeIndex.timRotateText.Enabled = True

        MsgBox("Data Saved Successfully")

' The success path also falls through here, so the button, the timer and the cursor are restored
' on every path.
L0:
        blnLoadingTransaction = False
        btnSave.Enabled = True
        frmAssesseeIndex.timRotateText.Enabled = True

        Me.Cursor = Cursors.Default
        Exit Sub
Err:
        ' The button is re-enabled before the message box appears. The rest of the cleanup,
        ' including the cursor, is done at L0.
        btnSave.Enabled = True
        MsgBox("Error at frmForm61A : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnImportTextFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportTextFile.Click
        On Error GoTo Err

        Dim dlgOpenDialog As New OpenFileDialog
        Dim lstrFullFileName As String
        Dim lstrRecord As String
        Dim tinterimTable As String

        Dim strSqlQry As String

        Dim lstrFYString As String
        Dim lstrFVUString(100) As String

        Dim AIRFile As StreamReader
        Dim Form61ADataSet As New DataSet
        Dim Form61ATransactionTable As New DataTable


        If MsgBox("This will clear the form and fill the form from fvu file, Please select correct fvu file for selected Assessee" & vbCrLf & _
                  "Do you want to continue?", _
                  MsgBoxStyle.Information + MsgBoxStyle.YesNo, _
                  "GalreRen AIR") = MsgBoxResult.No Then

            ' Choosing No returns before the cursor changes or any file is opened.
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        '=========================================
        dlgOpenDialog.Filter = "AIR Files (*.fvu)|*.fvu|(*.txt)|*.txt"
        ' Index 1 selects the first filter entry, *.fvu.
        dlgOpenDialog.FilterIndex = 1
        dlgOpenDialog.ShowDialog()
        lstrFullFileName = dlgOpenDialog.FileName
        '=========================================
        lnTransactionDetailRecordNo = -1
        Dim BatchCount As Long
        AIRFile = File.OpenText(lstrFullFileName)

        Dim BatchNo As Long
        Dim TotalTransaction As Long

        ' BatchNo is the batch the current record falls in. TotalTransaction holds the last batch
        ' number already written, not a count of transactions.
        BatchNo = 0
        TotalTransaction = 0

        Do While AIRFile.EndOfStream = False

            lstrRecord = AIRFile.ReadLine
            ' Fields are separated by "^", and field 1 holds the record type. A line with fewer
            ' than two fields raises an index error, which the handler reports.
            lstrFVUString = Split(lstrRecord, "^")


            Select Case lstrFVUString(1)
                Case "BH"


                    ' A revised-return file is rejected and the file is closed before anything is
                    ' cleared.
                    If lstrFVUString(3) = "R" Then
                        MsgBox("Not Original Return FVU File. Please select Original Return FVU file .", vbInformation)
                        AIRFile.Close()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    ' The first four characters of field 20 are compared as text with "2013",
                    ' which orders four-digit years correctly.
                    If Strings.Left(lstrFVUString(20), 4) < "2013" Then

                        MsgBox("Only File from F.Y. 2013-14 Onwards will be imported in this software")
                        AIRFile.Close()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                    ' ReadBatchHeader sets lblFY, so this call has to come before the table name
                    ' below is built from lblFY.
                    Call ReadBatchHeader(lstrFVUString)


                    'clear data from all tables


                    tinterimTable = "AIR_Form_61A_Trans_Detail_" & lblFY.Text.Replace("-", "_")

                    '15.09.2025
                    Call CheckAIR_Form_61A_Trans_Detail_Table() 'make sure table exist before delete

                    ' Every stored row for this assessee and return type is deleted, so the import
                    ' replaces the data rather than adding to it.
                    strSqlQry = "Delete From " & tinterimTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "'"

                    RunSql(strSqlQry)

                    '- 151024
                    Dim FieldList As String
                    If cboReturnType.Text = "Original" Then
                        FieldList = "ID,AssesseeNo,SrNo,ReturnType,JointTransPartyCount,RevisionMode,TransactionDetailRecordNo,DateOfTransaction,TPName,TPPAN,GovtIndicator,Form61Indicator,TPFlatNo," _
                                    & "TPFloorNo,TPBuildName,TPSector,TPRoad,TPCity,TPState,TPDistrict,TPPin,ModeOfTrans,TransAmount,TransCode," _
                                    & "OffName,OffFlatNo,OffFloorNo,OffBuildName,OffSectorNo,OffRoad,OffCity,OffState,OffDistrict,OffPin"

                    Else
                        FieldList = "ID,AssesseeNo,SrNo,ReturnType,JointTransPartyCount,RevisionMode,TransactionDetailRecordNo,DateOfTransaction,TPName,TPPAN,GovtIndicator,Form61Indicator,TPFlatNo," _
                                    & "TPFloorNo,TPBuildName,TPSector,TPRoad,TPCity,TPState,TPDistrict,TPPin,ModeOfTrans,TransAmount,TransCode," _
                                    & "OffName,OffFlatNo,OffFloorNo,OffBuildName,OffSectorNo,OffRoad,OffCity,OffState,OffDistrict,OffPin,LastJointTransPartyCount," _
                                    & "LastTransactionDetailRecordNo,LastDateOfTransaction,LastTPName,LastTPPAN,LastGovtIndicator,LastForm61Indicator,LastTPFlatNo," _
                                    & "LastTPFloorNo,LastTPBuildName,LastTPSector,LastTPRoad,LastTPCity,LastTPState,LastTPDistrict,LastTPPin,LastModeOfTrans,LastTransAmount,LastTransCode," _
                                    & "LastOffName,LastOffFlatNo,LastOffFloorNo,LastOffBuildName,LastOffSectorNo,LastOffRoad,LastOffCity,LastOffState,LastOffDistrict,LastOffPin"

                    End If
                    '-
                    strSqlQry = "Select " & FieldList & " From " & tinterimTable & " Where ID=1"
                    ' The Where ID=1 query brings back the column schema for the working table.
                    ' strSqlQry keeps this select text and is passed again to every UpdateDataSet
                    ' call.
                    Form61ATransactionTable = GetTable(strSqlQry)

                Case "TD"

                    lnTransactionDetailRecordNo = lnTransactionDetailRecordNo + 1
                    Call ReadTrasactionDetails(lstrFVUString, Form61ATransactionTable)

                    ' Integer division by 2000 puts the record numbers into batches. Record 2000
                    ' gives batch 1, which differs from 0, so the rows gathered so far are
                    ' written. Records 2001 to 3999 stay in batch 1 and trigger no write, and
                    ' record 4000 triggers the next one.
                    BatchNo = Int(lnTransactionDetailRecordNo / 2000)

                    If BatchNo > 0 And BatchNo <> TotalTransaction Then

                        UpdateDataSet(strSqlQry, Form61ATransactionTable)
                        ' AcceptChanges marks the rows already written as unchanged, so later
                        ' UpdateDataSet calls pass only new rows.
                        Form61ATransactionTable.AcceptChanges()
                        TotalTransaction = BatchNo

                    End If
                Case Else

            End Select

        Loop

        ' This writes the rows gathered since the last batch boundary, including every row when
        ' there are fewer than 2000 records.
        UpdateDataSet(strSqlQry, Form61ATransactionTable)

        ' The grid is reloaded from the database so it shows what was actually stored.
        Call LoadTransDetails()
        blnForm61ATransactionChange = False

        lblStatus.Text = "Transaction Imported Successfully: "

        Call CalculateTotal()
L1:
        ' The file is closed here on the success path and on the error path.
        If Not AIRFile Is Nothing Then AIRFile.Close()
        blnForm61ATransactionChange = False
        Me.Cursor = Cursors.Default
        Exit Sub
Err:
        MsgBox("frmForm61A - btnImportTextFile" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L1
    End Sub

    Private Sub ReadBatchHeader(ByVal FVUFields() As String)
        ' With Resume Next, a missing field or a failed conversion skips only that one assignment
        ' and leaves the control unchanged.
        On Error Resume Next

        txtName.Text = FVUFields(7)
        ' The PAN is read from field 9 and the TAN from field 8.
        txtPAN.Text = FVUFields(9)
        txtTAN.Text = FVUFields(8)
        txtFlat.Text = FVUFields(10)
        txtFloor.Text = FVUFields(11)
        txtBuilding.Text = FVUFields(12)
        txtSector.Text = FVUFields(13)
        txtRoad.Text = FVUFields(14)
        txtColony.Text = FVUFields(14)
        txtCity.Text = FVUFields(15)
        cboState.Text = CodeToStateName(FVUFields(17))
        cboDistrict.Text = CodeToDistrictName(FVUFields(16))
        txtPin.Text = FVUFields(18)
        cboStatus.Text = Status(FVUFields(19))
        ' The year is built from the first four characters, then "-20", then the last two, so
        ' "123456" becomes "1234-2056". The same text goes to lblFY and mskFY.
        lblFY.Text = Strings.Left(FVUFields(20), 4) & "-20" & Strings.Right(FVUFields(20), 2)
        mskFY.Text = Strings.Left(FVUFields(20), 4) & "-20" & Strings.Right(FVUFields(20), 2)
        txtTotalTransaction.Text = FVUFields(21)
        txtTotalValueOfTrans.Text = FVUFields(22)
        txtOriginalRRRNumber.Text = FVUFields(23)

        ' Only values that parse as dates are reformatted to dd/MM/yyyy, and any other value
        ' leaves the control unchanged.
        If IsDate(FVUFields(24)) Then mskOriginalRRDate.Text = CDate(FVUFields(24)).ToString("dd/MM/yyyy")
        txtPreviousRRRNumber.Text = FVUFields(25)
        If IsDate(FVUFields(26)) Then mskPreviousRRRDate.Text = CDate(FVUFields(26)).ToString("dd/MM/yyyy")

        ' Each medium code selects a fixed list position from 0 to 4. Any other code sets the
        ' index to -1, which clears the selection.
        Select Case FVUFields(28)
            Case "C"
                cboMedium.SelectedIndex = 0
            Case "F"
                cboMedium.SelectedIndex = 1
            Case "D"
                cboMedium.SelectedIndex = 2
            Case "I"
                cboMedium.SelectedIndex = 3
            Case "O"
                cboMedium.SelectedIndex = 4
            Case Else
                cboMedium.SelectedIndex = -1
        End Select


        Select Case FVUFields(27)
            Case "01", "1"
                cboCITCode.Text = "01 - Ahmedabad"
            Case "02", "2"
                cboCITCode.Text = "02 - Bangalore"
            Case "03", "3"
                cboCITCode.Text = "03 - Bhopal"
            Case "04", "4"
                cboCITCode.Text = "04 - Bhubaneshwar"
            Case "05", "5"
                cboCITCode.Text = "05 - Chandigarh"
            Case "06", "6"
                cboCITCode.Text = "06 - Chennai"
            Case "07", "7"
                cboCITCode.Text = "07 - Guwahati"
            Case "08", "8"
                cboCITCode.Text = "08 - Hyderabad"
            Case "09", "9"
                cboCITCode.Text = "09 - Jaipur"
            Case "10"
                cboCITCode.Text = "10 - Kanpur"
            Case "11"
                cboCITCode.Text = "11 - Kochi"
            Case "12"
                cboCITCode.Text = "12 - Kolkata"
            Case "13"
                cboCITCode.Text = "13 - Lucknow"
            Case "14"
                cboCITCode.Text = "14 - Mumbai"
            Case "15"
                cboCITCode.Text = "15 - New Delhi"
            Case "16"
                cboCITCode.Text = "16 - Patna"
            Case "17"
                cboCITCode.Text = "17 - Pune"
            Case "18"
                cboCITCode.Text = "18 - Nagpur"
        End Select
        cboCITCode.Text = FVUFields(27)


        txtPRName.Text = FVUFields(29)
        txtPRFatherName.Text = FVUFields(30)
        txtDesignation.Text = FVUFields(31)
        ' Field 32 is split by position into characters 1–2, 3–4 and 5–8 and joined with slashes,
        ' so "12345678" becomes "12/34/5678". A shorter value makes Substring fail, and the
        ' assignment is then skipped.
        txtDate.Text = Strings.Left(FVUFields(32), 2) & "/" _
                    & FVUFields(32).ToString.Substring(2, 2) & "/" _
                    & FVUFields(32).ToString.Substring(4, 4)
        txtPlace.Text = FVUFields(33)
    End Sub
End Class
