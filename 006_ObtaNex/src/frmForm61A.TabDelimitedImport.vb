' Imports an AIR transaction tab-delimited text file into the Form 61A transaction detail table
' for the assessee and return type shown on the form, after first deleting that assessee's
' existing rows of the same return type. ImportTabDelimitedFileNew reads the file line by line and
' skips the first three lines. It splits each remaining non-blank line on tabs and maps fixed
' field positions into a DataTable row, translating revision mode, payment mode, state, district
' and transaction codes on the way. Buffered rows are written in batches of 5000 through
' SqlBulkCopy, or through a MySqlDataAdapter when blnIsMySql is set, and the remainder is written
' after the loop. cboReturnType selects the column set and must stay fixed for the whole run;
' LoadTransDetails is called once every row has been written.
Imports System.IO
Imports System.Data.SqlClient

Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs entirely on the UI thread, and Application.DoEvents lets the status label repaint
    ''' between rows. Any runtime error jumps to ERS, which shows Err.Description and resumes at EH,
    ''' so the combo and cursor are restored on both success and failure. An error does not undo the
    ''' earlier delete or batches already written, so the table can hold a partial import
    ''' afterwards.
    ''' </summary>
    Private Sub ImportTabDelimitedFileNew()
        On Error GoTo ERS
        Dim OpenFD As New OpenFileDialog
        Dim impDataTbl As String
        Dim strFolNameNew As String
        Dim cmdText As String
        Dim intCountfile As Integer = 0
        Dim intLine As Long = 0
        Dim strData As String
        ' Split replaces this array, so after each split its length equals the number of fields on
        ' the line. Reading a position past that count raises an error that ends the import
        ' through ERS, for example a 20-field line failing at field 20.
        Dim strArray(100) As String
        ' Columns are created on the first data line and survive dt.Clear, so they are built once
        ' per import. Columns added by name alone are String columns, so numeric results such as
        ' Val values are stored as text and converted by the destination when written.
        Dim dt As New DataTable
        ' Saved so EH can return the combo to whatever state it had before, rather than forcing it
        ' enabled.
        Dim blnReturnTypeEnabled As Boolean = cboReturnType.Enabled
        Cursor = Cursors.WaitCursor
        ' The filter shows only .txt files, but whatever FileName the dialog leaves is the one
        ' opened further down.
        OpenFD.Filter = "AIR Transaction Tab Delimited Files (*.txt)| *.txt"
        OpenFD.FilterIndex = 1
        OpenFD.ShowDialog()
        strFolNameNew = OpenFD.FileName
        ' Declining returns here before cboReturnType is disabled and before any database work, so
        ' only the cursor needs resetting.
        If MsgBox("This will clear the Transaction Table and Fill from the File you are importing." & vbCrLf & _
                  "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "TaxPro e-TDS") = MsgBoxResult.No Then
            Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        ' The table name carries the lblFY text with hyphens turned into underscores; a label
        ' reading A-B gives AIR_Form_61A_Trans_Detail_A_B. The same name is used for the delete,
        ' the bulk copy destination and the MySQL select, so all three act on one table.
        impDataTbl = "AIR_Form_61A_Trans_Detail_" & lblFY.Text.Replace("-", "_")
        ' Both checks run before the delete and before any write to impDataTbl, so they come ahead
        ' of every statement that touches the table.
        CheckAIR_Form_61A_Trans_Detail_Table()
        DataGateway.CheckDatabaseConnection()
        intLine = 0
        ' cboReturnType.Text decides the column set, which prior-record fields are filled and
        ' which mappings each flush adds. Disabling it keeps that value fixed while DoEvents lets
        ' the user interact with the form mid-import.
        cboReturnType.Enabled = False
        Using sctr As StreamReader = File.OpenText(OpenFD.FileName)
            strData = sctr.ReadLine
            ' intLine is still 0 here, so the delete runs exactly once, before any row is read. It
            ' removes only rows matching this assessee number and return type, with single quotes
            ' in the return type doubled for the SQL literal; Val turns a non-numeric assessee
            ' label into 0.
            If intLine = 0 Then
                cmdText = "Delete from " & impDataTbl & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ReturnType ='" & cboReturnType.Text.Replace("'", "''") & "'"
                Connect.RunSql(cmdText)
            End If
            ' ReadLine returns Nothing at end of file, which ends the loop; a file with only
            ' header lines still has its delete performed.
            Do Until strData Is Nothing
                ' Blank or whitespace-only lines after the header are skipped but still advance
                ' intLine, so SrNo keeps a gap where each one appeared; a blank line at index 4
                ' makes the record at index 5 SrNo 3 instead of 2.
                If intLine >= 3 AndAlso strData.Trim.Length > 0 Then

                    strArray = Split(strData, vbTab)
                    If strArray.Length > 0 Then
                        ' Original builds 33 columns for the current record; every other return
                        ' type adds 29 Last columns for the prior record, 62 in all. Each name
                        ' must also exist in the destination table, because every flush maps each
                        ' column to a destination column of the same name.
                        If dt.Columns.Count = 0 Then
                            If cboReturnType.Text = "Original" Then
                                dt.Columns.Add("AssesseeNo")
                                dt.Columns.Add("SrNo")
                                dt.Columns.Add("ReturnType")
                                dt.Columns.Add("JointTransPartyCount")
                                dt.Columns.Add("RevisionMode")
                                dt.Columns.Add("TransactionDetailRecordNo")
                                dt.Columns.Add("DateOfTransaction")
                                dt.Columns.Add("TPName")
                                dt.Columns.Add("TPPAN")
                                dt.Columns.Add("GovtIndicator")
                                dt.Columns.Add("Form61Indicator")
                                dt.Columns.Add("TPFlatNo")
                                dt.Columns.Add("TPFloorNo")
                                dt.Columns.Add("TPBuildName")
                                dt.Columns.Add("TPSector")
                                dt.Columns.Add("TPRoad")
                                dt.Columns.Add("TPCity")
                                dt.Columns.Add("TPState")
                                dt.Columns.Add("TPDistrict")
                                dt.Columns.Add("TPPin")
                                dt.Columns.Add("ModeOfTrans")
                                dt.Columns.Add("TransAmount")
                                dt.Columns.Add("TransCode")

                                dt.Columns.Add("OffName")
                                dt.Columns.Add("OffFlatNo")
                                dt.Columns.Add("OffFloorNo")
                                dt.Columns.Add("OffBuildName")
                                dt.Columns.Add("OffSectorNo")
                                dt.Columns.Add("OffRoad")
                                dt.Columns.Add("OffCity")
                                dt.Columns.Add("OffState")
                                dt.Columns.Add("OffDistrict")
                                dt.Columns.Add("OffPin")

                            Else
                                dt.Columns.Add("AssesseeNo")
                                dt.Columns.Add("SrNo")
                                dt.Columns.Add("ReturnType")
                                dt.Columns.Add("JointTransPartyCount")
                                dt.Columns.Add("RevisionMode")
                                dt.Columns.Add("TransactionDetailRecordNo")
                                dt.Columns.Add("DateOfTransaction")
                                dt.Columns.Add("TPName")
                                dt.Columns.Add("TPPAN")
                                dt.Columns.Add("GovtIndicator")
                                dt.Columns.Add("Form61Indicator")
                                dt.Columns.Add("TPFlatNo")
                                dt.Columns.Add("TPFloorNo")
                                dt.Columns.Add("TPBuildName")
                                dt.Columns.Add("TPSector")
                                dt.Columns.Add("TPRoad")
                                dt.Columns.Add("TPCity")
                                dt.Columns.Add("TPState")
                                dt.Columns.Add("TPDistrict")
                                dt.Columns.Add("TPPin")
                                dt.Columns.Add("ModeOfTrans")
                                dt.Columns.Add("TransAmount")
                                dt.Columns.Add("TransCode")

                                dt.Columns.Add("OffName")
                                dt.Columns.Add("OffFlatNo")
                                dt.Columns.Add("OffFloorNo")
                                dt.Columns.Add("OffBuildName")
                                dt.Columns.Add("OffSectorNo")
                                dt.Columns.Add("OffRoad")
                                dt.Columns.Add("OffCity")
                                dt.Columns.Add("OffState")
                                dt.Columns.Add("OffDistrict")
                                dt.Columns.Add("OffPin")


                                ' These prior-record columns exist for every non-Original return
                                ' type but are filled only when the text is exactly Revised; for
                                ' any other text they stay empty in each row.
                                dt.Columns.Add("LastJointTransPartyCount")
                                dt.Columns.Add("LastTransactionDetailRecordNo")
                                dt.Columns.Add("LastDateOfTransaction")
                                dt.Columns.Add("LastTPName")
                                dt.Columns.Add("LastTPPAN")
                                dt.Columns.Add("LastGovtIndicator")
                                dt.Columns.Add("LastForm61Indicator")
                                dt.Columns.Add("LastTPFlatNo")
                                dt.Columns.Add("LastTPFloorNo")
                                dt.Columns.Add("LastTPBuildName")
                                dt.Columns.Add("LastTPSector")
                                dt.Columns.Add("LastTPRoad")
                                dt.Columns.Add("LastTPCity")
                                dt.Columns.Add("LastTPState")
                                dt.Columns.Add("LastTPDistrict")
                                dt.Columns.Add("LastTPPin")
                                dt.Columns.Add("LastModeOfTrans")
                                dt.Columns.Add("LastTransAmount")
                                dt.Columns.Add("LastTransCode")

                                dt.Columns.Add("LastOffName")
                                dt.Columns.Add("LastOffFlatNo")
                                dt.Columns.Add("LastOffFloorNo")
                                dt.Columns.Add("LastOffBuildName")
                                dt.Columns.Add("LastOffSectorNo")
                                dt.Columns.Add("LastOffRoad")
                                dt.Columns.Add("LastOffCity")
                                dt.Columns.Add("LastOffState")
                                dt.Columns.Add("LastOffDistrict")
                                dt.Columns.Add("LastOffPin")

                            End If
                        End If

                    End If
                    ' intCountfile counts rows buffered since the last flush and drives the
                    ' 5000-row batch check after the row is added.
                    intCountfile = intCountfile + 1
                    Application.DoEvents()
                    ' NewRow gives the row the current column set. AssesseeNo and ReturnType come
                    ' from the form, not the file, so every imported row belongs to the selected
                    ' assessee and return type whatever the file contains.
                    Dim newRow As DataRow = dt.NewRow
                    lblStatus.Text = "Importing Transaction Rec. No." & (intLine - 2).ToString
                    Application.DoEvents()
                    newRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                    newRow("ReturnType") = cboReturnType.Text
                    ' SrNo is the line index minus 2, so the first data line (index 3) gets SrNo
                    ' 1; the status label above shows the same number.
                    newRow("SrNo") = intLine - 2
                    ' Positions 0 to 29 describe the current record in fixed order. Val reads a
                    ' leading number and gives 0 for text that starts non-numeric, so "2 parties"
                    ' stores 2 and "two" stores 0.
                    newRow("JointTransPartyCount") = Val(strArray(0).ToString.Trim)
                    ' Only the first character of the trimmed field is tested and it is not
                    ' upper-cased, so "Update" stores Update while "update" stores an empty mode.
                    Select Case Strings.Left(strArray(1).ToString.Trim, 1)
                        Case "U"
                            newRow("RevisionMode") = "Update"
                        Case "D"
                            newRow("RevisionMode") = "Delete"
                        Case "A"
                            newRow("RevisionMode") = "Add"
                        Case Else
                            newRow("RevisionMode") = ""
                    End Select
                    newRow("TransactionDetailRecordNo") = strArray(2).ToString.Trim
                    ' IsDate and CDate parse by the current culture's rules; a parsed date is
                    ' stored as day/month/year text, and text that does not parse is stored
                    ' unchanged.
                    If IsDate(strArray(3).ToString.Trim) Then
                        newRow("DateOfTransaction") = CDate(strArray(3).ToString.Trim).ToString("dd/MM/yyyy")
                    Else
                        newRow("DateOfTransaction") = strArray(3).ToString.Trim
                    End If

                    newRow("TPName") = strArray(4).ToString.Trim
                    ' PAN is upper-cased. Building name, road and city are cut to 25, 60 and 30
                    ' characters; the other current-record fields keep their full length.
                    newRow("TPPAN") = strArray(5).ToString.Trim.ToUpper
                    newRow("GovtIndicator") = strArray(6).ToString.Trim
                    newRow("Form61Indicator") = strArray(7).ToString.Trim
                    newRow("TPFlatNo") = strArray(8).ToString.Trim
                    newRow("TPFloorNo") = strArray(9).ToString.Trim
                    newRow("TPBuildName") = Trim(Strings.Left(strArray(10).ToString.Trim, 25))
                    newRow("TPSector") = strArray(11).ToString.Trim
                    newRow("TPRoad") = Trim(Strings.Left(strArray(12).ToString.Trim, 60))
                    newRow("TPCity") = Trim(Strings.Left(strArray(13).ToString.Trim, 30))
                    ' A numeric state field is padded to two digits and matched against StateCode
                    ' in dtCode, so 7 becomes 07 and stores that row's StateName upper-cased. A
                    ' numeric code with no match stores empty, and non-numeric text is stored
                    ' upper-cased as given. The Select runs twice, once to test for a match and
                    ' once to fetch it.
                    If IsNumeric(strArray(14).ToString.Trim) Then
                        If dtCode.Select("StateCode='" & Format(Val(strArray(14).ToString.Trim), "00") & "'").Length > 0 Then
                            newRow("TPState") = dtCode.Select("StateCode='" & Format(Val(strArray(14).ToString.Trim), "00") & "'")(0).Item("StateName").ToString.ToUpper
                        Else
                            newRow("TPState") = ""
                        End If
                    Else
                        newRow("TPState") = UCase(strArray(14).ToString.Trim)
                    End If
                    ' District follows the same rule with six-digit padding, so 123 becomes 000123
                    ' and is matched against DistrictCode to fetch DistrictName.
                    If IsNumeric(strArray(15).ToString.Trim) Then
                        If dtCode.Select("DistrictCode='" & Format(Val(strArray(15).ToString.Trim), "000000") & "'").Length > 0 Then
                            newRow("TPDistrict") = dtCode.Select("DistrictCode='" & Format(Val(strArray(15).ToString.Trim), "000000") & "'")(0).Item("DistrictName").ToString.ToUpper
                        Else
                            newRow("TPDistrict") = ""
                        End If
                    Else
                        newRow("TPDistrict") = UCase(strArray(15).ToString.Trim)
                    End If
                    newRow("TPPin") = strArray(16).ToString.Trim
                    ' The mode comes from the upper-cased first letter, so "cash" and "C" both
                    ' store CASH. Q gives CHEQUE, R gives CREDIT CARD, D gives DEMAND DRAFT and O
                    ' gives OTHERS; any other letter or an empty field stores empty.
                    Select Case Strings.Left(UCase(strArray(17).ToString.Trim), 1)
                        Case "C"
                            newRow("ModeOfTrans") = "CASH"
                        Case "Q"
                            newRow("ModeOfTrans") = "CHEQUE"
                        Case "R"
                            newRow("ModeOfTrans") = "CREDIT CARD"
                        Case "D"
                            newRow("ModeOfTrans") = "DEMAND DRAFT"
                        Case "O"
                            newRow("ModeOfTrans") = "OTHERS"
                        Case Else
                            newRow("ModeOfTrans") = ""
                    End Select
                    ' Val stops at the first character it cannot read as part of a number, so an
                    ' amount written as 1,50,000 is stored as 1 and 150000 as 150000.
                    newRow("TransAmount") = Val(strArray(18).ToString.Trim)

                    ' The trimmed text must match exactly: 001 and 1 are both accepted, but 01 or
                    ' 0001 fall to Case Else and store empty. The stored value is the full
                    ' description, not the bare code.
                    Select Case strArray(19).ToString.Trim
                        Case "001", "1"
                            newRow("TransCode") = "001-Cash deposits aggregating to ten lakh rupees or more in a year in any saving account of a person maintained in a banking company."
                        Case "002", "2"
                            newRow("TransCode") = "002-Payment made by any person against bills raised in respect of a credit card aggregating to two lakh rupees or more in a year."
                        Case "003", "3"
                            newRow("TransCode") = "003-Receipt from any person of an amount of two lakh rupees or more for purchase of units of a Mutual Fund"

                        Case "004", "4"
                            newRow("TransCode") = "004-Receipt from any person of an amount of five lakh rupees or more for acquiring bonds or debentures issued by a company or institution."
                        Case "005", "5"
                            newRow("TransCode") = "005-Receipt from any person of an amount of one lakh rupees or more for acquiring shares issued by a company."
                        Case "006", "6"
                            newRow("TransCode") = "006-Purchase by any person of immovable property valued at thirty lakh rupees or more."
                        Case "007", "7"
                            newRow("TransCode") = "007-Sale by any person of immovable property valued at thirty lakh rupees or more."
                        Case "008", "8"
                            newRow("TransCode") = "008-Receipt from any person of an amount of five lakh rupees or more in a year for investment in bonds issued by reserve Bank of India."
                        Case Else
                            newRow("TransCode") = ""
                    End Select

                    ' Positions 20 to 29 hold the second address block. Only OffCity is cut, to 25
                    ' characters, and state and district use the same dtCode lookups as the first
                    ' block.
                    newRow("OffName") = strArray(20).ToString.Trim
                    newRow("OffFlatNo") = strArray(21).ToString.Trim
                    newRow("OffFloorNo") = strArray(22).ToString.Trim
                    newRow("OffBuildName") = strArray(23).ToString.Trim
                    newRow("OffSectorNo") = strArray(24).ToString.Trim
                    newRow("OffRoad") = strArray(25).ToString.Trim
                    newRow("OffCity") = Strings.Left(strArray(26).ToString.Trim, 25)
                    If IsNumeric(strArray(27).ToString.Trim) Then
                        If dtCode.Select("StateCode='" & Format(Val(strArray(27).ToString.Trim), "00") & "'").Length > 0 Then
                            newRow("OffState") = dtCode.Select("StateCode='" & Format(Val(strArray(27).ToString.Trim), "00") & "'")(0).Item("StateName").ToString.ToUpper
                        Else
                            newRow("OffState") = ""
                        End If
                    Else
                        newRow("OffState") = UCase(strArray(27).ToString.Trim)
                    End If
                    If IsNumeric(strArray(28).ToString.Trim) Then
                        If dtCode.Select("DistrictCode='" & Format(Val(strArray(28).ToString.Trim), "000000") & "'").Length > 0 Then
                            newRow("OffDistrict") = dtCode.Select("DistrictCode='" & Format(Val(strArray(28).ToString.Trim), "000000") & "'")(0).Item("DistrictName").ToString.ToUpper
                        Else
                            newRow("OffDistrict") = ""
                        End If
                    Else
                        newRow("OffDistrict") = UCase(strArray(28).ToString.Trim)
                    End If
                    ' OffPIN reaches the OffPin column because DataRow lookup by name falls back
                    ' to a case-insensitive match.
                    newRow("OffPIN") = strArray(29).ToString.Trim
                    ' Prior-record fields are read only for Revised: position 30 for the party
                    ' count and positions 32 to 59 for the rest. They use the same conversions as
                    ' the current record, except that no field is truncated and LastTPPAN is not
                    ' upper-cased. A Revised line therefore needs at least 60 tab-separated
                    ' fields.
                    If cboReturnType.Text = "Revised" Then
                        newRow("LastJointTransPartyCount") = Val(strArray(30).ToString.Trim)
                        newRow("LastTransactionDetailRecordNo") = strArray(32).ToString.Trim
                        If IsDate(strArray(33).ToString.Trim) Then
                            newRow("LastDateOfTransaction") = CDate(strArray(33).ToString.Trim).ToString("dd/MM/yyyy")
                        Else
                            newRow("LastDateOfTransaction") = strArray(33).ToString.Trim
                        End If
                        newRow("LastTPName") = strArray(34).ToString.Trim
                        newRow("LastTPPAN") = strArray(35).ToString.Trim
                        newRow("LastGovtIndicator") = strArray(36).ToString.Trim
                        newRow("LastForm61Indicator") = strArray(37).ToString.Trim
                        newRow("LastTPFlatNo") = strArray(38).ToString.Trim
                        newRow("LastTPFloorNo") = strArray(39).ToString.Trim
                        newRow("LastTPBuildName") = strArray(40).ToString.Trim
                        newRow("LastTPSector") = strArray(41).ToString.Trim
                        newRow("LastTPRoad") = strArray(42).ToString.Trim
                        newRow("LastTPCity") = strArray(43).ToString.Trim
                        If IsNumeric(strArray(44).ToString.Trim) Then
                            If dtCode.Select("StateCode='" & Format(Val(strArray(44).ToString.Trim), "00") & "'").Length > 0 Then
                                newRow("LastTPState") = dtCode.Select("StateCode='" & Format(Val(strArray(44).ToString.Trim), "00") & "'")(0).Item("StateName").ToString.ToUpper
                            Else
                                newRow("LastTPState") = ""
                            End If
                        Else
                            newRow("LastTPState") = UCase(strArray(44).ToString.Trim)
                        End If
                        If IsNumeric(strArray(45).ToString.Trim) Then
                            If dtCode.Select("DistrictCode='" & Format(Val(strArray(45).ToString.Trim), "000000") & "'").Length > 0 Then
                                newRow("LastTPDistrict") = dtCode.Select("DistrictCode='" & Format(Val(strArray(45).ToString.Trim), "000000") & "'")(0).Item("DistrictName").ToString.ToUpper
                            Else
                                newRow("LastTPDistrict") = ""
                            End If
                        Else
                            newRow("LastTPDistrict") = UCase(strArray(45).ToString.Trim)
                        End If
                        newRow("LastTPPin") = strArray(46).ToString.Trim
                        ' Same letter mapping as the current record's mode, applied to position
                        ' 47.
                        Select Case Strings.Left(UCase(strArray(47).ToString.Trim), 1)
                            Case "C"
                                newRow("LastModeOfTrans") = "CASH"
                            Case "Q"
                                newRow("LastModeOfTrans") = "CHEQUE"
                            Case "R"
                                newRow("LastModeOfTrans") = "CREDIT CARD"
                            Case "D"
                                newRow("LastModeOfTrans") = "DEMAND DRAFT"
                            Case "O"
                                newRow("LastModeOfTrans") = "OTHERS"
                            Case Else
                                newRow("LastModeOfTrans") = ""
                        End Select
                        newRow("LastTransAmount") = Val(strArray(48).ToString.Trim)
                        ' Same exact-match rule as the current code, so 1 and 001 are accepted but
                        ' 01 stores empty.
                        Select Case strArray(49).ToString.Trim
                            Case "001", "1"
                                newRow("LastTransCode") = "001-Cash deposits aggregating to ten lakh rupees or more in a year in any saving account of a person maintained in a banking company."
                            Case "002", "2"
                                newRow("LastTransCode") = "002-Payment made by any person against bills raised in respect of a credit card aggregating to two lakh rupees or more in a year."
                            Case "003", "3"
                                newRow("LastTransCode") = "003-Receipt from any person of an amount of two lakh rupees or more for purchase of units of a Mutual Fund"

                            Case "004", "4"
                                newRow("LastTransCode") = "004-Receipt from any person of an amount of five lakh rupees or more for acquiring bonds or debentures issued by a company or institution."
                            Case "005", "5"
                                newRow("LastTransCode") = "005-Receipt from any person of an amount of one lakh rupees or more for acquiring shares issued by a company."
                            Case "006", "6"
                                newRow("LastTransCode") = "006-Purchase by any person of immovable property valued at thirty lakh rupees or more."
                            Case "007", "7"
                                newRow("LastTransCode") = "007-Sale by any person of immovable property valued at thirty lakh rupees or more."
                            Case "008", "8"
                                newRow("LastTransCode") = "008-Receipt from any person of an amount of five lakh rupees or more in a year for investment in bonds issued by reserve Bank of India."
                            Case Else
                                newRow("LastTransCode") = ""
                        End Select

                        newRow("LastOffName") = strArray(50).ToString.Trim
                        newRow("LastOffFlatNo") = strArray(51).ToString.Trim
                        newRow("LastOffFloorNo") = strArray(52).ToString.Trim
                        newRow("LastOffBuildName") = strArray(53).ToString.Trim
                        newRow("LastOffSectorNo") = strArray(54).ToString.Trim
                        newRow("LastOffRoad") = strArray(55).ToString.Trim
                        newRow("LastOffCity") = strArray(56).ToString.Trim
                        ' Same padded dtCode lookups as above, applied to positions 57 and 58.
                        If IsNumeric(strArray(57).ToString.Trim) Then
                            If dtCode.Select("StateCode='" & Format(Val(strArray(57).ToString.Trim), "00") & "'").Length > 0 Then
                                newRow("LastOffState") = dtCode.Select("StateCode='" & Format(Val(strArray(57).ToString.Trim), "00") & "'")(0).Item("StateName").ToString.ToUpper
                            Else
                                newRow("LastOffState") = ""
                            End If
                        Else
                            newRow("LastOffState") = UCase(strArray(57).ToString.Trim)
                        End If
                        If IsNumeric(strArray(58).ToString.Trim) Then
                            If dtCode.Select("DistrictCode='" & Format(Val(strArray(58).ToString.Trim), "000000") & "'").Length > 0 Then
                                newRow("LastOffDistrict") = dtCode.Select("DistrictCode='" & Format(Val(strArray(58).ToString.Trim), "000000") & "'")(0).Item("DistrictName").ToString.ToUpper
                            Else
                                newRow("LastOffDistrict") = ""
                            End If
                        Else
                            newRow("LastOffDistrict") = UCase(strArray(58).ToString.Trim)
                        End If
                        newRow("LastOffPin") = strArray(59).ToString.Trim

                    End If

                    ' Rows added this way are in Added state, which is the state both writers pick
                    ' up at the next flush.
                    dt.Rows.Add(newRow)
                End If

                ' intLine advances for every line, whether header, blank or data, and the next
                ' line is read before the batch check, so a flush runs while the reader is still
                ' open.
                intLine = intLine + 1
                strData = sctr.ReadLine
                ' Flushing every 5000 rows keeps the DataTable from holding the whole file; 12000
                ' data lines give flushes after rows 5000 and 10000, and the last 2000 are written
                ' after the loop.
                If intCountfile = 5000 Then
                    ' blnIsMySql chooses the writer; both target impDataTbl and both act only on
                    ' rows in Added state.
                    If blnIsMySql Then
                        ' MySQL has no SqlBulkCopy: the buffered rows are inserted through an adapter on the
                        ' same columns of the same table.
                        Dim adpMy As New MySql.Data.MySqlClient.MySqlDataAdapter("Select " & String.Join(",", dt.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)) & " From " & impDataTbl & " Where ID=-1", cnTPTDSMySql)
                        ' The command builder generates the insert statement from the adapter's
                        ' select, and Update then issues one insert for each Added row in dt.
                        Dim cbMy As New MySql.Data.MySqlClient.MySqlCommandBuilder(adpMy)
                        adpMy.Update(dt)
                    Else
                    ' Every mapping pairs a dt column with a same-named destination column, so
                    ' destination columns not listed, such as the ID used by the MySQL query,
                    ' receive no value from the copy.
                    Using sqlBulkCopy As SqlBulkCopy = New SqlBulkCopy(cnTPTDS)
                        ' The mapping set follows the same Original versus other-type split as the
                        ' columns; a mapping that names a column missing from dt makes
                        ' WriteToServer fail.
                        If cboReturnType.Text = "Original" Then
                            sqlBulkCopy.ColumnMappings.Add("AssesseeNo", "AssesseeNo")
                            sqlBulkCopy.ColumnMappings.Add("SrNo", "SrNo")
                            sqlBulkCopy.ColumnMappings.Add("ReturnType", "ReturnType")
                            sqlBulkCopy.ColumnMappings.Add("JointTransPartyCount", "JointTransPartyCount")
                            sqlBulkCopy.ColumnMappings.Add("RevisionMode", "RevisionMode")
                            sqlBulkCopy.ColumnMappings.Add("TransactionDetailRecordNo", "TransactionDetailRecordNo")
                            sqlBulkCopy.ColumnMappings.Add("DateOfTransaction", "DateOfTransaction")
                            sqlBulkCopy.ColumnMappings.Add("TPName", "TPName")
                            sqlBulkCopy.ColumnMappings.Add("TPPAN", "TPPAN")
                            sqlBulkCopy.ColumnMappings.Add("GovtIndicator", "GovtIndicator")
                            sqlBulkCopy.ColumnMappings.Add("Form61Indicator", "Form61Indicator")
                            sqlBulkCopy.ColumnMappings.Add("TPFlatNo", "TPFlatNo")
                            sqlBulkCopy.ColumnMappings.Add("TPFloorNo", "TPFloorNo")
                            sqlBulkCopy.ColumnMappings.Add("TPBuildName", "TPBuildName")
                            sqlBulkCopy.ColumnMappings.Add("TPSector", "TPSector")
                            sqlBulkCopy.ColumnMappings.Add("TPRoad", "TPRoad")
                            sqlBulkCopy.ColumnMappings.Add("TPCity", "TPCity")
                            sqlBulkCopy.ColumnMappings.Add("TPState", "TPState")
                            sqlBulkCopy.ColumnMappings.Add("TPDistrict", "TPDistrict")
                            sqlBulkCopy.ColumnMappings.Add("TPPin", "TPPin")
                            sqlBulkCopy.ColumnMappings.Add("ModeOfTrans", "ModeOfTrans")
                            sqlBulkCopy.ColumnMappings.Add("TransAmount", "TransAmount")
                            sqlBulkCopy.ColumnMappings.Add("TransCode", "TransCode")

                            sqlBulkCopy.ColumnMappings.Add("OffName", "OffName")
                            sqlBulkCopy.ColumnMappings.Add("OffFlatNo", "OffFlatNo")
                            sqlBulkCopy.ColumnMappings.Add("OffFloorNo", "OffFloorNo")
                            sqlBulkCopy.ColumnMappings.Add("OffBuildName", "OffBuildName")
                            sqlBulkCopy.ColumnMappings.Add("OffSectorNo", "OffSectorNo")
                            sqlBulkCopy.ColumnMappings.Add("OffRoad", "OffRoad")
                            sqlBulkCopy.ColumnMappings.Add("OffCity", "OffCity")
                            sqlBulkCopy.ColumnMappings.Add("OffState", "OffState")
                            sqlBulkCopy.ColumnMappings.Add("OffDistrict", "OffDistrict")
                            sqlBulkCopy.ColumnMappings.Add("OffPin", "OffPin")
                        Else
                            sqlBulkCopy.ColumnMappings.Add("AssesseeNo", "AssesseeNo")
                            sqlBulkCopy.ColumnMappings.Add("SrNo", "SrNo")
                            sqlBulkCopy.ColumnMappings.Add("ReturnType", "ReturnType")
                            sqlBulkCopy.ColumnMappings.Add("JointTransPartyCount", "JointTransPartyCount")
                            sqlBulkCopy.ColumnMappings.Add("RevisionMode", "RevisionMode")
                            sqlBulkCopy.ColumnMappings.Add("TransactionDetailRecordNo", "TransactionDetailRecordNo")
                            sqlBulkCopy.ColumnMappings.Add("DateOfTransaction", "DateOfTransaction")
                            sqlBulkCopy.ColumnMappings.Add("TPName", "TPName")
                            sqlBulkCopy.ColumnMappings.Add("TPPAN", "TPPAN")
                            sqlBulkCopy.ColumnMappings.Add("GovtIndicator", "GovtIndicator")
                            sqlBulkCopy.ColumnMappings.Add("Form61Indicator", "Form61Indicator")
                            sqlBulkCopy.ColumnMappings.Add("TPFlatNo", "TPFlatNo")
                            sqlBulkCopy.ColumnMappings.Add("TPFloorNo", "TPFloorNo")
                            sqlBulkCopy.ColumnMappings.Add("TPBuildName", "TPBuildName")
                            sqlBulkCopy.ColumnMappings.Add("TPSector", "TPSector")
                            sqlBulkCopy.ColumnMappings.Add("TPRoad", "TPRoad")
                            sqlBulkCopy.ColumnMappings.Add("TPCity", "TPCity")
                            sqlBulkCopy.ColumnMappings.Add("TPState", "TPState")
                            sqlBulkCopy.ColumnMappings.Add("TPDistrict", "TPDistrict")
                            sqlBulkCopy.ColumnMappings.Add("TPPin", "TPPin")
                            sqlBulkCopy.ColumnMappings.Add("ModeOfTrans", "ModeOfTrans")
                            sqlBulkCopy.ColumnMappings.Add("TransAmount", "TransAmount")
                            sqlBulkCopy.ColumnMappings.Add("TransCode", "TransCode")

                            sqlBulkCopy.ColumnMappings.Add("OffName", "OffName")
                            sqlBulkCopy.ColumnMappings.Add("OffFlatNo", "OffFlatNo")
                            sqlBulkCopy.ColumnMappings.Add("OffFloorNo", "OffFloorNo")
                            sqlBulkCopy.ColumnMappings.Add("OffBuildName", "OffBuildName")
                            sqlBulkCopy.ColumnMappings.Add("OffSectorNo", "OffSectorNo")
                            sqlBulkCopy.ColumnMappings.Add("OffRoad", "OffRoad")
                            sqlBulkCopy.ColumnMappings.Add("OffCity", "OffCity")
                            sqlBulkCopy.ColumnMappings.Add("OffState", "OffState")
                            sqlBulkCopy.ColumnMappings.Add("OffDistrict", "OffDistrict")
                            sqlBulkCopy.ColumnMappings.Add("OffPin", "OffPin")

                            sqlBulkCopy.ColumnMappings.Add("LastJointTransPartyCount", "LastJointTransPartyCount")
                            sqlBulkCopy.ColumnMappings.Add("LastTransactionDetailRecordNo", "LastTransactionDetailRecordNo")
                            sqlBulkCopy.ColumnMappings.Add("LastDateOfTransaction", "LastDateOfTransaction")
                            sqlBulkCopy.ColumnMappings.Add("LastTPName", "LastTPName")
                            sqlBulkCopy.ColumnMappings.Add("LastTPPAN", "LastTPPAN")
                            sqlBulkCopy.ColumnMappings.Add("LastGovtIndicator", "LastGovtIndicator")
                            sqlBulkCopy.ColumnMappings.Add("LastForm61Indicator", "LastForm61Indicator")
                            sqlBulkCopy.ColumnMappings.Add("LastTPFlatNo", "LastTPFlatNo")
                            sqlBulkCopy.ColumnMappings.Add("LastTPFloorNo", "LastTPFloorNo")
                            sqlBulkCopy.ColumnMappings.Add("LastTPBuildName", "LastTPBuildName")
                            sqlBulkCopy.ColumnMappings.Add("LastTPSector", "LastTPSector")
                            sqlBulkCopy.ColumnMappings.Add("LastTPRoad", "LastTPRoad")
                            sqlBulkCopy.ColumnMappings.Add("LastTPCity", "LastTPCity")
                            sqlBulkCopy.ColumnMappings.Add("LastTPState", "LastTPState")
                            sqlBulkCopy.ColumnMappings.Add("LastTPDistrict", "LastTPDistrict")
                            sqlBulkCopy.ColumnMappings.Add("LastTPPin", "LastTPPin")
                            sqlBulkCopy.ColumnMappings.Add("LastModeOfTrans", "LastModeOfTrans")
                            sqlBulkCopy.ColumnMappings.Add("LastTransAmount", "LastTransAmount")
                            sqlBulkCopy.ColumnMappings.Add("LastTransCode", "LastTransCode")

                            sqlBulkCopy.ColumnMappings.Add("LastOffName", "LastOffName")
                            sqlBulkCopy.ColumnMappings.Add("LastOffFlatNo", "LastOffFlatNo")
                            sqlBulkCopy.ColumnMappings.Add("LastOffFloorNo", "LastOffFloorNo")
                            sqlBulkCopy.ColumnMappings.Add("LastOffBuildName", "LastOffBuildName")
                            sqlBulkCopy.ColumnMappings.Add("LastOffSectorNo", "LastOffSectorNo")
                            sqlBulkCopy.ColumnMappings.Add("LastOffRoad", "LastOffRoad")
                            sqlBulkCopy.ColumnMappings.Add("LastOffCity", "LastOffCity")
                            sqlBulkCopy.ColumnMappings.Add("LastOffState", "LastOffState")
                            sqlBulkCopy.ColumnMappings.Add("LastOffDistrict", "LastOffDistrict")
                            sqlBulkCopy.ColumnMappings.Add("LastOffPin", "LastOffPin")
                        End If

                        ' Brackets make the generated name act as one identifier in the
                        ' destination name.
                        sqlBulkCopy.DestinationTableName = "[" & impDataTbl & "]"
                        ' Only Added rows are sent; since dt is cleared after each flush, that
                        ' means every row buffered in this batch.
                        sqlBulkCopy.WriteToServer(dt, DataRowState.Added)
                    End Using
                    End If
                    ' Clear drops the rows but keeps the columns, so the next data line skips
                    ' column creation; resetting intCountfile starts a new batch count from zero.
                    dt.Clear()
                    intCountfile = 0
                End If

            Loop
        End Using
        ' After the loop, the rows left over from the last partial batch are written with the same
        ' writer choice and mappings as the in-loop flush.
        lblStatus.Text = "Please wait Updating Data in Database.."
        Application.DoEvents()
        If blnIsMySql Then
            ' MySQL has no SqlBulkCopy: the buffered rows are inserted through an adapter on the
            ' same columns of the same table.
            Dim adpMy As New MySql.Data.MySqlClient.MySqlDataAdapter("Select " & String.Join(",", dt.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)) & " From " & impDataTbl & " Where ID=-1", cnTPTDSMySql)
            ' As in the loop, the builder's insert is used by Update for each remaining Added row.
            Dim cbMy As New MySql.Data.MySqlClient.MySqlCommandBuilder(adpMy)
            adpMy.Update(dt)
        Else
        ' Same mappings as the in-loop flush; when the number of data lines is an exact multiple
        ' of 5000, dt has no rows here and nothing is added.
        Using sqlBulkCopy As SqlBulkCopy = New SqlBulkCopy(cnTPTDS)
            If cboReturnType.Text = "Original" Then
                sqlBulkCopy.ColumnMappings.Add("AssesseeNo", "AssesseeNo")
                sqlBulkCopy.ColumnMappings.Add("SrNo", "SrNo")
                sqlBulkCopy.ColumnMappings.Add("ReturnType", "ReturnType")
                sqlBulkCopy.ColumnMappings.Add("JointTransPartyCount", "JointTransPartyCount")
                sqlBulkCopy.ColumnMappings.Add("RevisionMode", "RevisionMode")
                sqlBulkCopy.ColumnMappings.Add("TransactionDetailRecordNo", "TransactionDetailRecordNo")
                sqlBulkCopy.ColumnMappings.Add("DateOfTransaction", "DateOfTransaction")
                sqlBulkCopy.ColumnMappings.Add("TPName", "TPName")
                sqlBulkCopy.ColumnMappings.Add("TPPAN", "TPPAN")
                sqlBulkCopy.ColumnMappings.Add("GovtIndicator", "GovtIndicator")
                sqlBulkCopy.ColumnMappings.Add("Form61Indicator", "Form61Indicator")
                sqlBulkCopy.ColumnMappings.Add("TPFlatNo", "TPFlatNo")
                sqlBulkCopy.ColumnMappings.Add("TPFloorNo", "TPFloorNo")
                sqlBulkCopy.ColumnMappings.Add("TPBuildName", "TPBuildName")
                sqlBulkCopy.ColumnMappings.Add("TPSector", "TPSector")
                sqlBulkCopy.ColumnMappings.Add("TPRoad", "TPRoad")
                sqlBulkCopy.ColumnMappings.Add("TPCity", "TPCity")
                sqlBulkCopy.ColumnMappings.Add("TPState", "TPState")
                sqlBulkCopy.ColumnMappings.Add("TPDistrict", "TPDistrict")
                sqlBulkCopy.ColumnMappings.Add("TPPin", "TPPin")
                sqlBulkCopy.ColumnMappings.Add("ModeOfTrans", "ModeOfTrans")
                sqlBulkCopy.ColumnMappings.Add("TransAmount", "TransAmount")
                sqlBulkCopy.ColumnMappings.Add("TransCode", "TransCode")

                sqlBulkCopy.ColumnMappings.Add("OffName", "OffName")
                sqlBulkCopy.ColumnMappings.Add("OffFlatNo", "OffFlatNo")
                sqlBulkCopy.ColumnMappings.Add("OffFloorNo", "OffFloorNo")
                sqlBulkCopy.ColumnMappings.Add("OffBuildName", "OffBuildName")
                sqlBulkCopy.ColumnMappings.Add("OffSectorNo", "OffSectorNo")
                sqlBulkCopy.ColumnMappings.Add("OffRoad", "OffRoad")
                sqlBulkCopy.ColumnMappings.Add("OffCity", "OffCity")
                sqlBulkCopy.ColumnMappings.Add("OffState", "OffState")
                sqlBulkCopy.ColumnMappings.Add("OffDistrict", "OffDistrict")
                sqlBulkCopy.ColumnMappings.Add("OffPin", "OffPin")
            Else
                sqlBulkCopy.ColumnMappings.Add("AssesseeNo", "AssesseeNo")
                sqlBulkCopy.ColumnMappings.Add("SrNo", "SrNo")
                sqlBulkCopy.ColumnMappings.Add("ReturnType", "ReturnType")
                sqlBulkCopy.ColumnMappings.Add("JointTransPartyCount", "JointTransPartyCount")
                sqlBulkCopy.ColumnMappings.Add("RevisionMode", "RevisionMode")
                sqlBulkCopy.ColumnMappings.Add("TransactionDetailRecordNo", "TransactionDetailRecordNo")
                sqlBulkCopy.ColumnMappings.Add("DateOfTransaction", "DateOfTransaction")
                sqlBulkCopy.ColumnMappings.Add("TPName", "TPName")
                sqlBulkCopy.ColumnMappings.Add("TPPAN", "TPPAN")
                sqlBulkCopy.ColumnMappings.Add("GovtIndicator", "GovtIndicator")
                sqlBulkCopy.ColumnMappings.Add("Form61Indicator", "Form61Indicator")
                sqlBulkCopy.ColumnMappings.Add("TPFlatNo", "TPFlatNo")
                sqlBulkCopy.ColumnMappings.Add("TPFloorNo", "TPFloorNo")
                sqlBulkCopy.ColumnMappings.Add("TPBuildName", "TPBuildName")
                sqlBulkCopy.ColumnMappings.Add("TPSector", "TPSector")
                sqlBulkCopy.ColumnMappings.Add("TPRoad", "TPRoad")
                sqlBulkCopy.ColumnMappings.Add("TPCity", "TPCity")
                sqlBulkCopy.ColumnMappings.Add("TPState", "TPState")
                sqlBulkCopy.ColumnMappings.Add("TPDistrict", "TPDistrict")
                sqlBulkCopy.ColumnMappings.Add("TPPin", "TPPin")
                sqlBulkCopy.ColumnMappings.Add("ModeOfTrans", "ModeOfTrans")
                sqlBulkCopy.ColumnMappings.Add("TransAmount", "TransAmount")
                sqlBulkCopy.ColumnMappings.Add("TransCode", "TransCode")

                sqlBulkCopy.ColumnMappings.Add("OffName", "OffName")
                sqlBulkCopy.ColumnMappings.Add("OffFlatNo", "OffFlatNo")
                sqlBulkCopy.ColumnMappings.Add("OffFloorNo", "OffFloorNo")
                sqlBulkCopy.ColumnMappings.Add("OffBuildName", "OffBuildName")
                sqlBulkCopy.ColumnMappings.Add("OffSectorNo", "OffSectorNo")
                sqlBulkCopy.ColumnMappings.Add("OffRoad", "OffRoad")
                sqlBulkCopy.ColumnMappings.Add("OffCity", "OffCity")
                sqlBulkCopy.ColumnMappings.Add("OffState", "OffState")
                sqlBulkCopy.ColumnMappings.Add("OffDistrict", "OffDistrict")
                sqlBulkCopy.ColumnMappings.Add("OffPin", "OffPin")

                sqlBulkCopy.ColumnMappings.Add("LastJointTransPartyCount", "LastJointTransPartyCount")
                sqlBulkCopy.ColumnMappings.Add("LastTransactionDetailRecordNo", "LastTransactionDetailRecordNo")
                sqlBulkCopy.ColumnMappings.Add("LastDateOfTransaction", "LastDateOfTransaction")
                sqlBulkCopy.ColumnMappings.Add("LastTPName", "LastTPName")
                sqlBulkCopy.ColumnMappings.Add("LastTPPAN", "LastTPPAN")
                sqlBulkCopy.ColumnMappings.Add("LastGovtIndicator", "LastGovtIndicator")
                sqlBulkCopy.ColumnMappings.Add("LastForm61Indicator", "LastForm61Indicator")
                sqlBulkCopy.ColumnMappings.Add("LastTPFlatNo", "LastTPFlatNo")
                sqlBulkCopy.ColumnMappings.Add("LastTPFloorNo", "LastTPFloorNo")
                sqlBulkCopy.ColumnMappings.Add("LastTPBuildName", "LastTPBuildName")
                sqlBulkCopy.ColumnMappings.Add("LastTPSector", "LastTPSector")
                sqlBulkCopy.ColumnMappings.Add("LastTPRoad", "LastTPRoad")
                sqlBulkCopy.ColumnMappings.Add("LastTPCity", "LastTPCity")
                sqlBulkCopy.ColumnMappings.Add("LastTPState", "LastTPState")
                sqlBulkCopy.ColumnMappings.Add("LastTPDistrict", "LastTPDistrict")
                sqlBulkCopy.ColumnMappings.Add("LastTPPin", "LastTPPin")
                sqlBulkCopy.ColumnMappings.Add("LastModeOfTrans", "LastModeOfTrans")
                sqlBulkCopy.ColumnMappings.Add("LastTransAmount", "LastTransAmount")
                sqlBulkCopy.ColumnMappings.Add("LastTransCode", "LastTransCode")

                sqlBulkCopy.ColumnMappings.Add("LastOffName", "LastOffName")
                sqlBulkCopy.ColumnMappings.Add("LastOffFlatNo", "LastOffFlatNo")
                sqlBulkCopy.ColumnMappings.Add("LastOffFloorNo", "LastOffFloorNo")
                sqlBulkCopy.ColumnMappings.Add("LastOffBuildName", "LastOffBuildName")
                sqlBulkCopy.ColumnMappings.Add("LastOffSectorNo", "LastOffSectorNo")
                sqlBulkCopy.ColumnMappings.Add("LastOffRoad", "LastOffRoad")
                sqlBulkCopy.ColumnMappings.Add("LastOffCity", "LastOffCity")
                sqlBulkCopy.ColumnMappings.Add("LastOffState", "LastOffState")
                sqlBulkCopy.ColumnMappings.Add("LastOffDistrict", "LastOffDistrict")
                sqlBulkCopy.ColumnMappings.Add("LastOffPin", "LastOffPin")

            End If

            ' Same bracketed destination and Added-state filter as the batch writes.
            sqlBulkCopy.DestinationTableName = "[" & impDataTbl & "]"
            sqlBulkCopy.WriteToServer(dt, DataRowState.Added)
        End Using
        End If
        ' The buffer and counter are reset here as well, so nothing from this import stays in dt
        ' afterwards.
        dt.Clear()
        intCountfile = 0
        lblStatus.Text = "Please wait Loading Updated Data.."
        Application.DoEvents()
        ' The reload runs only after both the batch writes and the final write have completed, so
        ' it reads the complete import.
        LoadTransDetails()
        lblStatus.Text = "AIR Transaction Tab Delimited File Imported Successfully"
' The success path falls through to this label as well, so the saved combo state and the default
' cursor are restored on both paths.
EH:
        cboReturnType.Enabled = blnReturnTypeEnabled
        Cursor = System.Windows.Forms.Cursors.Default
        ' Exit Sub stops the success path from running into the ERS handler below.
        Exit Sub
ERS:
        ' The message shows the method name and Err.Description; Resume EH clears the error and
        ' continues at the restore code, so no further import lines run after a failure.
        MsgBox("frmForm61A - ImportTabDelimitedFileNew" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EH
    End Sub

End Class
