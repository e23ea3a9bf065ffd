' Saves a Form 61A return to MySQL: one header row per assessee, financial year and return type,
' plus the transaction rows shown in the grid. SaveForm61AInfo deletes the matching header row and
' then inserts a fresh one. SaveTransDetails loads every stored transaction for the assessee and
' return type into one DataTable, edits or adds rows from the grid, and flushes the table as it
' goes. SaveTransDetailsNew instead fetches and writes each changed grid row on its own by ID, and
' also stores PANFlag. Both transaction savers call LoadTransDetails after writing. Each saver
' clears its change flag only when it reaches the end without an error.
Imports ObtaNex.DataGateway
Imports MySql.Data.MySqlClient

Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces rather than updates the header. The DELETE removes any existing row for the key,
    ''' and the SELECT then returns an empty table with the right columns. One new row is built from
    ''' the form controls and written with UpdateDataSet.
    ''' </summary>
    Private Sub SaveForm61AInfo()
        ' Any failure jumps to errhandler, which shows the message and leaves blnForm61AChanged
        ' set, so the form still counts as unsaved.
        On Error GoTo errhandler

        Dim strSQL As String
        Dim rd As DataRow
        Dim dt As New DataTable

        DataGateway.CheckDatabaseConnection()
        CheckAIR_Form_No_61ATable()

        ' The key is the numeric assessee number (Val turns non-numeric text into 0), the FY label
        ' with hyphens swapped for underscores (A-B becomes A_B), and the return type text. Both
        ' text values pass through MySqlHelper.EscapeString.
        strSQL = "Delete FROM AIR_Form_No_61A WHERE AssesseeNo =" & Val(lblAssesseeNo.Text) &
                 " AND FY = '" & MySqlHelper.EscapeString(lblFY.Text.Replace("-", "_")) & "' AND ReturnType='" & MySqlHelper.EscapeString(cboReturnType.Text) & "';"

        RunSql(strSQL)

        ' Uses the same WHERE clause as the DELETE, so it normally returns no rows but gives the
        ' table schema NewRow needs. The same strSQL is later handed to UpdateDataSet.
        strSQL = "SELECT * FROM AIR_Form_No_61A WHERE AssesseeNo =" & Val(lblAssesseeNo.Text) &
                                 " AND FY = '" & MySqlHelper.EscapeString(lblFY.Text.Replace("-", "_")) & "' AND ReturnType='" & MySqlHelper.EscapeString(cboReturnType.Text) & "';"

        dt = GetTable(strSQL)

        rd = dt.NewRow()

        rd.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        ' FY is stored in the same underscore form used in the WHERE clauses, so later saves and
        ' deletes match this row.
        rd.Item("FY") = lblFY.Text.Replace("-", "_")

        rd.Item("Name") = txtName.Text
        rd.Item("Status") = cboStatus.Text

        rd.Item("FlatNo") = txtFlat.Text
        rd.Item("FloorNo") = txtFloor.Text
        rd.Item("BuildingName") = txtBuilding.Text
        rd.Item("BlockSector") = txtSector.Text
        rd.Item("AddressCIB") = txtAddressCIB.Text
        rd.Item("Road") = txtRoad.Text
        rd.Item("Colony") = txtColony.Text
        rd.Item("City") = txtCity.Text
        rd.Item("District") = cboDistrict.Text
        rd.Item("state") = cboState.Text
        rd.Item("PIN") = txtPin.Text

        ' The transaction count is stored as raw text, but the value goes through Val, so "12abc"
        ' is stored as 12 and blank text as 0.
        rd.Item("NoOfTransaction") = txtTotalTransaction.Text
        rd.Item("ValueOfTransaction") = Val(txtTotalValueOfTrans.Text)

        rd.Item("OriginalRRRNumber") = txtOriginalRRRNumber.Text
        rd.Item("OriginalRRRDate") = mskOriginalRRDate.Text
        rd.Item("PreviousRRRNumber") = txtPreviousRRRNumber.Text
        rd.Item("PreviousRRRDate") = mskPreviousRRRDate.Text
        rd.Item("CITCode") = cboCITCode.Text
        rd.Item("ResponseTypeFlag") = cboSupplementryFiled.Text
        rd.Item("CITLetterDate") = mskCITLetterDate.Text
        rd.Item("CITLetterRefNumber") = txtCITLetterRefNumber.Text

        rd.Item("PRName") = txtPRName.Text
        rd.Item("PRDesignation") = txtDesignation.Text
        rd.Item("PRFatherName") = txtPRFatherName.Text

        ' txtDate fills both DateOfReturn and VerificationDate, and txtPRName below fills
        ' VerificationName as well as PRName.
        rd.Item("DateOfReturn") = txtDate.Text
        rd.Item("VerificationPlace") = txtPlace.Text
        rd.Item("VerificationDate") = txtDate.Text
        rd.Item("VerificationName") = txtPRName.Text
        rd.Item("medium") = cboMedium.Text
        rd.Item("ReturnType") = cboReturnType.Text
        ' Index 0 gives SupplementryNo 0. Any other index, including -1 when nothing is selected,
        ' gives 1.
        If cboReturnType.SelectedIndex = 0 Then
            rd.Item("SupplementryNo") = 0
        Else
            rd.Item("SupplementryNo") = 1
        End If

        ' The row is added only when the SELECT came back empty, which is the normal case after
        ' the DELETE. If a row still matched, the built row would not be added.
        If dt.Rows.Count = 0 Then
            dt.Rows.Add(rd)
        End If

        ' Writes the pending added row, using the same SELECT that produced the table.
        UpdateDataSet(strSQL, dt)

        ' Reached only when every step above succeeded.
        blnForm61AChanged = False

exiterrhandler:
        Exit Sub

errhandler:
        MsgBox("Error at frmForm61A : SaveForm61AInfo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and leaves through the normal exit label.
        Resume exiterrhandler

    End Sub
    ''' <summary>
    ''' Bulk variant. All stored rows for the assessee and return type are loaded once. Grid rows
    ''' with an ID in column 60 edit the matching loaded row, and rows with ID 0 become new rows.
    ''' Pending changes are flushed and the table reloaded after each grid row from the second
    ''' onward, with one last flush after the loop.
    ''' </summary>
    Private Sub SaveTransDetails()

        On Error GoTo errhandler

        DataGateway.CheckDatabaseConnection()
        CheckAIR_Form_61A_Trans_Detail_Table()

        Dim strSQL As String
        Dim dt As New DataTable
        Dim rd As DataRow

        Dim tablename As String
        Dim strFields As String

        Dim i As Integer
        Dim lngID As Long
        Dim lngLastID As Long = 0
        Dim lngPrevLastID As Long

        ' Transaction rows live in a separate table for each financial year, named from the FY
        ' label, so FY A-B uses AIR_Form_61A_Trans_Detail_A_B.
        tablename = "AIR_Form_61A_Trans_Detail_" & lblFY.Text.Replace("-", "_")

        ' An "Original" return selects only the current-transaction columns. Any other return type
        ' also selects the Last* columns, although those are filled only when the type is exactly
        ' "Revised".
        If cboReturnType.Text = "Original" Then
            strFields = "ID,AssesseeNo,SrNo,ReturnType,JointTransPartyCount,RevisionMode,TransactionDetailRecordNo,DateOfTransaction,TPName," &
                          "TPPAN,GovtIndicator,Form61Indicator,TPFlatNo,TPFloorNo,TPBuildName,TPSector,TPRoad,TPCity,TPState,TPDistrict,TPPin," &
                          "ModeOfTrans,TransAmount,TransCode,OffName,OffFlatNo,OffFloorNo,OffBuildName,OffSectorNo,OffRoad,OffCity,OffState,OffDistrict,OffPin"
        Else
            strFields = "ID,AssesseeNo,SrNo,ReturnType,JointTransPartyCount,RevisionMode,TransactionDetailRecordNo,DateOfTransaction,TPName," &
                        "TPPAN,GovtIndicator,Form61Indicator,TPFlatNo,TPFloorNo,TPBuildName,TPSector,TPRoad,TPCity,TPState,TPDistrict,TPPin," &
                        "ModeOfTrans,TransAmount,TransCode,OffName,OffFlatNo,OffFloorNo,OffBuildName,OffSectorNo,OffRoad,OffCity,OffState,OffDistrict,OffPin," &
                        "LastJointTransPartyCount,LastTransactionDetailRecordNo,LastDateOfTransaction,LastTPName," &
                        "LastTPPAN,LastGovtIndicator,LastForm61Indicator,LastTPFlatNo,LastTPFloorNo,LastTPBuildName,LastTPSector,LastTPRoad,LastTPCity,LastTPState,LastTPDistrict,LastTPPin," &
                        "LastModeOfTrans,LastTransAmount,LastTransCode,LastOffName,LastOffFlatNo,LastOffFloorNo,LastOffBuildName,LastOffSectorNo,LastOffRoad,LastOffCity,LastOffState,LastOffDistrict,LastOffPin"
        End If

        ' The filter does not include FY because the table itself is per year.
        strSQL = "Select " & strFields & " From " & tablename & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) &
                                 " And ReturnType='" & MySqlHelper.EscapeString(cboReturnType.Text) & "' Order by ID"
        dt = GetTable(strSQL)

        ' Walks grid rows 0 to NonEmptyRowCount - 1, so grid position i becomes SrNo i + 1.
        For i = 0 To sprTranDetail_Sheet1.NonEmptyRowCount - 1

            lblStatus.Text = "Saving Row No. " & i + 1

            ' Column 60 holds the database ID of the row. An empty or non-numeric cell gives 0,
            ' which marks a new row.
            lngID = Val(sprTranDetail_Sheet1.Cells(i, 60).Value)

            ' Lets the status label repaint. It also lets other queued UI events run in the middle
            ' of the save.
            Application.DoEvents()

            If lngID = 0 Then
                rd = dt.NewRow
            Else
                ' Takes the first loaded row with that ID. If none was loaded, indexing the empty
                ' result raises an error and the save ends in errhandler.
                rd = dt.Select("ID=" & lngID.ToString)(0)
            End If

            ' A Tag of "1" on column 0 marks a grid row to be written. Untagged rows take the Else
            ' branch, where AcceptChanges keeps the loaded row out of the next flush.
            If sprTranDetail_Sheet1.Cells(i, 0).Tag = "1" Then
                rd.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                rd.Item("ReturnType") = cboReturnType.Text
                rd.Item("SrNo") = i + 1

                rd.Item("JointTransPartyCount") = Val(sprTranDetail_Sheet1.Cells(i, 0).Value)      'Col 0
                rd.Item("RevisionMode") = sprTranDetail_Sheet1.Cells(i, 1).Text                    'Col 1
                ' Keeps at most the first 9 characters, then trims them.
                rd.Item("TransactionDetailRecordNo") = Trim(Strings.Left(sprTranDetail_Sheet1.Cells(i, 2).Text, 9)) 'Col 2

                ' Dates that parse are stored as dd/MM/yyyy text. Anything else, including blank
                ' cells, is stored exactly as typed.
                If IsDate(sprTranDetail_Sheet1.Cells(i, 3).Text) = True Then
                    rd.Item("DateOfTransaction") = CDate(sprTranDetail_Sheet1.Cells(i, 3).Text).ToString("dd/MM/yyyy")     'Col 3
                Else
                    rd.Item("DateOfTransaction") = sprTranDetail_Sheet1.Cells(i, 3).Text
                End If


                rd.Item("TPName") = sprTranDetail_Sheet1.Cells(i, 4).Text.Trim                     'Col 4
                rd.Item("TPPAN") = sprTranDetail_Sheet1.Cells(i, 5).Text.Trim                      'Col 5
                rd.Item("GovtIndicator") = sprTranDetail_Sheet1.Cells(i, 6).Text.Trim              'Col 6
                rd.Item("Form61Indicator") = sprTranDetail_Sheet1.Cells(i, 7).Text.Trim            'Col 7
                rd.Item("TPFlatNo") = sprTranDetail_Sheet1.Cells(i, 8).Text.Trim                   'Col 8
                rd.Item("TPFloorNo") = sprTranDetail_Sheet1.Cells(i, 9).Text.Trim                  'Col 9
                ' The building name is trimmed before it is cut to 25 characters. Road and city
                ' are cut to 60 and 30 characters first, so leading spaces count toward their
                ' limits.
                rd.Item("TPBuildName") = Trim(Strings.Left(sprTranDetail_Sheet1.Cells(i, 10).Text.Trim, 25))              'Col 10
                rd.Item("TPSector") = sprTranDetail_Sheet1.Cells(i, 11).Text.Trim                  'Col 11
                rd.Item("TPRoad") = Trim(Strings.Left(sprTranDetail_Sheet1.Cells(i, 12).Text, 60))         'Col 12
                rd.Item("TPCity") = Trim(Strings.Left(sprTranDetail_Sheet1.Cells(i, 13).Text, 30))         'Col 13
                ' State, district and mode are upper-cased so stored values keep one case whatever
                ' was typed.
                rd.Item("TPState") = UCase(sprTranDetail_Sheet1.Cells(i, 14).Text.Trim)            'Col 14
                rd.Item("TPDistrict") = UCase(sprTranDetail_Sheet1.Cells(i, 15).Text.Trim)         'Col 15
                rd.Item("TPPin") = sprTranDetail_Sheet1.Cells(i, 16).Text.Trim                   'Col 16
                rd.Item("ModeOfTrans") = UCase(sprTranDetail_Sheet1.Cells(i, 17).Text.Trim)    'Col 17
                ' Val on the cell value turns blank or non-numeric amounts into 0.
                rd.Item("TransAmount") = Val(sprTranDetail_Sheet1.Cells(i, 18).Value)               'Col 18
                rd.Item("TransCode") = sprTranDetail_Sheet1.Cells(i, 19).Text.Trim                'Col 19

                rd.Item("OffName") = sprTranDetail_Sheet1.Cells(i, 20).Text.Trim                    'Col 20
                rd.Item("OffFlatNo") = sprTranDetail_Sheet1.Cells(i, 21).Text.Trim                   'Col 21
                rd.Item("OffFloorNo") = sprTranDetail_Sheet1.Cells(i, 22).Text.Trim                   'Col 22
                rd.Item("OffBuildName") = sprTranDetail_Sheet1.Cells(i, 23).Text.Trim                   'Col 23
                rd.Item("OffSectorNo") = sprTranDetail_Sheet1.Cells(i, 24).Text.Trim                     'Col 24
                rd.Item("OffRoad") = sprTranDetail_Sheet1.Cells(i, 25).Text.Trim                    'Col 25
                rd.Item("OffCity") = sprTranDetail_Sheet1.Cells(i, 26).Text.Trim                    'Col 26
                rd.Item("OffState") = sprTranDetail_Sheet1.Cells(i, 27).Text.Trim.ToUpper                    'Col 27
                rd.Item("OffDistrict") = sprTranDetail_Sheet1.Cells(i, 28).Text.Trim.ToUpper                    'Col 28
                rd.Item("OffPIN") = sprTranDetail_Sheet1.Cells(i, 29).Text.Trim                     'Col 29

                ' The earlier-filed values come from grid columns 30 to 59, but column 31 is not
                ' read. Unlike the current values, these are trimmed and upper-cased but never
                ' shortened.
                If cboReturnType.Text = "Revised" Then

                    rd.Item("LastJointTransPartyCount") = Val(sprTranDetail_Sheet1.Cells(i, 30).Value)         'Col 30
                    rd.Item("LastTransactionDetailRecordNo") = sprTranDetail_Sheet1.Cells(i, 32).Text

                    If IsDate(sprTranDetail_Sheet1.Cells(i, 33).Text) = True Then
                        rd.Item("LastDateOfTransaction") = CDate(sprTranDetail_Sheet1.Cells(i, 33).Text).ToString("dd/MM/yyyy")
                    Else
                        rd.Item("LastDateOfTransaction") = sprTranDetail_Sheet1.Cells(i, 33).Text
                    End If


                    rd.Item("LastTPName") = sprTranDetail_Sheet1.Cells(i, 34).Text.Trim
                    rd.Item("LastTPPAN") = sprTranDetail_Sheet1.Cells(i, 35).Text.Trim
                    rd.Item("LastGovtIndicator") = sprTranDetail_Sheet1.Cells(i, 36).Text.Trim
                    rd.Item("LastForm61Indicator") = sprTranDetail_Sheet1.Cells(i, 37).Text.Trim
                    rd.Item("LastTPFlatNo") = sprTranDetail_Sheet1.Cells(i, 38).Text.Trim
                    rd.Item("LastTPFloorNo") = sprTranDetail_Sheet1.Cells(i, 39).Text.Trim
                    rd.Item("LastTPBuildName") = sprTranDetail_Sheet1.Cells(i, 40).Text.Trim
                    rd.Item("LastTPSector") = sprTranDetail_Sheet1.Cells(i, 41).Text.Trim
                    rd.Item("LastTPRoad") = sprTranDetail_Sheet1.Cells(i, 42).Text.Trim
                    rd.Item("LastTPCity") = sprTranDetail_Sheet1.Cells(i, 43).Text.Trim
                    rd.Item("LastTPState") = sprTranDetail_Sheet1.Cells(i, 44).Text.Trim.ToUpper
                    rd.Item("LastTPDistrict") = sprTranDetail_Sheet1.Cells(i, 45).Text.Trim.ToUpper
                    rd.Item("LastTPPin") = sprTranDetail_Sheet1.Cells(i, 46).Text.Trim
                    rd.Item("LastModeOfTrans") = sprTranDetail_Sheet1.Cells(i, 47).Text.Trim
                    rd.Item("LastTransAmount") = Val(sprTranDetail_Sheet1.Cells(i, 48).Value)
                    rd.Item("LastTransCode") = sprTranDetail_Sheet1.Cells(i, 49).Text.Trim

                    rd.Item("LastOffName") = sprTranDetail_Sheet1.Cells(i, 50).Text.Trim
                    rd.Item("LastOffFlatNo") = sprTranDetail_Sheet1.Cells(i, 51).Text.Trim
                    rd.Item("LastOffFloorNo") = sprTranDetail_Sheet1.Cells(i, 52).Text.Trim
                    rd.Item("LastOffBuildName") = sprTranDetail_Sheet1.Cells(i, 53).Text.Trim
                    rd.Item("LastOffSectorNo") = sprTranDetail_Sheet1.Cells(i, 54).Text.Trim
                    rd.Item("LastOffRoad") = sprTranDetail_Sheet1.Cells(i, 55).Text.Trim
                    rd.Item("LastOffCity") = sprTranDetail_Sheet1.Cells(i, 56).Text.Trim
                    rd.Item("LastOffState") = sprTranDetail_Sheet1.Cells(i, 57).Text.Trim.ToUpper
                    rd.Item("LastOffDistrict") = sprTranDetail_Sheet1.Cells(i, 58).Text.Trim.ToUpper
                    rd.Item("LastOffPin") = sprTranDetail_Sheet1.Cells(i, 59).Text.Trim

                End If

                ' Existing rows were edited in place inside dt, so only new rows need adding.
                If lngID = 0 Then
                    dt.Rows.Add(rd)
                End If
            Else
                rd.AcceptChanges()
            End If

            ' Int(i + 0.1) equals i (for i = 3 it gives Int(3.1) = 3), so the test below passes on
            ' every pass where i is at least 1. Pass 0 writes nothing, and its changes go out with
            ' pass 1.
            lngLastID = Int(i + 0.1)

            If lngLastID > 0 And lngLastID <> lngPrevLastID Then
                ' Writes all pending changes, then reloads the table so later lookups by ID see
                ' the database state, including newly assigned IDs. AcceptChanges then marks the
                ' reloaded rows unchanged.
                UpdateDataSet(strSQL, dt)
                dt = GetTable(strSQL)
                dt.AcceptChanges()
                lngPrevLastID = lngLastID
            End If


        Next

        lblStatus.Text = "Please wait : Saving all Records in Database"
        Application.DoEvents()

        ' With a single grid row the loop never flushed, so this call is what writes it. With more
        ' rows, the last pass has already flushed and reloaded.
        UpdateDataSet(strSQL, dt)
        Application.DoEvents()

        lblStatus.Text = "Please wait : Loading All Updated Records"
        Application.DoEvents()

        ' Runs only after every write has finished, and the change flag is cleared after it.
        LoadTransDetails()

        blnForm61ATransactionChange = False

exiterrhandler:
        Exit Sub

errhandler:
        ' Rows flushed before the error stay written. The flag stays set, and LoadTransDetails is
        ' not called.
        MsgBox("Error at frmForm61A : SaveTransDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exiterrhandler

    End Sub
    ''' <summary>
    ''' Row-at-a-time variant. Only tagged grid rows are touched. Each one gets its own query by ID,
    ''' is filled from the grid, and is written at once. PANFlag from column 61 is stored too.
    ''' Untagged rows are never read or written.
    ''' </summary>
    Private Sub SaveTransDetailsNew()

        On Error GoTo errhandler

        DataGateway.CheckDatabaseConnection()
        CheckAIR_Form_61A_Trans_Detail_Table()

        Dim strSQL As String
        Dim dt As New DataTable
        Dim rd As DataRow

        Dim tablename As String
        Dim strFields As String

        Dim i As Integer
        Dim lngID As Long
        Dim lngLastID As Long = 0

        tablename = "AIR_Form_61A_Trans_Detail_" & lblFY.Text.Replace("-", "_")

        ' Same column choice as SaveTransDetails, with PANFlag added to both lists.
        If cboReturnType.Text = "Original" Then
            strFields = "ID,AssesseeNo,SrNo,ReturnType,JointTransPartyCount,RevisionMode,TransactionDetailRecordNo,DateOfTransaction,TPName," &
                          "TPPAN,GovtIndicator,Form61Indicator,TPFlatNo,TPFloorNo,TPBuildName,TPSector,TPRoad,TPCity,TPState,TPDistrict,TPPin," &
                          "ModeOfTrans,TransAmount,TransCode,OffName,OffFlatNo,OffFloorNo,OffBuildName,OffSectorNo,OffRoad,OffCity,OffState,OffDistrict,OffPin,PANFlag"
        Else
            strFields = "ID,AssesseeNo,SrNo,ReturnType,JointTransPartyCount,RevisionMode,TransactionDetailRecordNo,DateOfTransaction,TPName," &
                        "TPPAN,GovtIndicator,Form61Indicator,TPFlatNo,TPFloorNo,TPBuildName,TPSector,TPRoad,TPCity,TPState,TPDistrict,TPPin," &
                        "ModeOfTrans,TransAmount,TransCode,OffName,OffFlatNo,OffFloorNo,OffBuildName,OffSectorNo,OffRoad,OffCity,OffState,OffDistrict,OffPin," &
                        "LastJointTransPartyCount,LastTransactionDetailRecordNo,LastDateOfTransaction,LastTPName," &
                        "LastTPPAN,LastGovtIndicator,LastForm61Indicator,LastTPFlatNo,LastTPFloorNo,LastTPBuildName,LastTPSector,LastTPRoad,LastTPCity,LastTPState,LastTPDistrict,LastTPPin," &
                        "LastModeOfTrans,LastTransAmount,LastTransCode,LastOffName,LastOffFlatNo,LastOffFloorNo,LastOffBuildName,LastOffSectorNo,LastOffRoad,LastOffCity,LastOffState,LastOffDistrict,LastOffPin,PANFlag"
        End If

        ' The status label and DoEvents run for every grid row, but database work happens only for
        ' tagged rows.
        For i = 0 To sprTranDetail_Sheet1.NonEmptyRowCount - 1

            Application.DoEvents()

            lblStatus.Text = "Saving Row No. " & i + 1

            If sprTranDetail_Sheet1.Cells(i, 0).Tag = "1" Then

                dt = New DataTable

                ' Column 60 holds the stored ID, and 0 means the row has not been saved yet.
                lngID = Val(sprTranDetail_Sheet1.Cells(i, 60).Value)

                Application.DoEvents()

                If lngID = 0 Then
                    ' Asking for ID -1 returns an empty table with the right columns, as long as
                    ' no stored row has that ID. The new row is built from that schema.
                    strSQL = "Select " & strFields & " From " & tablename & " Where ID =-1"
                    dt = GetTable(strSQL)
                    rd = dt.NewRow
                Else
                    strSQL = "Select " & strFields & " From " & tablename & " Where ID =" & lngID.ToString
                    dt = GetTable(strSQL)
                    ' Takes the single row with this ID. If it no longer exists, Rows(0) raises an
                    ' error and the save stops in errhandler.
                    rd = dt.Rows(0)
                End If

                rd.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                rd.Item("ReturnType") = cboReturnType.Text
                ' SrNo comes from the grid position, even though untagged rows in between are
                ' skipped.
                rd.Item("SrNo") = i + 1

                rd.Item("JointTransPartyCount") = Val(sprTranDetail_Sheet1.Cells(i, 0).Value)      'Col 0
                rd.Item("RevisionMode") = sprTranDetail_Sheet1.Cells(i, 1).Text                    'Col 1
                rd.Item("TransactionDetailRecordNo") = Trim(Strings.Left(sprTranDetail_Sheet1.Cells(i, 2).Text, 9)) 'Col 2

                If IsDate(sprTranDetail_Sheet1.Cells(i, 3).Text) = True Then
                    rd.Item("DateOfTransaction") = CDate(sprTranDetail_Sheet1.Cells(i, 3).Text).ToString("dd/MM/yyyy")     'Col 3
                Else
                    rd.Item("DateOfTransaction") = sprTranDetail_Sheet1.Cells(i, 3).Text
                End If


                rd.Item("TPName") = sprTranDetail_Sheet1.Cells(i, 4).Text.Trim                     'Col 4
                rd.Item("TPPAN") = sprTranDetail_Sheet1.Cells(i, 5).Text.Trim                      'Col 5
                rd.Item("GovtIndicator") = sprTranDetail_Sheet1.Cells(i, 6).Text.Trim              'Col 6
                rd.Item("Form61Indicator") = sprTranDetail_Sheet1.Cells(i, 7).Text.Trim            'Col 7
                rd.Item("TPFlatNo") = sprTranDetail_Sheet1.Cells(i, 8).Text.Trim                   'Col 8
                rd.Item("TPFloorNo") = sprTranDetail_Sheet1.Cells(i, 9).Text.Trim                  'Col 9
                rd.Item("TPBuildName") = Trim(Strings.Left(sprTranDetail_Sheet1.Cells(i, 10).Text.Trim, 25))              'Col 10
                rd.Item("TPSector") = sprTranDetail_Sheet1.Cells(i, 11).Text.Trim                  'Col 11
                rd.Item("TPRoad") = Trim(Strings.Left(sprTranDetail_Sheet1.Cells(i, 12).Text, 60))         'Col 12
                rd.Item("TPCity") = Trim(Strings.Left(sprTranDetail_Sheet1.Cells(i, 13).Text, 30))         'Col 13
                rd.Item("TPState") = UCase(sprTranDetail_Sheet1.Cells(i, 14).Text.Trim)            'Col 14
                rd.Item("TPDistrict") = UCase(sprTranDetail_Sheet1.Cells(i, 15).Text.Trim)         'Col 15
                rd.Item("TPPin") = sprTranDetail_Sheet1.Cells(i, 16).Text.Trim                   'Col 16
                rd.Item("ModeOfTrans") = UCase(sprTranDetail_Sheet1.Cells(i, 17).Text.Trim)    'Col 17
                rd.Item("TransAmount") = Val(sprTranDetail_Sheet1.Cells(i, 18).Value)               'Col 18
                rd.Item("TransCode") = sprTranDetail_Sheet1.Cells(i, 19).Text.Trim                'Col 19

                rd.Item("OffName") = sprTranDetail_Sheet1.Cells(i, 20).Text.Trim                    'Col 20
                rd.Item("OffFlatNo") = sprTranDetail_Sheet1.Cells(i, 21).Text.Trim                   'Col 21
                rd.Item("OffFloorNo") = sprTranDetail_Sheet1.Cells(i, 22).Text.Trim                   'Col 22
                rd.Item("OffBuildName") = sprTranDetail_Sheet1.Cells(i, 23).Text.Trim                   'Col 23
                rd.Item("OffSectorNo") = sprTranDetail_Sheet1.Cells(i, 24).Text.Trim                     'Col 24
                rd.Item("OffRoad") = sprTranDetail_Sheet1.Cells(i, 25).Text.Trim                    'Col 25
                rd.Item("OffCity") = sprTranDetail_Sheet1.Cells(i, 26).Text.Trim                    'Col 26
                rd.Item("OffState") = sprTranDetail_Sheet1.Cells(i, 27).Text.Trim.ToUpper                    'Col 27
                rd.Item("OffDistrict") = sprTranDetail_Sheet1.Cells(i, 28).Text.Trim.ToUpper                    'Col 28
                rd.Item("OffPIN") = sprTranDetail_Sheet1.Cells(i, 29).Text.Trim                     'Col 29

                ' Column 61 holds the PAN flag, and only this saver writes it.
                rd.Item("PANFlag") = sprTranDetail_Sheet1.Cells(i, 61).Text.Trim

                ' The Last* columns are filled only for "Revised", even though every
                ' non-"Original" type selects them.
                If cboReturnType.Text = "Revised" Then

                    rd.Item("LastJointTransPartyCount") = Val(sprTranDetail_Sheet1.Cells(i, 30).Value)         'Col 30
                    rd.Item("LastTransactionDetailRecordNo") = sprTranDetail_Sheet1.Cells(i, 32).Text

                    If IsDate(sprTranDetail_Sheet1.Cells(i, 33).Text) = True Then
                        rd.Item("LastDateOfTransaction") = CDate(sprTranDetail_Sheet1.Cells(i, 33).Text).ToString("dd/MM/yyyy")
                    Else
                        rd.Item("LastDateOfTransaction") = sprTranDetail_Sheet1.Cells(i, 33).Text
                    End If


                    rd.Item("LastTPName") = sprTranDetail_Sheet1.Cells(i, 34).Text.Trim
                    rd.Item("LastTPPAN") = sprTranDetail_Sheet1.Cells(i, 35).Text.Trim
                    rd.Item("LastGovtIndicator") = sprTranDetail_Sheet1.Cells(i, 36).Text.Trim
                    rd.Item("LastForm61Indicator") = sprTranDetail_Sheet1.Cells(i, 37).Text.Trim
                    rd.Item("LastTPFlatNo") = sprTranDetail_Sheet1.Cells(i, 38).Text.Trim
                    rd.Item("LastTPFloorNo") = sprTranDetail_Sheet1.Cells(i, 39).Text.Trim
                    rd.Item("LastTPBuildName") = sprTranDetail_Sheet1.Cells(i, 40).Text.Trim
                    rd.Item("LastTPSector") = sprTranDetail_Sheet1.Cells(i, 41).Text.Trim
                    rd.Item("LastTPRoad") = sprTranDetail_Sheet1.Cells(i, 42).Text.Trim
                    rd.Item("LastTPCity") = sprTranDetail_Sheet1.Cells(i, 43).Text.Trim
                    rd.Item("LastTPState") = sprTranDetail_Sheet1.Cells(i, 44).Text.Trim.ToUpper
                    rd.Item("LastTPDistrict") = sprTranDetail_Sheet1.Cells(i, 45).Text.Trim.ToUpper
                    rd.Item("LastTPPin") = sprTranDetail_Sheet1.Cells(i, 46).Text.Trim
                    rd.Item("LastModeOfTrans") = sprTranDetail_Sheet1.Cells(i, 47).Text.Trim
                    rd.Item("LastTransAmount") = Val(sprTranDetail_Sheet1.Cells(i, 48).Value)
                    rd.Item("LastTransCode") = sprTranDetail_Sheet1.Cells(i, 49).Text.Trim

                    rd.Item("LastOffName") = sprTranDetail_Sheet1.Cells(i, 50).Text.Trim
                    rd.Item("LastOffFlatNo") = sprTranDetail_Sheet1.Cells(i, 51).Text.Trim
                    rd.Item("LastOffFloorNo") = sprTranDetail_Sheet1.Cells(i, 52).Text.Trim
                    rd.Item("LastOffBuildName") = sprTranDetail_Sheet1.Cells(i, 53).Text.Trim
                    rd.Item("LastOffSectorNo") = sprTranDetail_Sheet1.Cells(i, 54).Text.Trim
                    rd.Item("LastOffRoad") = sprTranDetail_Sheet1.Cells(i, 55).Text.Trim
                    rd.Item("LastOffCity") = sprTranDetail_Sheet1.Cells(i, 56).Text.Trim
                    rd.Item("LastOffState") = sprTranDetail_Sheet1.Cells(i, 57).Text.Trim.ToUpper
                    rd.Item("LastOffDistrict") = sprTranDetail_Sheet1.Cells(i, 58).Text.Trim.ToUpper
                    rd.Item("LastOffPin") = sprTranDetail_Sheet1.Cells(i, 59).Text.Trim

                End If

                If lngID = 0 Then
                    dt.Rows.Add(rd)
                End If

                ' Each tagged row is written on its own with the query that loaded it. The table
                ' is replaced on the next tagged row, so AcceptChanges only marks the written row
                ' as saved locally.
                UpdateDataSet(strSQL, dt)
                dt.AcceptChanges()

            End If

        Next

        Application.DoEvents()

        lblStatus.Text = "Please wait : Loading All Updated Records"
        Application.DoEvents()

        ' No final flush is needed here, because every tagged row was written inside the loop.
        LoadTransDetails()

        blnForm61ATransactionChange = False

exiterrhandler:
        Exit Sub

errhandler:
        ' An error stops the loop. Rows already written stay in the database, and
        ' blnForm61ATransactionChange stays set.
        MsgBox("Error at frmForm61A : SaveTransDetailsNew " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exiterrhandler

    End Sub


End Class
