' Builds the quarterly salary TDS return as a text file of delimited records, then starts an
' external validation program on it. For an Original return it first picks or imports a challan
' input file. It then writes these records in order: one FH header, one BH batch record, and for
' each non-empty row of sprChallan_Sheet1 one CD record followed by that challan's DD transaction
' records. In Q4 only, it adds one SD record per ordinary salary row with its S16 and C6A
' sub-records, then, from 2021-2022, a 94P block with P16 and P6A sub-records. Every record goes
' to file number 2 through PrintLine and starts with the running counter lnLineNumber, so the
' write order fixes the numbering. A Revised return writes nothing here and only settles the
' challan file; both types then rewrite the shared output paths, delete stale outputs, launch the
' validator without waiting, and enable two timers that carry on the work.
Imports System.Data.SqlClient
Imports System.IO
Imports MySql.Data.MySqlClient
Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form
    Private Sub GenerateETDSReturnFromFY201819Onwards()
        ' Any runtime error below jumps to ERR_HDLR, which shows the message and resumes at
        ' PROC_EXIT so that file number 2 is closed. That covers a failed query, an unparsable
        ' CDate and a Substring on text that is too short.
        On Error GoTo ERR_HDLR
        ' lngRow has two roles: the zero-based challan index in the challan loop, and later the
        ' one-based serial of the salary records. lngSno numbers only the S94P/O94P records and
        ' must start at 0 so that the first one written is 1.
        Dim strSql As String, lngSno As Long = 0, lngJ As Long, lngRow As Long
        ' Financial years are compared as strings, which orders correctly while lblFY.Text keeps
        ' the form YYYY-YYYY: "2021-2022" >= "2018-2019" is true because '2' beats '1' at the
        ' fourth character. This guard runs before any dialog or file is opened, so an empty
        ' annexure ends the method with nothing written.
        If lblFY.Text >= "2018-2019" And cboQuarter.Text = "Q4" Then
            Dim strTableName = ("TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text) & ""
            ' The year in the table name contains a hyphen, so the name must be quoted: square
            ' brackets for SQL Server, backticks for MySQL. Every query below makes the same split
            ' on blnIsMySql.
            If Not blnIsMySql Then
                ' Count(ID) never returns NULL, so the IsNull/IfNull wrapper only keeps the result
                ' numeric. The filter is assessee number plus return type, so rows of any
                ' Section94P value make the count nonzero.
                strSql = "Select IsNull(Count(ID),0) as SNO From [" & strTableName & "] Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'"
            Else
                strSql = "Select IfNull(Count(ID),0) as SNO From `" & strTableName & "` Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'"
            End If
            ' CheckDatabaseConnection is called before the first scalar query and again before the
            ' challan loop that opens many readers.
            CheckDatabaseConnection()
            ' Getsqlvalue returns the single value; Val of its text turns "12" into 12, and
            ' non-numeric text into 0, which triggers the empty-annexure message.
            Dim lngNosCount As Long = Val(Getsqlvalue(strSql, Nothing).ToString)
            If lngNosCount = 0 Then
                MsgBox("No Records found in New Salary Annexure. Make sure data is present in New Salary Annexure. ")
                Exit Sub
            End If
        End If

        ' Only the Original branch writes the text file. The Revised branch near the end only
        ' prepares the challan file, and then both branches fall into the shared validation step.
        If cboReturnType.Text = "Original" Then
            ' OpenSaveDialog receives the deductor name, the form label "24" plus the quarter (for
            ' example "24Q4") and the TAN. A False result ends the method before any record is
            ' written, so nothing later runs without it.
            If Not OpenSaveDialog(txtDeductorName.Text, "24" & cboQuarter.Text, frmAssesseeIndex.txtTAN.Text) Then Exit Sub
            ' For Central and State Government deductors the challan file is needed only if at
            ' least one challan row has column 11 blank or starting with "C". For every other
            ' deductor type the file is always looked up or imported.
            If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then
                Dim blnFileNotContains As Boolean = False
                ' The scan stops at the first qualifying row, because one such row is enough to
                ' require the challan file. An empty grid never sets the flag, so no challan file
                ' is sought for a government deductor with no rows.
                For lngCounter As Integer = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                    If sprChallan_Sheet1.Cells(lngCounter, 11).Text.Trim = "" Then
                        blnFileNotContains = True
                        Exit For
                    Else
                        ' Column 11 is known to hold non-blank text here, so Substring(0, 1) has a
                        ' character to take. A leading space would be taken as that character and
                        ' would not match "C".
                        If sprChallan_Sheet1.Cells(lngCounter, 11).Text.Substring(0, 1) = "C" Then
                            blnFileNotContains = True
                            Exit For
                        End If
                    End If
                Next
                If blnFileNotContains Then
                    ' A challan file saved today in strOutDirPath is reused; its name is the TAN
                    ' followed by today's date as ddMMyy and the extension .csi. Otherwise
                    ' ImportChallanFile is called. When neither branch runs, strCINFilePath keeps
                    ' whatever value it already held.
                    If Dir$(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi") <> "" Then
                        strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
                    Else
                        ' ImportChallanFile is expected to leave the chosen path in
                        ' strCINFilePath, because the next step and the validator command line
                        ' read that field.
                        ImportChallanFile()
                    End If
                End If
            Else
                ' This is the same today-dated lookup as above, done unconditionally for
                ' non-government deductor types.
                If Dir$(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi") <> "" Then
                    strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
                Else
                    ImportChallanFile()
                End If
            End If
            ' CheckTANName is passed the challan file path settled above. The same path is later
            ' handed to the validator as one of its arguments.
            CheckTANName(strCINFilePath, True)

            ' lnLineNumber restarts at 1 for each generated file. Every record writes it first and
            ' increments it after printing, so line numbers run consecutively across all record
            ' types.
            lnLineNumber = 1
            ' The whole line is built in strSplit and then written with one PrintLine call. Each
            ' later record clears strSplit before it starts.
            Dim strSplit As String = ""
            strSplit = strSplit & lnLineNumber & Separator
            ' This literal carries the record tag and two fixed values with their own caret
            ' delimiters inline; the fields after it are delimited with Separator.
            strSplit = strSplit & "FH^SL1^R^"
            ' The creation date is today's date formatted ddMMyyyy.
            strSplit = strSplit & Date.Now.ToString("ddMMyyyy") & Separator
            ' The quarter number is the combo text after its first character: "Q4" gives Val("4")
            ' = 4.
            strSplit = strSplit & Val(cboQuarter.Text.Substring(1)) & Separator
            strSplit = strSplit & "D" & Separator
            strSplit = strSplit & frmAssesseeIndex.txtTAN.Text & Separator
            strSplit = strSplit & "1" & Separator
            ' Application.ProductName puts the generating program's product name into the header.
            strSplit = strSplit & Application.ProductName.ToString() & Separator
            ' Seven empty fields close the header record; their count fixes the record's layout.
            strSplit = strSplit & Separator & Separator & Separator & Separator
            strSplit = strSplit & Separator & Separator & Separator
            ' PrintLine writes the header with a line terminator to file number 2, which must
            ' already be open at this point.
            PrintLine(2, strSplit)

            strSplit = ""
            lnLineNumber = lnLineNumber + 1
            strSplit = strSplit & lnLineNumber & Separator
            ' The batch record gets the next line number and its own fixed tag and batch value.
            strSplit = strSplit & "BH^1" & Separator
            ' The batch record's challan count is the grid's non-empty row count. This must equal
            ' the number of CD records the challan loop writes, and it does, because that loop
            ' walks the same rows.
            strSplit = strSplit & sprChallan_Sheet1.NonEmptyRowCount & Separator
            ' The literal "24Q" is the form label here, while the header above carried the quarter
            ' separately.
            strSplit = strSplit & "24Q" & Separator
            strSplit = strSplit & Separator
            strSplit = strSplit & Separator
            strSplit = strSplit & Separator
            ' A previous acknowledgement number is written when one is entered. The same text box
            ' drives a Y/N flag later in this record, so the two fields agree.
            If txtPreviousAckNo.Text <> "" Then
                strSplit = strSplit & txtPreviousAckNo.Text & Separator
            Else
                strSplit = strSplit & Separator
            End If
            strSplit = strSplit & Separator & Separator & Separator
            ' The TAN and the PAN are written upper-cased, whatever case the user typed.
            strSplit = strSplit & frmAssesseeIndex.txtTAN.Text.ToUpper & Separator
            strSplit = strSplit & Separator
            strSplit = strSplit & txtPAN.Text.ToUpper & Separator
            ' Two year codes come from lblFY.Text. For "2021-2022" the first is Right 4 = "2022"
            ' followed by Val("22") + 1 = 23, giving "202223". The next line joins Left 4 = "2021"
            ' with "22", giving "202122".
            strSplit = strSplit & Strings.Right(lblFY.Text, 4) & (Val(Strings.Right(lblFY.Text, 2)) + 1).ToString & Separator
            strSplit = strSplit & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & Separator
            ' The quarter text is written as typed in the combo, for example "Q4".
            strSplit = strSplit & cboQuarter.Text & Separator
            ' The deductor name is trimmed and upper-cased, while the address fields below are
            ' only trimmed.
            strSplit = strSplit & txtDeductorName.Text.Trim.ToUpper & Separator
            strSplit = strSplit & Trim(txtBranch.Text) & Separator
            strSplit = strSplit & Trim(txtFlatNo.Text) & Separator
            strSplit = strSplit & Trim(txtPremise.Text) & Separator
            strSplit = strSplit & Trim(txtRoad.Text) & Separator
            strSplit = strSplit & Trim(txtArea.Text) & Separator
            strSplit = strSplit & Trim(txtCity.Text) & Separator
            ' StateNameToCode turns the selected state name into the code written here. It is used
            ' for both the deductor's and the responsible person's addresses.
            strSplit = strSplit & StateNameToCode(cboState.Text) & Separator
            strSplit = strSplit & Trim(txtPIN.Text) & Separator
            strSplit = strSplit & Trim(txtEmail.Text) & Separator
            strSplit = strSplit & Trim(txtSTD.Text) & Separator
            strSplit = strSplit & Trim(txtPhone.Text) & Separator
            ' The address-change flag is "Y" only for the exact text "Yes". Any other selection,
            ' including blank, writes "N". The responsible person's flag further down follows the
            ' same rule.
            If cboAddressChange.Text = "Yes" Then
                strSplit = strSplit & "Y" & Separator
            Else
                strSplit = strSplit & "N" & Separator
            End If
            ' EncodeDeductorType returns a code that is tested again further down to decide which
            ' state and ministry fields are filled.
            strSplit = strSplit & EncodeDeductorType(cboDeductorType.Text) & Separator
            ' The responsible person's name, designation and address fields follow in the same
            ' order as the deductor's, each trimmed.
            strSplit = strSplit & Trim(txtPRName.Text) & Separator
            strSplit = strSplit & Trim(txtPRDesignation.Text) & Separator
            strSplit = strSplit & Trim(txtPRFlat.Text) & Separator
            strSplit = strSplit & Trim(txtPRPremise.Text) & Separator
            strSplit = strSplit & Trim(txtPRRoad.Text) & Separator
            strSplit = strSplit & Trim(txtPRArea.Text) & Separator
            strSplit = strSplit & Trim(txtPRTown.Text) & Separator
            strSplit = strSplit & StateNameToCode(cboPRState.Text) & Separator
            strSplit = strSplit & Trim(txtPRPIN.Text) & Separator
            strSplit = strSplit & Trim(txtPREmail.Text) & Separator
            strSplit = strSplit & Trim(txtPRMobileNo.Text) & Separator
            strSplit = strSplit & Trim(txtPRSTD.Text) & Separator
            strSplit = strSplit & Trim(txtPRPhone.Text) & Separator
            If cboPRChangeINAddress.Text = "Yes" Then
                strSplit = strSplit & "Y" & Separator
            Else
                strSplit = strSplit & "N" & Separator
            End If
            Dim dblTotalTDS As Double = 0
            ' The batch TDS total is the sum of column 10 over every non-empty challan row. Val
            ' turns a blank cell into 0, so cells of 1500, blank and 2250.5 give 3750.5.
            For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                dblTotalTDS = dblTotalTDS + Val(sprChallan_Sheet1.Cells(i, 10).Value)
            Next
            ' FormatNumber with these TriState arguments writes a leading zero, a plain minus sign
            ' for negatives and no digit grouping: 1234.5 gives "1234.50" and 0.5 gives "0.50".
            ' Every amount in the file uses this form. Two fields are appended here: the total and
            ' one empty field.
            strSplit = strSplit & FormatNumber(dblTotalTDS, 2, TriState.True, TriState.False, TriState.False) & Separator & Separator

            ' lngNos and sngGrossIncome hold the count and gross total of ordinary salary rows;
            ' lng94PNos and sngGrossIncome94P hold the same for S94P/O94P rows. All four stay 0
            ' outside Q4, and the 94P pair also stays 0 before 2021-2022.
            Dim lngNos As Long = 0, sngGrossIncome As Double = 0, sngGrossIncome94P As Double = 0
            Dim lng94PNos As Double = 0


            If cboQuarter.Text = "Q4" Then
                Dim strTableName = "TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text
                ' CheckAnnualSalaryTDSTransactionTable is called before the annual salary table is
                ' queried.
                CheckAnnualSalaryTDSTransactionTable()
                If Not blnIsMySql Then
                    strTableName = "[TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text & "]"
                Else
                    strTableName = "`TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text & "`"
                End If
                ' Rows whose Section94P is S94P or O94P are left out of the ordinary count. The
                ' explicit IS NULL test is needed because NOT IN on a NULL value is not true in
                ' SQL, so rows with no Section94P would otherwise be dropped.
                strSql = "Select Count(ID) as SalCount ,Sum(GrossTotalIncome) as GrossIncome From " & strTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType ='" & cboReturnType.Text & "' and (Section94P not in ('S94P','O94P') or Section94P is null)"
                If Not blnIsMySql Then
                    Dim oSqlDr As SqlDataReader = GetReader(strSql)
                    ' Count never returns NULL, but Sum over no matching rows does, so each column
                    ' becomes 0 when it is DBNull before Val converts it. The reader is closed
                    ' right after the single row, before the next query opens another reader.
                    If oSqlDr.Read Then lngNos = Val(IIf(IsDBNull(oSqlDr("SalCount")) = True, 0, oSqlDr("SalCount"))) : sngGrossIncome = Val(IIf(IsDBNull(oSqlDr("GrossIncome")) = True, 0, oSqlDr("GrossIncome")))
                    oSqlDr.Close()
                Else
                    ' The MySQL branch runs the same statement through GetReaderMysql and reads
                    ' the same two columns with the same null handling.
                    Dim oSqlDr As MySqlDataReader = GetReaderMysql(strSql)
                    If oSqlDr.Read Then lngNos = Val(IIf(IsDBNull(oSqlDr("SalCount")) = True, 0, oSqlDr("SalCount"))) : sngGrossIncome = Val(IIf(IsDBNull(oSqlDr("GrossIncome")) = True, 0, oSqlDr("GrossIncome")))
                    oSqlDr.Close()
                End If
                ' Written as a negated less-than, this block runs for 2021-2022 and every later
                ' year.
                If Not lblFY.Text < "2021-2022" Then
                    ' This is the complement of the ordinary count: it takes only rows marked S94P
                    ' or O94P, so each annual row is counted in at most one of the two totals.
                    strSql = "Select Count(ID) as SalCount ,Sum(GrossTotalIncome) as GrossIncome From " & strTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType ='" & cboReturnType.Text & "' and Section94P in ('S94P','O94P')"
                    If Not blnIsMySql Then
                        Dim oSqlDr As SqlDataReader = GetReader(strSql)
                        ' Here DBNull is handled through ToString, which gives an empty string,
                        ' and Val of an empty string is 0, so an empty sum still yields 0.
                        If oSqlDr.Read Then lng94PNos = Val(oSqlDr("SalCount").ToString) : sngGrossIncome94P = Val(oSqlDr("GrossIncome").ToString)
                        oSqlDr.Close()
                    Else
                        Dim oSqlDr As MySqlDataReader = GetReaderMysql(strSql)
                        If oSqlDr.Read Then lng94PNos = Val(oSqlDr("SalCount").ToString) : sngGrossIncome94P = Val(oSqlDr("GrossIncome").ToString)
                        oSqlDr.Close()
                    End If
                End If
            End If

            ' The ordinary salary count is zero-padded to nine digits, so 37 becomes "000000037".
            ' Outside Q4, or when no rows match, the literal "000000000" is written instead.
            If lngNos > 0 And cboQuarter.Text = "Q4" Then
                strSplit = strSplit & Format(lngNos, "000000000") & Separator
            Else
                strSplit = strSplit & "000000000" & Separator
            End If
            ' Gross income is written only for Q4. Other quarters leave the field empty rather
            ' than writing 0.00.
            If cboQuarter.Text = "Q4" Then
                strSplit = strSplit & FormatNumber(sngGrossIncome, 2, TriState.True, TriState.False, TriState.False) & Separator
            Else
                strSplit = strSplit & Separator
            End If

            ' A fixed "N" is written before the acknowledgement flag.
            strSplit = strSplit & "N" & Separator
            ' "Y" here means a previous acknowledgement number was entered above. Both fields test
            ' the same text box, so they always agree.
            If txtPreviousAckNo.Text <> "" Then
                strSplit = strSplit & "Y" & Separator
            Else
                strSplit = strSplit & "N" & Separator
            End If
            strSplit = strSplit & Separator ' Space Filler

            ' The state code is filled only for deductor type codes S, E, H and N; all other codes
            ' leave the field empty. EncodeState is a separate helper from the StateNameToCode
            ' used in the address fields.
            Select Case EncodeDeductorType(cboDeductorType.Text)
                Case "S", "E", "H", "N"
                    strSplit = strSplit & EncodeState(cboState.Text) & Separator ' Ver 1.5
                Case Else
                    strSplit = strSplit & Separator
            End Select

            ' PAO and DDO codes are written as typed, without trimming.
            strSplit = strSplit & txtPAOCode.Text & Separator
            strSplit = strSplit & txtDDOCode.Text & Separator
            ' The ministry code is built from the combo's one-based position, SelectedIndex + 1.
            ' For codes A, D and G it is always written, so with nothing selected the index −1
            ' passes 0. For E, H, L and N it is written only when the combo has text.
            Select Case EncodeDeductorType(cboDeductorType.Text)
                Case "A", "D", "G"
                    strSplit = strSplit & EncodeMinistryName(cboMinistry.SelectedIndex + 1) & Separator
                Case "E", "H", "L", "N"
                    If cboMinistry.Text <> "" Then
                        strSplit = strSplit & EncodeMinistryName(cboMinistry.SelectedIndex + 1) & Separator
                    Else
                        strSplit = strSplit & Separator
                    End If
                Case Else
                    strSplit = strSplit & Separator
            End Select

            ' The free-text ministry name is tested after trimming but written untrimmed.
            If Trim(txtMinistryOther.Text) <> "" Then
                strSplit = strSplit & txtMinistryOther.Text & Separator
            Else
                strSplit = strSplit & Separator
            End If
            ' The responsible person's PAN, the registration numbers and the alternate contact
            ' fields are written as typed, without trimming.
            strSplit = strSplit & txtPRPAN.Text & Separator
            strSplit = strSplit & txtPAORegNo.Text & Separator
            strSplit = strSplit & txtDDORegNo.Text & Separator
            strSplit = strSplit & txtAltSTD.Text & Separator
            strSplit = strSplit & txtAltPhone.Text & Separator
            strSplit = strSplit & txtAltEmail.Text & Separator
            strSplit = strSplit & txtPRAltSTD.Text & Separator
            strSplit = strSplit & txtPRAltPhone.Text & Separator
            strSplit = strSplit & txtPRAltEmail.Text & Separator
            strSplit = strSplit & txtAIN.Text & Separator
            ' The GSTIN is read from frmAssesseeIndex, the same form that supplies the TAN.
            strSplit = strSplit & frmAssesseeIndex.txtGSTIN.Text & Separator
            ' The 94P count and gross total close the batch record for Q4. Before 2021-2022 they
            ' were never queried, so they print as "0" and "0.00". The count is written with
            ' ToString, not zero-padded like the ordinary count.
            If cboQuarter.Text = "Q4" Then
                strSplit = strSplit & lng94PNos.ToString & Separator
                strSplit = strSplit & FormatNumber(sngGrossIncome94P, 2, TriState.True, TriState.False, TriState.False) & Separator
            Else
                strSplit = strSplit & Separator
                strSplit = strSplit & Separator
            End If
            ' The batch record must be printed before any challan record, because line numbers
            ' continue from it.
            PrintLine(2, strSplit)

            lnLineNumber = lnLineNumber + 1
            strSplit = ""
            Dim lngDeductionCount As Long = 0
            Dim strTableNameTDSTransactions As String
            ' Transaction rows come from this year's salary TDS transaction table, quoted for the
            ' hyphen in the same way as the annual table.
            If Not blnIsMySql Then
                strTableNameTDSTransactions = "[TDS_SalaryTDSTransaction_" & lblFY.Text & "]"
            Else
                strTableNameTDSTransactions = "`TDS_SalaryTDSTransaction_" & lblFY.Text & "`"
            End If
            ' The connection is checked once before the loop; each iteration then opens and closes
            ' its own readers in turn.
            CheckDatabaseConnection()
            ' Each non-empty grid row produces one CD record followed by its DD records. The
            ' one-based challan serial lngRow + 1 ties them together.
            For lngRow = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1

                ' Column 1 holds the challan ID, which transaction rows reference through
                ' TagedChallanID. A blank cell gives Val 0, so only rows tagged with ID 0 would
                ' match.
                Dim lngChallanID As Long = Val(sprChallan_Sheet1.Cells(lngRow, 1).Value)
                ' The count uses the same three filters as the transaction query further down. The
                ' number written into the CD record therefore equals the number of DD records that
                ' follow it.
                strSql = "Select Count(*) as TDSRowCount From " & strTableNameTDSTransactions & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And TagedChallanID = " & lngChallanID & " And ReturnType = '" & cboReturnType.Text & "'"
                Dim lngTDSRowCount As Long
                If Not blnIsMySql Then
                    Dim oSqlDr As SqlDataReader = GetReader(strSql)
                    ' Count(*) always returns one row, so the Else branch only guards against an
                    ' empty reader.
                    If oSqlDr.Read Then
                        lngTDSRowCount = Val(IIf(IsDBNull(oSqlDr("TDSRowCount")) = True, 0, oSqlDr("TDSRowCount")))
                    Else
                        lngTDSRowCount = 0
                    End If
                    oSqlDr.Close()
                Else
                    ' The MySQL branch reads the same count with the same DBNull handling.
                    Dim oSqlDr As MySqlDataReader = GetReaderMysql(strSql)
                    If oSqlDr.Read Then
                        lngTDSRowCount = Val(IIf(IsDBNull(oSqlDr("TDSRowCount")) = True, 0, oSqlDr("TDSRowCount")))
                    Else
                        lngTDSRowCount = 0
                    End If
                    oSqlDr.Close()
                End If

                ' Clearing strSplit matters here: it still holds the printed batch record on the
                ' first pass, and the previous challan's last DD record on later passes.
                strSplit = ""
                strSplit = strSplit & lnLineNumber & Separator
                ' "CD^1" carries the record tag and a fixed value with an inline delimiter.
                strSplit = strSplit & "CD^1" & Separator
                ' The challan serial is one-based: grid row index 0 is written as 1, the same
                ' value its DD records carry.
                strSplit = strSplit & lngRow + 1 & Separator
                strSplit = strSplit & lngTDSRowCount & Separator
                ' The flag is "N" when column 10 holds a positive amount, and "Y" when it is zero,
                ' negative or blank (Val of blank is 0). Five empty fields follow in both cases.
                If Val(sprChallan_Sheet1.Cells(lngRow, 10).Value) > 0 Then
                    strSplit = strSplit & "N" & Separator
                    strSplit = strSplit & Separator & Separator & Separator & Separator & Separator
                Else
                    strSplit = strSplit & "Y" & Separator
                    strSplit = strSplit & Separator & Separator & Separator & Separator & Separator
                End If
                ' The first character of column 11 decides where column 13 goes. For blank text or
                ' "C" it fills the first of the next four fields; for anything else it fills the
                ' third. Four fields are emitted either way, so the field count never changes.
                If sprChallan_Sheet1.Cells(lngRow, 11).Text.Trim = "" Then
                    strSplit = strSplit & sprChallan_Sheet1.Cells(lngRow, 13).Text & Separator & Separator
                    strSplit = strSplit & Separator & Separator
                Else
                    If sprChallan_Sheet1.Cells(lngRow, 11).Text.Substring(0, 1) = "C" Then
                        strSplit = strSplit & sprChallan_Sheet1.Cells(lngRow, 13).Text & Separator & Separator
                        strSplit = strSplit & Separator & Separator
                    Else
                        strSplit = strSplit & Separator & Separator
                        strSplit = strSplit & sprChallan_Sheet1.Cells(lngRow, 13).Text & Separator & Separator
                    End If
                End If
                ' Column 12 is written trimmed, then one empty field follows.
                If sprChallan_Sheet1.Cells(lngRow, 12).Text.Trim.Length > 0 Then
                    strSplit = strSplit & sprChallan_Sheet1.Cells(lngRow, 12).Text.Trim & Separator & Separator
                Else
                    strSplit = strSplit & sprChallan_Sheet1.Cells(lngRow, 12).Text.Trim & Separator & Separator
                End If
                ' IsDate and CDate parse the cell with the current culture's date rules, and the
                ' result is rewritten as ddMMyyyy. Text that is not a date leaves an empty field
                ' instead of raising an error.
                If IsDate(sprChallan_Sheet1.Cells(lngRow, 14).Text) Then
                    strSplit = strSplit & CDate(sprChallan_Sheet1.Cells(lngRow, 14).Text).ToString("ddMMyyyy") & Separator
                Else
                    strSplit = strSplit & Separator
                End If
                ' Three empty fields separate the challan date from the amounts.
                strSplit = strSplit & Separator & Separator
                strSplit = strSplit & Separator
                ' Challan amounts come from grid columns 4, 5, 6, 7, 9 and 10, in that order. Each
                ' goes through Val, so a blank cell prints as 0.00. Column 8 is written later,
                ' near the end of the record.
                strSplit = strSplit & FormatNumber(Val(sprChallan_Sheet1.Cells(lngRow, 4).Value), 2, TriState.True, TriState.False, TriState.False) & Separator
                strSplit = strSplit & FormatNumber(Val(sprChallan_Sheet1.Cells(lngRow, 5).Value), 2, TriState.True, TriState.False, TriState.False) & Separator
                strSplit = strSplit & FormatNumber(Val(sprChallan_Sheet1.Cells(lngRow, 6).Value), 2, TriState.True, TriState.False, TriState.False) & Separator
                strSplit = strSplit & FormatNumber(Val(sprChallan_Sheet1.Cells(lngRow, 7).Value), 2, TriState.True, TriState.False, TriState.False) & Separator
                strSplit = strSplit & FormatNumber(Val(sprChallan_Sheet1.Cells(lngRow, 9).Value), 2, TriState.True, TriState.False, TriState.False) & Separator
                ' Column 10 is the same column summed into the batch total and used for the Y/N
                ' flag above, so those three values stay consistent.
                strSplit = strSplit & FormatNumber(Val(sprChallan_Sheet1.Cells(lngRow, 10).Value), 2, TriState.True, TriState.False, TriState.False) & Separator & Separator

                ' The deposited total, tax, surcharge and cess are summed over this challan's
                ' transactions. An aggregate with no matching rows still returns one row of NULLs,
                ' which the DBNull checks turn into 0.00. The Else branch runs only if no row
                ' comes back at all.
                strSql = "SELECT SUM(TDS) AS IncomeTax,Sum(Surcharge) as TotalSC,Sum(EduCess) as TotalEC, SUM(TotalTDS) AS TDSDeposited  From " & strTableNameTDSTransactions & " WHERE AssesseeNo = " & lblAssesseeNo.Text & " AND TagedChallanID = " & lngChallanID & " And ReturnType = '" & cboReturnType.Text & "' ;"

                If Not blnIsMySql Then
                    Dim oSqlDr As SqlDataReader = GetReader(strSql)
                    If oSqlDr.Read Then
                        ' TDSDeposited is written twice, as the first and the last of these five
                        ' fields, with IncomeTax, TotalSC and TotalEC between them.
                        strSplit = strSplit & FormatNumber(IIf(IsDBNull(oSqlDr("TDSDeposited")) = True, 0, oSqlDr("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(IIf(IsDBNull(oSqlDr("IncomeTax")) = True, 0, oSqlDr("IncomeTax")), 2, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(IIf(IsDBNull(oSqlDr("TotalSC")) = True, 0, oSqlDr("TotalSC")), 2, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(IIf(IsDBNull(oSqlDr("TotalEC")) = True, 0, oSqlDr("TotalEC")), 2, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(IIf(IsDBNull(oSqlDr("TDSDeposited")) = True, 0, oSqlDr("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & Separator
                    Else
                        ' The fallback keeps the same five-field layout, with 0.00 in every field.
                        strSplit = strSplit & "0.00" & Separator
                        strSplit = strSplit & "0.00" & Separator
                        strSplit = strSplit & "0.00" & Separator
                        strSplit = strSplit & "0.00" & Separator
                        strSplit = strSplit & "0.00" & Separator
                    End If
                    oSqlDr.Close()
                Else
                    ' The MySQL branch writes the same five fields in the same order, so a change
                    ' to either branch must be copied to the other.
                    Dim oSqlDr As MySqlDataReader = GetReaderMysql(strSql)
                    If oSqlDr.Read Then
                        strSplit = strSplit & FormatNumber(IIf(IsDBNull(oSqlDr("TDSDeposited")) = True, 0, oSqlDr("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(IIf(IsDBNull(oSqlDr("IncomeTax")) = True, 0, oSqlDr("IncomeTax")), 2, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(IIf(IsDBNull(oSqlDr("TotalSC")) = True, 0, oSqlDr("TotalSC")), 2, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(IIf(IsDBNull(oSqlDr("TotalEC")) = True, 0, oSqlDr("TotalEC")), 2, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(IIf(IsDBNull(oSqlDr("TDSDeposited")) = True, 0, oSqlDr("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & Separator
                    Else
                        strSplit = strSplit & "0.00" & Separator
                        strSplit = strSplit & "0.00" & Separator
                        strSplit = strSplit & "0.00" & Separator
                        strSplit = strSplit & "0.00" & Separator
                        strSplit = strSplit & "0.00" & Separator
                    End If
                    oSqlDr.Close()
                End If
                ' Columns 16 and 17 follow the database totals, then one empty field.
                strSplit = strSplit & FormatNumber(Val(sprChallan_Sheet1.Cells(lngRow, 16).Value), 2, TriState.True, TriState.False, TriState.False) & Separator
                strSplit = strSplit & FormatNumber(Val(sprChallan_Sheet1.Cells(lngRow, 17).Value), 2, TriState.True, TriState.False, TriState.False) & Separator
                strSplit = strSplit & Separator
                ' The flag is "Y" when column 11 starts with "B", and "N" for any other non-blank
                ' text. A blank column writes no flag. Two fields are emitted in every case.
                If sprChallan_Sheet1.Cells(lngRow, 11).Text.Trim = "" Then
                    strSplit = strSplit & Separator & Separator
                Else
                    If sprChallan_Sheet1.Cells(lngRow, 11).Text.Substring(0, 1) = "B" Then
                        strSplit = strSplit & "Y" & Separator
                        strSplit = strSplit & Separator
                    Else
                        strSplit = strSplit & "N" & Separator
                        strSplit = strSplit & Separator
                    End If
                End If
                ' Column 8 is the last challan amount written.
                strSplit = strSplit & FormatNumber(Val(sprChallan_Sheet1.Cells(lngRow, 8).Value), 2, TriState.True, TriState.False, TriState.False) & Separator
                ' Only the first three characters of column 15 are written. Non-blank text shorter
                ' than three characters makes Substring throw, and the error handler then stops
                ' the generation with the file partly written.
                If sprChallan_Sheet1.Cells(lngRow, 15).Text.Trim = "" Then
                    strSplit = strSplit & Separator
                Else
                    strSplit = strSplit & sprChallan_Sheet1.Cells(lngRow, 15).Text.Substring(0, 3) & Separator
                End If
                ' The CD record is printed and lnLineNumber advanced before the DD records, so
                ' they follow it in the file.
                PrintLine(2, strSplit)
                lnLineNumber = lnLineNumber + 1

                strSplit = ""
                ' Transactions are read in ID order and numbered from 1 through lngJ, which is
                ' reset here for every challan.
                strSql = "Select * From " & strTableNameTDSTransactions & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TagedChallanID=" & lngChallanID & " Order by ID"
                lngJ = 1
                If Not blnIsMySql Then
                    Dim oSqlDr As SqlDataReader = GetReader(strSql)
                    While oSqlDr.Read
                        strSplit = ""
                        ' Each DD record carries its line number, the challan serial lngRow + 1
                        ' and its own serial lngJ.
                        strSplit = strSplit & lnLineNumber & Separator
                        strSplit = strSplit & "DD^1" & Separator
                        strSplit = strSplit & (lngRow + 1) & Separator
                        strSplit = strSplit & lngJ & Separator
                        ' A fixed "O" is written before the employee reference.
                        strSplit = strSplit & "O" & Separator ' Added ver 6.2
                        ' A non-empty employee reference goes through Val and is zero-padded to
                        ' nine digits, so "123" becomes "000000123". Text that does not start with
                        ' digits gives Val 0 and "000000000". An empty value is written as is. Two
                        ' empty fields follow in both cases.
                        If IIf(IsDBNull(oSqlDr("EmpRefNo")) = True, "", oSqlDr("EmpRefNo")).ToString <> "" Then ' Added 2.2019
                            strSplit = strSplit & Format(Val(IIf(IsDBNull(oSqlDr("EmpRefNo")) = True, "", oSqlDr("EmpRefNo"))), "000000000") & Separator & Separator & Separator
                        Else
                            strSplit = strSplit & IIf(IsDBNull(oSqlDr("EmpRefNo")) = True, "", oSqlDr("EmpRefNo")) & Separator & Separator & Separator
                        End If
                        ' The PAN is always written. When it equals one of the placeholders
                        ' PANAPPLIED, PANINVALID or PANNOTAVBL, it is repeated in a later field;
                        ' otherwise that field stays empty.
                        strSplit = strSplit & Trim(IIf(IsDBNull(oSqlDr("PAN")) = True, "", oSqlDr("PAN"))) & Separator & Separator ' Modified Ver 6.2
                        Dim strPANRemark As String = Trim(IIf(IsDBNull(oSqlDr("PAN")) = True, "", oSqlDr("PAN"))) ' Modified Ver 6.2
                        If strPANRemark <> "PANAPPLIED" AndAlso strPANRemark <> "PANINVALID" AndAlso strPANRemark <> "PANNOTAVBL" Then ' Modified Ver 6.2
                            strSplit = strSplit & Separator
                        Else
                            strSplit = strSplit & Trim(IIf(IsDBNull(oSqlDr("PAN")) = True, "", oSqlDr("PAN"))) & Separator
                        End If
                        ' The employee name is trimmed, with DBNull treated as empty.
                        strSplit = strSplit & Trim(IIf(IsDBNull(oSqlDr("EmployeeName")) = True, "", oSqlDr("EmployeeName"))) & Separator
                        ' Tax, surcharge, cess and total are written from the row, with DBNull
                        ' read as 0. TotalTDS appears twice: in the total field, and again after
                        ' one empty field.
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(oSqlDr("TDS")) = True, 0, oSqlDr("TDS"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(oSqlDr("Surcharge")) = True, 0, oSqlDr("Surcharge"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(oSqlDr("EduCess")) = True, 0, oSqlDr("EduCess"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(oSqlDr("TotalTDS")) = True, 0, oSqlDr("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & Separator & Separator
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(oSqlDr("TotalTDS")) = True, 0, oSqlDr("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & Separator & Separator & Separator
                        ' AmountPaid comes next, then PaymentDate; a missing or unparsable date
                        ' leaves an empty field.
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(oSqlDr("AmountPaid")) = True, 0, oSqlDr("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                        If IsDate(IIf(IsDBNull(oSqlDr("PaymentDate")) = True, "", oSqlDr("PaymentDate"))) Then
                            strSplit = strSplit & CDate(IIf(IsDBNull(oSqlDr("PaymentDate")) = True, "", oSqlDr("PaymentDate"))).ToString("ddMMyyyy") & Separator
                        Else
                            strSplit = strSplit & Separator
                        End If
                        ' The deduction date is written only when TotalTDS is positive. A row with
                        ' 0 tax gets an empty date even if DeductionDate holds a value.
                        If Val(IIf(IsDBNull(oSqlDr("TotalTDS")) = True, 0, oSqlDr("TotalTDS"))) <= 0 Then
                            strSplit = strSplit & Separator
                        Else
                            If IsDate(IIf(IsDBNull(oSqlDr("DeductionDate")) = True, "", oSqlDr("DeductionDate"))) Then
                                strSplit = strSplit & CDate(IIf(IsDBNull(oSqlDr("DeductionDate")) = True, "", oSqlDr("DeductionDate"))).ToString("ddMMyyyy") & Separator
                            Else
                                strSplit = strSplit & Separator
                            End If
                        End If
                        ' Every DD record repeats the challan date from grid column 14, followed
                        ' by four empty fields.
                        If IsDate(sprChallan_Sheet1.Cells(lngRow, 14).Text) Then
                            strSplit = strSplit & CDate(sprChallan_Sheet1.Cells(lngRow, 14).Text).ToString("ddMMyyyy") & Separator & Separator & Separator & Separator & Separator
                        Else
                            strSplit = strSplit & Separator & Separator & Separator & Separator & Separator
                        End If
                        ' Only the first character of ReasonForDeduction is written; a blank value
                        ' leaves the field empty. Two empty fields follow either way.
                        If IIf(IsDBNull(oSqlDr("ReasonForDeduction")) = True, "", oSqlDr("ReasonForDeduction")).ToString.Trim = "" Then
                            strSplit = strSplit & Separator & Separator & Separator
                        Else
                            strSplit = strSplit & IIf(IsDBNull(oSqlDr("ReasonForDeduction")) = True, "", oSqlDr("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & Separator & Separator & Separator
                        End If
                        ' The section is cut to its last three characters, so "SEC192" becomes
                        ' "192". Strings.Right returns a shorter value whole.
                        If IIf(IsDBNull(oSqlDr("TDSSection")) = True, "", oSqlDr("TDSSection")).ToString.Trim <> "" Then
                            strSplit = strSplit & Strings.Right(IIf(IsDBNull(oSqlDr("TDSSection")) = True, "", oSqlDr("TDSSection")).ToString.Trim, 3) & Separator
                        Else
                            strSplit = strSplit & Separator
                        End If
                        ' The certificate number is trimmed. Nineteen empty fields then close the
                        ' DD record.
                        strSplit = strSplit & IIf(IsDBNull(oSqlDr("CertNo")) = True, "", oSqlDr("CertNo")).ToString.Trim & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        ' Both counters advance just before the print. The record already holds
                        ' the old values, and the next record gets the following numbers.
                        lnLineNumber = lnLineNumber + 1
                        lngJ = lngJ + 1
                        PrintLine(2, strSplit)
                    End While
                    ' The reader is closed before the next challan's count query opens a new one.
                    oSqlDr.Close()
                Else
                    ' This MySQL loop reproduces the SQL Server loop field for field. The two must
                    ' stay identical, or the generated file would differ by database.
                    Dim oSqlDr As MySqlDataReader = GetReaderMysql(strSql)
                    While oSqlDr.Read
                        strSplit = ""
                        strSplit = strSplit & lnLineNumber & Separator
                        strSplit = strSplit & "DD^1" & Separator
                        strSplit = strSplit & (lngRow + 1) & Separator
                        strSplit = strSplit & lngJ & Separator
                        strSplit = strSplit & "O" & Separator ' Added ver 6.2
                        ' The employee reference is formatted in the same way as in the SQL Server
                        ' branch: nine digits when present, as is when empty.
                        If IIf(IsDBNull(oSqlDr("EmpRefNo")) = True, "", oSqlDr("EmpRefNo")).ToString <> "" Then ' Added 2.2019
                            strSplit = strSplit & Format(Val(IIf(IsDBNull(oSqlDr("EmpRefNo")) = True, "", oSqlDr("EmpRefNo"))), "000000000") & Separator & Separator & Separator
                        Else
                            strSplit = strSplit & IIf(IsDBNull(oSqlDr("EmpRefNo")) = True, "", oSqlDr("EmpRefNo")) & Separator & Separator & Separator
                        End If
                        ' The PAN handling, including the repeated placeholder field, matches the
                        ' SQL Server branch.
                        strSplit = strSplit & Trim(IIf(IsDBNull(oSqlDr("PAN")) = True, "", oSqlDr("PAN"))) & Separator & Separator ' Modified Ver 6.2
                        Dim strPANRemark As String = Trim(IIf(IsDBNull(oSqlDr("PAN")) = True, "", oSqlDr("PAN"))) ' Modified Ver 6.2
                        If strPANRemark <> "PANAPPLIED" AndAlso strPANRemark <> "PANINVALID" AndAlso strPANRemark <> "PANNOTAVBL" Then ' Modified Ver 6.2
                            strSplit = strSplit & Separator
                        Else
                            strSplit = strSplit & Trim(IIf(IsDBNull(oSqlDr("PAN")) = True, "", oSqlDr("PAN"))) & Separator
                        End If
                        strSplit = strSplit & Trim(IIf(IsDBNull(oSqlDr("EmployeeName")) = True, "", oSqlDr("EmployeeName"))) & Separator
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(oSqlDr("TDS")) = True, 0, oSqlDr("TDS"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(oSqlDr("Surcharge")) = True, 0, oSqlDr("Surcharge"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(oSqlDr("EduCess")) = True, 0, oSqlDr("EduCess"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(oSqlDr("TotalTDS")) = True, 0, oSqlDr("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & Separator & Separator
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(oSqlDr("TotalTDS")) = True, 0, oSqlDr("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & Separator & Separator & Separator
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(oSqlDr("AmountPaid")) = True, 0, oSqlDr("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                        If IsDate(IIf(IsDBNull(oSqlDr("PaymentDate")) = True, "", oSqlDr("PaymentDate"))) Then
                            strSplit = strSplit & CDate(IIf(IsDBNull(oSqlDr("PaymentDate")) = True, "", oSqlDr("PaymentDate"))).ToString("ddMMyyyy") & Separator
                        Else
                            strSplit = strSplit & Separator
                        End If
                        ' The same rule applies here: the deduction date is written only for a
                        ' positive TotalTDS.
                        If Val(IIf(IsDBNull(oSqlDr("TotalTDS")) = True, 0, oSqlDr("TotalTDS"))) <= 0 Then
                            strSplit = strSplit & Separator
                        Else
                            If IsDate(IIf(IsDBNull(oSqlDr("DeductionDate")) = True, "", oSqlDr("DeductionDate"))) Then
                                strSplit = strSplit & CDate(IIf(IsDBNull(oSqlDr("DeductionDate")) = True, "", oSqlDr("DeductionDate"))).ToString("ddMMyyyy") & Separator
                            Else
                                strSplit = strSplit & Separator
                            End If
                        End If
                        If IsDate(sprChallan_Sheet1.Cells(lngRow, 14).Text) Then
                            strSplit = strSplit & CDate(sprChallan_Sheet1.Cells(lngRow, 14).Text).ToString("ddMMyyyy") & Separator & Separator & Separator & Separator & Separator
                        Else
                            strSplit = strSplit & Separator & Separator & Separator & Separator & Separator
                        End If
                        If IIf(IsDBNull(oSqlDr("ReasonForDeduction")) = True, "", oSqlDr("ReasonForDeduction")).ToString.Trim = "" Then
                            strSplit = strSplit & Separator & Separator & Separator
                        Else
                            ' Only the first character of the trimmed reason is written, as in the
                            ' SQL Server branch.
                            strSplit = strSplit & IIf(IsDBNull(oSqlDr("ReasonForDeduction")) = True, "", oSqlDr("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & Separator & Separator & Separator
                        End If
                        If IIf(IsDBNull(oSqlDr("TDSSection")) = True, "", oSqlDr("TDSSection")).ToString.Trim <> "" Then
                            strSplit = strSplit & Strings.Right(IIf(IsDBNull(oSqlDr("TDSSection")) = True, "", oSqlDr("TDSSection")).ToString.Trim, 3) & Separator
                        Else
                            strSplit = strSplit & Separator
                        End If
                        strSplit = strSplit & IIf(IsDBNull(oSqlDr("CertNo")) = True, "", oSqlDr("CertNo")).ToString.Trim & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        lnLineNumber = lnLineNumber + 1
                        lngJ = lngJ + 1
                        ' The record is printed after both counters have been advanced, the same
                        ' as in the SQL Server loop.
                        PrintLine(2, strSplit)
                    End While
                    oSqlDr.Close()
                End If
            Next
            ' SD records and their sub-records exist only in the Q4 file.
            If cboQuarter.Text = "Q4" Then
                Dim dtChapVIA As New DataTable
                ' The deduction table name uses underscores in place of the hyphen: "2021-2022"
                ' gives TDS_ComputationChapVIDetails_2021_2022, so the name is used without
                ' brackets or backticks.
                Dim strTableNameChapVIA = "TDS_ComputationChapVIDetails_" & lblFY.Text.Replace("-", "_")
                If Not blnIsMySql Then
                    ' Deductions with a positive DeductibleAmount are loaded once for all
                    ' employees, ordered by SalaryID then ID. A row with NULL or zero deductible
                    ' amount never reaches the counts or the C6A and P6A records.
                    strSql = "Select ID,SalaryID,SectionID,GrossAmount,QualifyingAmount,DeductibleAmount From " & strTableNameChapVIA & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Isnull(DeductibleAmount,0) > 0 Order by SalaryID,ID"
                Else
                    strSql = "Select ID,SalaryID,SectionID,GrossAmount,QualifyingAmount,DeductibleAmount From " & strTableNameChapVIA & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Ifnull(DeductibleAmount,0) > 0 Order by SalaryID,ID"
                End If

                ' Each employee's rows are picked out of this one table later with
                ' DataTable.Select on SalaryID, so the database is not queried per employee.
                dtChapVIA = GetTable(strSql)
                Dim lngID As Long, lngSalaryID As Integer, lngCount As Integer
                Dim lngEmpSNo As Long

                Dim oDTR As DataRow
                Dim strSectionID As String
                Dim strTableNameAnnual As String
                If Not blnIsMySql Then
                    strTableNameAnnual = "[TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text & "]"
                Else
                    strTableNameAnnual = "`TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text & "`"
                End If
                strSplit = ""
                ' The annual rows are ordered by ID, so salary serials follow ID order. The same
                ' rows supply both the SD loop and the 94P pass.
                strSql = "Select * From " & strTableNameAnnual & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType = '" & cboReturnType.Text & "' Order by ID "
                ' lngRow is reused here as the one-based salary serial. It advances only at the
                ' end of the loop body.
                lngRow = 1
                Dim dtMain As DataTable = GetTable(strSql)
                For lngEmpSNo = 0 To dtMain.Rows.Count - 1
                    ' The row's ID is the key that joins it to its deduction rows through
                    ' SalaryID.
                    lngID = Val(dtMain.Rows(lngEmpSNo)("ID").ToString())
                    ' From 2021-2022, rows marked S94P or O94P are skipped here and written in
                    ' their own pass after this loop. Continue For also skips the lngRow
                    ' increment, so these rows take no salary serial. For earlier years they are
                    ' written as ordinary SD records.
                    If (dtMain.Rows(lngEmpSNo)("Section94P").ToString = "S94P" Or dtMain.Rows(lngEmpSNo)("Section94P").ToString = "O94P") And lblFY.Text >= "2021-2022" Then
                        Continue For
                    End If
                    ' Both counters restart at 0 for every employee.
                    Dim iTempCountN As Integer = 0 ' Modifed Ver 4.9 On 20210210
                    Dim iTempCount3g As Integer = 0 ' Modifed Ver 4.9 On 20210210

                    strSplit = ""
                    strSplit = strSplit & lnLineNumber & Separator
                    ' "SD" plus "^1" carries the record tag and a fixed value with an inline
                    ' delimiter.
                    strSplit = strSplit & "SD" & "^1" & Separator
                    strSplit = strSplit & lngRow & Separator
                    ' A fixed "A" and one empty field come before the PAN.
                    strSplit = strSplit & "A" & Separator & Separator ' Modified Ver 6.0 (remove nos field under appe)
                    strSplit = strSplit & Trim(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("PAN")) = True, "", dtMain.Rows(lngEmpSNo)("PAN"))) & Separator & Separator
                    strSplit = strSplit & Trim(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("EmployeeName")) = True, "", dtMain.Rows(lngEmpSNo)("EmployeeName"))) & Separator
                    ' Category "V" is written as an empty field. Every other category, including
                    ' blank, is written trimmed.
                    If Trim(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("Category")) = True, "", dtMain.Rows(lngEmpSNo)("Category"))) = "V" Then
                        strSplit = strSplit & Separator
                    Else
                        strSplit = strSplit & Trim(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("Category")) = True, "", dtMain.Rows(lngEmpSNo)("Category"))) & Separator
                    End If
                    'Added Ver 6.0
                    If IsDate(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("PeriodFrom")) = True, "", dtMain.Rows(lngEmpSNo)("PeriodFrom"))) Then
                        strSplit = strSplit & CDate(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("PeriodFrom")) = True, "", dtMain.Rows(lngEmpSNo)("PeriodFrom"))).ToString("ddMMyyyy") & Separator
                    Else
                        strSplit = strSplit & Separator
                    End If
                    ' PeriodTo, like PeriodFrom just above, is written as ddMMyyyy when parseable
                    ' and left empty otherwise.
                    If IsDate(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("PeriodTo")) = True, "", dtMain.Rows(lngEmpSNo)("PeriodTo"))) Then
                        strSplit = strSplit & CDate(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("PeriodTo")) = True, "", dtMain.Rows(lngEmpSNo)("PeriodTo"))).ToString("ddMMyyyy") & Separator
                    Else
                        strSplit = strSplit & Separator
                    End If
                    ' TotalSalary is followed by one empty field before the deduction count.
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("TotalSalary")) = True, 0, dtMain.Rows(lngEmpSNo)("TotalSalary"))), 2, TriState.True, TriState.False, TriState.False) & Separator & Separator
                    ' iTempCountN counts how many of entertainment tax, professional tax and
                    ' standard deduction are positive, so it runs from 0 to 3. It must match the
                    ' number of S16 records written after this SD record.
                    If Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("EntertainmentTax")) = True, 0, dtMain.Rows(lngEmpSNo)("EntertainmentTax"))) > 0 Then iTempCountN = iTempCountN + 1 ' Modifed Ver 4.9 On 20210210
                    If Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("ProfTax")) = True, 0, dtMain.Rows(lngEmpSNo)("ProfTax"))) > 0 Then iTempCountN = iTempCountN + 1 ' Modifed Ver 4.9 On 20210210
                    If Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("StandDeduction16ia")) = True, 0, dtMain.Rows(lngEmpSNo)("StandDeduction16ia"))) > 0 Then iTempCountN = iTempCountN + 1 ' Modifed Ver 4.9 On 20210210
                    strSplit = strSplit & iTempCountN & Separator
                    ' The next field is the sum of the three amounts, with DBNull read as 0: for
                    ' example 0 + 2500 + 50000 gives 52500.00.
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("EntertainmentTax")) = True, 0, dtMain.Rows(lngEmpSNo)("EntertainmentTax"))) + Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("ProfTax")) = True, 0, dtMain.Rows(lngEmpSNo)("ProfTax"))) + Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("StandDeduction16ia")) = True, 0, dtMain.Rows(lngEmpSNo)("StandDeduction16ia"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    ' Income from salary, income from house property and gross total income
                    ' follow, then one empty field.
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("TotalSalaryIncome")) = True, 0, dtMain.Rows(lngEmpSNo)("TotalSalaryIncome"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("HPIncome")) = True, 0, dtMain.Rows(lngEmpSNo)("HPIncome"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("GrossTotalIncome")) = True, 0, dtMain.Rows(lngEmpSNo)("GrossTotalIncome"))), 2, TriState.True, TriState.False, TriState.False) & Separator & Separator

                    ' iTempCount3g adds one for each deduction row of a listed section, plus one
                    ' more if any row of another section exists; 80CCE rows add nothing. Rows for
                    ' 80C, 80D, 80U and 80DD give 2 + 1 = 3, which matches the OTHERS, 80C and 80D
                    ' records written later.
                    lngCount = 0
                    ' With no deduction rows for this ID, Length is 0 and the loop runs from 0 to
                    ' −1, so it does not execute.
                    For lngSalaryID = 0 To (Val(dtChapVIA.Select("SalaryID =" & lngID.ToString).Length) - 1) ' Modified Ver 2.5 Added (- 1)
                        oDTR = dtChapVIA.Select("SalaryID =" & lngID.ToString)(lngSalaryID)
                        ' Section IDs are trimmed and upper-cased before matching, so " 80c"
                        ' matches "80C".
                        strSectionID = oDTR.Item("SectionID").ToString.Trim.ToUpper
                        Select Case strSectionID
                            Case "80C", "80CCC", "80CCD(1)", "80CCD(1B)", "80CCD(2)", "80D", "80E", "80G", "80TTA", "80CCH", "80CCH(1)" ' Modified Ver 2.4
                                iTempCount3g += 1 ' Modifed Ver 4.9 On 20210210
                            Case "80CCE"
                            Case Else
                                lngCount = lngCount + 1
                        End Select
                    Next
                    If lngCount > 0 Then
                        iTempCount3g = iTempCount3g + 1
                    End If

                    ' The deduction count must be written before the sub-records, because the SD
                    ' record announces how many C6A records follow.
                    strSplit = strSplit & iTempCount3g & Separator
                    ' Tax figures are copied from the annual row in this order, with DBNull as
                    ' 0.00.
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("TotalChapVIADeduction")) = True, 0, dtMain.Rows(lngEmpSNo)("TotalChapVIADeduction"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("TotalTaxableIncome")) = True, 0, dtMain.Rows(lngEmpSNo)("TotalTaxableIncome"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("TaxOnIncome")) = True, 0, dtMain.Rows(lngEmpSNo)("TaxOnIncome"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("Surcharge")) = True, 0, dtMain.Rows(lngEmpSNo)("Surcharge"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("EduCess")) = True, 0, dtMain.Rows(lngEmpSNo)("EduCess"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("Relief89")) = True, 0, dtMain.Rows(lngEmpSNo)("Relief89"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("TotalTaxPayable")) = True, 0, dtMain.Rows(lngEmpSNo)("TotalTaxPayable"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("TotalTDS")) = True, 0, dtMain.Rows(lngEmpSNo)("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("ExcessShortfall")) = True, 0, dtMain.Rows(lngEmpSNo)("ExcessShortfall"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    ' Ded80CCE is followed by two empty fields.
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("Ded80CCE")) = True, 0, dtMain.Rows(lngEmpSNo)("Ded80CCE"))), 2, TriState.True, TriState.False, TriState.False) & Separator & Separator & Separator
                    ' Taxable amounts and TDS for the current and the previous employer follow, in
                    ' that order.
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("CurrEmplrTaxableAmt")) = True, 0, dtMain.Rows(lngEmpSNo)("CurrEmplrTaxableAmt"))), 2, TriState.True, TriState.False, TriState.False) & Separator ' Modified Ver 6.0
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("PrevEmplrTaxableAmt")) = True, 0, dtMain.Rows(lngEmpSNo)("PrevEmplrTaxableAmt"))), 2, TriState.True, TriState.False, TriState.False) & Separator ' Modified Ver 6.0
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("TDSCurrEmployer")) = True, 0, dtMain.Rows(lngEmpSNo)("TDSCurrEmployer"))), 2, TriState.True, TriState.False, TriState.False) & Separator ' Modified Ver 6.0
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("TDSPrevEmployer")) = True, 0, dtMain.Rows(lngEmpSNo)("TDSPrevEmployer"))), 2, TriState.True, TriState.False, TriState.False) & Separator ' Modified Ver 6.0
                    ' Only the first character of WhetherHigherRate is written; a blank value
                    ' leaves the field empty.
                    If IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("WhetherHigherRate")) = True, "", dtMain.Rows(lngEmpSNo)("WhetherHigherRate")).ToString.Trim = "" Then
                        strSplit = strSplit & Separator
                    Else
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("WhetherHigherRate")) = True, "", dtMain.Rows(lngEmpSNo)("WhetherHigherRate")).ToString.Substring(0, 1) & Separator
                    End If
                    ' ToString of DBNull is empty, so a NULL or empty flag is written as "N". Any
                    ' other stored value is written unchanged.
                    If dtMain.Rows(lngEmpSNo).Item("WhetherHRAClaim").ToString = "" Then
                        strSplit = strSplit & "N" & Separator
                    Else
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("WhetherHRAClaim")) = True, "", dtMain.Rows(lngEmpSNo)("WhetherHRAClaim")) & Separator
                    End If
                    ' Landlord details are written only when the flag is exactly "Y". The count is
                    ' the number of non-blank landlord PANs among the four, and all four PAN/name
                    ' pairs follow regardless. PANs in slots 1 and 3, for example, give a count of
                    ' 2, with slot 2 written empty.
                    If IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("WhetherHRAClaim")) = True, "", dtMain.Rows(lngEmpSNo)("WhetherHRAClaim")) = "Y" Then
                        Dim lngHRAPANCount As Integer = 0
                        If Not String.IsNullOrEmpty(dtMain.Rows(lngEmpSNo).Item("PANOfLandlord1").ToString.Trim) Then
                            lngHRAPANCount = lngHRAPANCount + 1
                        End If
                        If Not String.IsNullOrEmpty(dtMain.Rows(lngEmpSNo).Item("PANOfLandlord2").ToString.Trim) Then
                            lngHRAPANCount = lngHRAPANCount + 1
                        End If
                        If Not String.IsNullOrEmpty(dtMain.Rows(lngEmpSNo).Item("PANOfLandlord3").ToString.Trim) Then
                            lngHRAPANCount = lngHRAPANCount + 1
                        End If
                        If Not String.IsNullOrEmpty(dtMain.Rows(lngEmpSNo).Item("PANOfLandlord4").ToString.Trim) Then
                            lngHRAPANCount = lngHRAPANCount + 1
                        End If
                        strSplit = strSplit & lngHRAPANCount.ToString & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("PANOfLandlord1")) = True, "", dtMain.Rows(lngEmpSNo)("PANOfLandlord1")) & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("NameOfLandlord1")) = True, "", dtMain.Rows(lngEmpSNo)("NameOfLandlord1")) & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("PANOfLandlord2")) = True, "", dtMain.Rows(lngEmpSNo)("PANOfLandlord2")) & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("NameOfLandlord2")) = True, "", dtMain.Rows(lngEmpSNo)("NameOfLandlord2")) & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("PANOfLandlord3")) = True, "", dtMain.Rows(lngEmpSNo)("PANOfLandlord3")) & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("NameOfLandlord3")) = True, "", dtMain.Rows(lngEmpSNo)("NameOfLandlord3")) & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("PANOfLandlord4")) = True, "", dtMain.Rows(lngEmpSNo)("PANOfLandlord4")) & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("NameOfLandlord4")) = True, "", dtMain.Rows(lngEmpSNo)("NameOfLandlord4")) & Separator
                    Else
                        ' Without the "Y" flag, the count is "0" and eight empty fields keep the
                        ' positions of the four pairs.
                        strSplit = strSplit & "0" & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                    End If
                    ' The lender block follows the same rules as the landlord block. A blank flag
                    ' writes "N"; only "Y" writes the PAN count and four PAN/name pairs; any other
                    ' value writes "0" and eight empty fields.
                    If dtMain.Rows(lngEmpSNo).Item("WhetherInterestPaidToLender").ToString = "" Then
                        strSplit = strSplit & "N" & Separator
                    Else
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("WhetherInterestPaidToLender")) = True, "", dtMain.Rows(lngEmpSNo)("WhetherInterestPaidToLender")) & Separator
                    End If
                    If IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("WhetherInterestPaidToLender")) = True, "", dtMain.Rows(lngEmpSNo)("WhetherInterestPaidToLender")) = "Y" Then
                        Dim lngPANCount As Integer = 0
                        If Not String.IsNullOrEmpty(dtMain.Rows(lngEmpSNo).Item("PANOfLender1").ToString.Trim) Then
                            lngPANCount = lngPANCount + 1
                        End If
                        If Not String.IsNullOrEmpty(dtMain.Rows(lngEmpSNo).Item("PANOfLender2").ToString.Trim) Then
                            lngPANCount = lngPANCount + 1
                        End If
                        If Not String.IsNullOrEmpty(dtMain.Rows(lngEmpSNo).Item("PANOfLender3").ToString.Trim) Then
                            lngPANCount = lngPANCount + 1
                        End If
                        If Not String.IsNullOrEmpty(dtMain.Rows(lngEmpSNo).Item("PANOfLender4").ToString.Trim) Then
                            lngPANCount = lngPANCount + 1
                        End If
                        ' The lender count reflects only non-blank PANs, whether or not names are
                        ' filled.
                        strSplit = strSplit & lngPANCount.ToString & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("PANOfLender1")) = True, "", dtMain.Rows(lngEmpSNo)("PANOfLender1")) & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("NameOfLender1")) = True, "", dtMain.Rows(lngEmpSNo)("NameOfLender1")) & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("PANOfLender2")) = True, "", dtMain.Rows(lngEmpSNo)("PANOfLender2")) & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("NameOfLender2")) = True, "", dtMain.Rows(lngEmpSNo)("NameOfLender2")) & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("PANOfLender3")) = True, "", dtMain.Rows(lngEmpSNo)("PANOfLender3")) & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("NameOfLender3")) = True, "", dtMain.Rows(lngEmpSNo)("NameOfLender3")) & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("PANOfLender4")) = True, "", dtMain.Rows(lngEmpSNo)("PANOfLender4")) & Separator
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("NameOfLender4")) = True, "", dtMain.Rows(lngEmpSNo)("NameOfLender4")) & Separator
                    Else
                        strSplit = strSplit & "0" & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                        strSplit = strSplit & Separator
                    End If
                    ' The superannuation block uses the same flag rule. When the flag is "Y",
                    ' seven fields follow; otherwise seven empty fields keep the layout.
                    If dtMain.Rows(lngEmpSNo).Item("WhetherContributionsPaidByTrusteesSuperannuationFund").ToString = "" Then
                        strSplit = strSplit & "N" & Separator
                    Else
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("WhetherContributionsPaidByTrusteesSuperannuationFund")) = True, "", dtMain.Rows(lngEmpSNo)("WhetherContributionsPaidByTrusteesSuperannuationFund")) & Separator
                    End If
                    If IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("WhetherContributionsPaidByTrusteesSuperannuationFund")) = True, "", dtMain.Rows(lngEmpSNo)("WhetherContributionsPaidByTrusteesSuperannuationFund")) = "Y" Then
                        strSplit = strSplit & IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("NameOfSuperannuationFund")) = True, "", dtMain.Rows(lngEmpSNo)("NameOfSuperannuationFund")) & Separator
                        ' Both contribution dates are written as ddMMyyyy when parseable and left
                        ' empty otherwise.
                        If IsDate(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("DateFromWhichContributed")) = True, "", dtMain.Rows(lngEmpSNo)("DateFromWhichContributed"))) Then
                            strSplit = strSplit & CDate(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("DateFromWhichContributed")) = True, "", dtMain.Rows(lngEmpSNo)("DateFromWhichContributed"))).ToString("ddMMyyyy") & Separator
                        Else
                            strSplit = strSplit & Separator
                        End If
                        If IsDate(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("DateToWhichContributed")) = True, "", dtMain.Rows(lngEmpSNo)("DateToWhichContributed"))) Then
                            strSplit = strSplit & CDate(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("DateToWhichContributed")) = True, "", dtMain.Rows(lngEmpSNo)("DateToWhichContributed"))).ToString("ddMMyyyy") & Separator
                        Else
                            strSplit = strSplit & Separator
                        End If
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("AmountOfContributionRepaid")) = True, 0, dtMain.Rows(lngEmpSNo)("AmountOfContributionRepaid"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                        ' The average rate is rounded to four places and printed with four
                        ' decimals, so 12.34567 becomes "12.3457". All other amounts use two
                        ' decimals.
                        strSplit = strSplit & FormatNumber(Math.Round(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("AverageRateOfDeductionOfTax")) = True, 0, dtMain.Rows(lngEmpSNo)("AverageRateOfDeductionOfTax"))), 4), 4, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("AmountOfTaxDeductedOnSuperannuationFund")) = True, 0, dtMain.Rows(lngEmpSNo)("AmountOfTaxDeductedOnSuperannuationFund"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("GrossTotalIncomeIncludingContribution")) = True, 0, dtMain.Rows(lngEmpSNo)("GrossTotalIncomeIncludingContribution"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    Else
                        strSplit = strSplit & Separator ' Name of Fund
                        strSplit = strSplit & Separator ' Date from Which Contributed
                        strSplit = strSplit & Separator ' Date To Which Contributed
                        strSplit = strSplit & Separator ' Amount of Contribution Repaid
                        strSplit = strSplit & Separator ' Average Rate of Deduction of Tax
                        strSplit = strSplit & Separator ' Tax Deducted on Superannuation Fund
                        strSplit = strSplit & Separator ' Gross Total Income Including Contribution
                    End If
                    ' Salary, perquisites and profit in lieu are written without any year or
                    ' regime condition.
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("SalaryAndAllow")) = True, 0, dtMain.Rows(lngEmpSNo)("SalaryAndAllow"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("Perquisites")) = True, 0, dtMain.Rows(lngEmpSNo)("Perquisites"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("ProfitInLieu")) = True, 0, dtMain.Rows(lngEmpSNo)("ProfitInLieu"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    ' The travel concession is blanked in two cases: from 2023-2024 when
                    ' OptedNewRegime is "N", and from 2020-2021 to 2022-2023 when it is "Y".
                    ' Before 2020-2021 it is always written. HRA and the 16(ii) and 16(iii)
                    ' amounts below follow the same rule.
                    If lblFY.Text >= "2023-2024" And dtMain.Rows(lngEmpSNo).Item("OptedNewRegime").ToString = "N" Then
                        strSplit = strSplit & Separator
                    Else
                        If lblFY.Text >= "2020-2021" And lblFY.Text <= "2022-2023" And dtMain.Rows(lngEmpSNo).Item("OptedNewRegime").ToString = "Y" Then
                            strSplit = strSplit & Separator
                        Else
                            strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("TravelConcession10Of5")) = True, 0, dtMain.Rows(lngEmpSNo)("TravelConcession10Of5"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                        End If
                    End If
                    ' Gratuity, commuted pension and leave encashment are written in every year.
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("Gratuity10of10")) = True, 0, dtMain.Rows(lngEmpSNo)("Gratuity10of10"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("CommutedPension10of10A")) = True, 0, dtMain.Rows(lngEmpSNo)("CommutedPension10of10A"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("LeaveEncashment10Of10AA")) = True, 0, dtMain.Rows(lngEmpSNo)("LeaveEncashment10Of10AA"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    ' HRA is blanked under the same year and regime rule as the travel concession
                    ' above.
                    If lblFY.Text >= "2023-2024" And dtMain.Rows(lngEmpSNo).Item("OptedNewRegime").ToString = "N" Then
                        strSplit = strSplit & Separator
                    Else
                        If lblFY.Text >= "2020-2021" And lblFY.Text <= "2022-2023" And dtMain.Rows(lngEmpSNo).Item("OptedNewRegime").ToString = "Y" Then
                            strSplit = strSplit & Separator
                        Else
                            strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("HRA10of13A")) = True, 0, dtMain.Rows(lngEmpSNo)("HRA10of13A"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                        End If
                    End If
                    ' The other exemptions, the allowance total, other income and the rebate
                    ' follow without conditions.
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("OtherSection10Exempt")) = True, 0, dtMain.Rows(lngEmpSNo)("OtherSection10Exempt"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("Allow10")) = True, 0, dtMain.Rows(lngEmpSNo)("Allow10"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("OtherIncome")) = True, 0, dtMain.Rows(lngEmpSNo)("OtherIncome"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("Rebate87A")) = True, 0, dtMain.Rows(lngEmpSNo)("Rebate87A"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    ' The regime flag defaults differently by year. From 2023-2024, anything but a
                    ' stored "N" writes "Y", so a blank value counts as "Y". From 2020-2021 to
                    ' 2022-2023, only a stored "Y" writes "Y". Earlier years leave the field
                    ' empty.
                    If lblFY.Text >= "2023-2024" Then
                        strSplit = strSplit & IIf(dtMain.Rows(lngEmpSNo)("OptedNewRegime").ToString = "N", "N", "Y") & Separator
                    Else
                        If lblFY.Text >= "2020-2021" And lblFY.Text <= "2022-2023" Then
                            strSplit = strSplit & IIf(dtMain.Rows(lngEmpSNo)("OptedNewRegime").ToString = "Y", "Y", "N") & Separator
                        Else
                            strSplit = strSplit & Separator
                        End If
                    End If
                    ' The special allowance field is filled from 2023-2024 and the other TDS/TCS
                    ' field from 2024-2025. Earlier years leave these fields empty, so the field
                    ' count stays the same.
                    If lblFY.Text >= "2023-2024" Then
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("OtherSplAllow10of14")) = True, 0, dtMain.Rows(lngEmpSNo)("OtherSplAllow10of14"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    Else
                        strSplit = strSplit & Separator
                    End If
                    If lblFY.Text >= "2024-2025" Then
                        strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("OtherTDSTCS")) = True, 0, dtMain.Rows(lngEmpSNo)("OtherTDSTCS"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                    Else
                        strSplit = strSplit & Separator
                    End If
                    ' Six empty fields close the SD record.
                    strSplit = strSplit & Separator
                    strSplit = strSplit & Separator
                    strSplit = strSplit & Separator
                    strSplit = strSplit & Separator
                    strSplit = strSplit & Separator
                    strSplit = strSplit & Separator
                    PrintLine(2, strSplit)

                    ' Sub-records for this employee follow at once. Each carries the same salary
                    ' serial lngRow and is numbered by lng16iiC from 1, in the order entertainment
                    ' tax, professional tax, standard deduction.
                    lnLineNumber = lnLineNumber + 1
                    strSplit = ""
                    Dim lng16iiC As Integer = 0
                    If iTempCountN > 0 Then
                        ' strSplit was cleared just above, so this first sub-record starts empty
                        ' without a reset of its own.
                        If Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("EntertainmentTax")) = True, 0, dtMain.Rows(lngEmpSNo)("EntertainmentTax"))) > 0 Then
                            lng16iiC += 1
                            strSplit = strSplit & lnLineNumber & Separator
                            strSplit = strSplit & "S16^1" & Separator
                            strSplit = strSplit & lngRow & Separator
                            strSplit = strSplit & lng16iiC & Separator
                            strSplit = strSplit & "16(ii)" & Separator
                            ' The amount field is blanked under the travel-concession rule, but
                            ' the S16 record and its serial are still written, so the count in the
                            ' SD record still matches.
                            If lblFY.Text >= "2023-2024" And dtMain.Rows(lngEmpSNo).Item("OptedNewRegime").ToString = "N" Then
                                strSplit = strSplit & Separator
                            Else
                                If lblFY.Text >= "2020-2021" And lblFY.Text <= "2022-2023" And dtMain.Rows(lngEmpSNo).Item("OptedNewRegime").ToString = "Y" Then
                                    strSplit = strSplit & Separator
                                Else
                                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("EntertainmentTax")) = True, 0, dtMain.Rows(lngEmpSNo)("EntertainmentTax"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                                End If
                            End If
                            PrintLine(2, strSplit)
                            lnLineNumber = lnLineNumber + 1
                        End If
                        ' The professional tax record gets the next number: 2 if an entertainment
                        ' tax record was written, otherwise 1.
                        If Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("ProfTax")) = True, 0, dtMain.Rows(lngEmpSNo)("ProfTax"))) > 0 Then
                            strSplit = ""
                            lng16iiC = lng16iiC + 1
                            strSplit = strSplit & lnLineNumber & Separator
                            strSplit = strSplit & "S16^1" & Separator
                            strSplit = strSplit & lngRow & Separator
                            strSplit = strSplit & lng16iiC & Separator
                            strSplit = strSplit & "16(iii)" & Separator
                            If lblFY.Text >= "2023-2024" And dtMain.Rows(lngEmpSNo).Item("OptedNewRegime").ToString = "N" Then
                                strSplit = strSplit & Separator
                            Else
                                If lblFY.Text >= "2020-2021" And lblFY.Text <= "2022-2023" And dtMain.Rows(lngEmpSNo).Item("OptedNewRegime").ToString = "Y" Then
                                    strSplit = strSplit & Separator
                                Else
                                    strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("ProfTax")) = True, 0, dtMain.Rows(lngEmpSNo)("ProfTax"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                                End If
                            End If
                            PrintLine(2, strSplit)
                            lnLineNumber = lnLineNumber + 1
                        End If
                        ' The standard deduction record carries its amount in every year and
                        ' regime, unlike the two records above.
                        If lblFY.Text >= "2018-2019" Then ' Added Ver 5.9 As Per email on 10022020 amendment
                            If Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("StandDeduction16ia")) = True, 0, dtMain.Rows(lngEmpSNo)("StandDeduction16ia"))) > 0 Then
                                strSplit = ""
                                lng16iiC = lng16iiC + 1
                                strSplit = strSplit & lnLineNumber & Separator
                                strSplit = strSplit & "S16^1" & Separator
                                strSplit = strSplit & lngRow & Separator
                                strSplit = strSplit & lng16iiC & Separator
                                strSplit = strSplit & "16(ia)" & Separator
                                strSplit = strSplit & FormatNumber(Val(IIf(IsDBNull(dtMain.Rows(lngEmpSNo)("StandDeduction16ia")) = True, 0, dtMain.Rows(lngEmpSNo)("StandDeduction16ia"))), 2, TriState.True, TriState.False, TriState.False) & Separator
                                PrintLine(2, strSplit)
                                lnLineNumber = lnLineNumber + 1
                            End If ' End Ver 5.9
                        End If ' lblFy in 2018-2019
                    End If

                    ' C6A records are written only when the count in the SD record is positive.
                    ' They are grouped by section, so repeated rows of one section produce one
                    ' record.
                    If iTempCount3g > 0 Then
                        ' All section totals start at 0 for each employee, so nothing carries over
                        ' between employees.
                        Dim sng80C As Double = 0, lng80CPany As Integer = 0

                        Dim sng80CBase As Double = 0, sng80CCCBase As Double = 0, sng80CCD1Base As Double = 0, sng80CCD2BBase As Double = 0, sng80CCD2Base As Double = 0
                        Dim sng80DBase As Double = 0, sng80EBase As Double = 0, sng80GBase As Double = 0, sng80TTABase As Double = 0, sng80CCHBase As Double = 0, sng80CCH1Base As Double = 0
                        Dim sng80CQualifying As Double = 0, sng80CCCQualifying As Double = 0, sng80CCD1Qualifying As Double = 0, sng80CCD2BQualifying As Double = 0, sng80CCD2Qualifying As Double = 0
                        Dim sng80DQualifying As Double = 0, sng80EQualifying As Double = 0, sng80GQualifying As Double = 0, sng80TTAQualifying As Double = 0, sng80CCHQualifying As Double = 0, sng80CCH1Qualifying As Double = 0
                        Dim sng80GQualifyingAmt As Double = 0, sng80TTAQualifyingAmt As Double = 0, sngOthersGross As Double = 0, sngOthersQualifying As Double = 0

                        ' Each deduction row is rounded to two places before it is added, so every
                        ' total is a sum of rounded values. The Base variables sum
                        ' DeductibleAmount and the Qualifying variables sum GrossAmount. Only 80G,
                        ' 80TTA and the pooled sections also sum QualifyingAmount.
                        For lngSalaryID = 0 To (Val(dtChapVIA.Select("SalaryID =" & lngID.ToString).Length) - 1) ' Modified Ver 2.5 Added (- 1)
                            oDTR = dtChapVIA.Select("SalaryID =" & lngID.ToString)(lngSalaryID)
                            Select Case oDTR.Item("SectionID").ToString.Trim.ToUpper
                                Case "80C" ' Modified Ver 2.4
                                    sng80CBase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                    sng80CQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                Case "80CCC"
                                    sng80CCCBase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                    sng80CCCQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                Case "80CCD(1)"
                                    sng80CCD1Base += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                    sng80CCD1Qualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                Case "80CCD(1B)"
                                    sng80CCD2BBase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                    sng80CCD2BQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                Case "80CCD(2)"
                                    sng80CCD2Base += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                    sng80CCD2Qualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                Case "80D"
                                    sng80DBase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                    sng80DQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                Case "80E"
                                    sng80EBase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                    sng80EQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                Case "80G"
                                    sng80GBase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                    sng80GQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                    sng80GQualifyingAmt += (Math.Round(Val(oDTR.Item("QualifyingAmount").ToString), 2))
                                Case "80TTA"
                                    sng80TTABase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                    sng80TTAQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                    sng80TTAQualifyingAmt += (Math.Round(Val(oDTR.Item("QualifyingAmount").ToString), 2))
                                Case "80CCH"
                                    sng80CCHBase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                    sng80CCHQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                Case "80CCH(1)"
                                    sng80CCH1Base += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                    sng80CCH1Qualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                ' Sections outside the named list are pooled into one OTHERS
                                ' total, except 80CCE. sng80C holds that pooled deductible sum,
                                ' not the 80C section.
                                Case Else
                                    If oDTR.Item("SectionID").ToString.Trim.ToUpper <> "80CCE" Then
                                        sng80C += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                        sngOthersGross += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                        sngOthersQualifying += (Math.Round(Val(oDTR.Item("QualifyingAmount").ToString), 2))
                                    End If
                            End Select
                        Next

                        ' Records are written in a fixed order: OTHERS first, then 80C through
                        ' 80CCH(1). Each is written only when its deductible total is positive,
                        ' and lng80CPany numbers them from 1 per employee.
                        If sng80C > 0 Then
                            strSplit = ""
                            lng80CPany = lng80CPany + 1
                            strSplit = strSplit & lnLineNumber & Separator
                            strSplit = strSplit & "C6A^1" & Separator
                            strSplit = strSplit & lngRow & Separator
                            strSplit = strSplit & lng80CPany & Separator
                            strSplit = strSplit & "OTHERS" & Separator
                            ' After the pooled deductible amount, the pooled gross and qualifying
                            ' totals follow.
                            strSplit = strSplit & FormatNumber(sng80C, 2, TriState.True, TriState.False, TriState.False) & Separator
                            If Val("9.5") >= 6.4 Then
                                strSplit = strSplit & FormatNumber(sngOthersGross, 2, TriState.True, TriState.False, TriState.False) & Separator
                                strSplit = strSplit & FormatNumber(sngOthersQualifying, 2, TriState.True, TriState.False, TriState.False) & Separator
                            End If
                            PrintLine(2, strSplit)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        If sng80CBase > 0 Then
                            strSplit = ""
                            lng80CPany = lng80CPany + 1
                            strSplit = strSplit & lnLineNumber & Separator
                            strSplit = strSplit & "C6A^1" & Separator
                            strSplit = strSplit & lngRow & Separator
                            strSplit = strSplit & lng80CPany & Separator
                            strSplit = strSplit & "80C" & Separator
                            ' 80C is capped at 150000, so 170000 becomes 150000. The capped value
                            ' stays in sng80CBase, where the 80CCC and 80CCD(1) limits below read
                            ' it.
                            sng80CBase = Val(IIf(sng80CBase > 150000, 150000, sng80CBase))
                            strSplit = strSplit & FormatNumber(sng80CBase, 2, TriState.True, TriState.False, TriState.False) & Separator
                            If Val("9.5") >= 6.4 Then
                                ' For 80C the second amount is the summed GrossAmount, and the
                                ' third field is left empty.
                                strSplit = strSplit & FormatNumber(sng80CQualifying, 2, TriState.True, TriState.False, TriState.False) & Separator
                                strSplit = strSplit & Separator
                            End If
                            PrintLine(2, strSplit)
                            lnLineNumber = lnLineNumber + 1
                        End If
                        If sng80CCCBase > 0 Then
                            strSplit = ""
                            lng80CPany = lng80CPany + 1
                            strSplit = strSplit & lnLineNumber & Separator
                            strSplit = strSplit & "C6A^1" & Separator
                            strSplit = strSplit & lngRow & Separator
                            strSplit = strSplit & lng80CPany & Separator
                            strSplit = strSplit & "80CCC" & Separator
                            ' 80CCC is limited to what is left of the 150000 shared with 80C. With
                            ' 80C at 140000 and 80CCC at 20000, the sum 160000 exceeds the cap, so
                            ' 80CCC becomes 10000. A negative remainder becomes 0.
                            If sng80CBase + sng80CCCBase > 150000 Then
                                sng80CCCBase = Val(IIf((150000 - sng80CBase) < 0, 0, (150000 - sng80CBase)))
                            End If
                            strSplit = strSplit & FormatNumber(sng80CCCBase, 2, TriState.True, TriState.False, TriState.False) & Separator
                            If Val("9.5") >= 6.4 Then
                                strSplit = strSplit & FormatNumber(sng80CCCQualifying, 2, TriState.True, TriState.False, TriState.False) & Separator
                                strSplit = strSplit & Separator
                            End If
                            PrintLine(2, strSplit)
                            lnLineNumber = lnLineNumber + 1
                        End If
                        If sng80CCD1Base > 0 Then
                            strSplit = ""
                            lng80CPany = lng80CPany + 1
                            strSplit = strSplit & lnLineNumber & Separator
                            strSplit = strSplit & "C6A^1" & Separator
                            strSplit = strSplit & lngRow & Separator
                            strSplit = strSplit & lng80CPany & Separator
                            strSplit = strSplit & "80CCD(1)" & Separator
                            ' 80CCD(1) gets what is left after 80C and 80CCC, as possibly reduced
                            ' above. 100000 + 30000 + 40000 = 170000 exceeds 150000, so 80CCD(1)
                            ' becomes 150000 − 130000 = 20000.
                            If sng80CBase + sng80CCCBase + sng80CCD1Base > 150000 Then
                                sng80CCD1Base = Val(IIf((150000 - sng80CBase - sng80CCCBase) < 0, 0, (150000 - sng80CBase - sng80CCCBase)))
                            End If
                            strSplit = strSplit & FormatNumber(sng80CCD1Base, 2, TriState.True, TriState.False, TriState.False) & Separator
                            If Val("9.5") >= 6.4 Then
                                strSplit = strSplit & FormatNumber(sng80CCD1Qualifying, 2, TriState.True, TriState.False, TriState.False) & Separator
                                strSplit = strSplit & Separator
                            End If
                            PrintLine(2, strSplit)
                            lnLineNumber = lnLineNumber + 1
                        End If
                        ' 80CCD(1B), 80CCD(2) and the later sections are written with their full
                        ' summed amounts, without the shared 150000 limit.
                        If sng80CCD2BBase > 0 Then
                            strSplit = ""
                            lng80CPany = lng80CPany + 1
                            strSplit = strSplit & lnLineNumber & Separator
                            strSplit = strSplit & "C6A^1" & Separator
                            strSplit = strSplit & lngRow & Separator
                            strSplit = strSplit & lng80CPany & Separator
                            strSplit = strSplit & "80CCD(1B)" & Separator
                            strSplit = strSplit & FormatNumber(sng80CCD2BBase, 2, TriState.True, TriState.False, TriState.False) & Separator
                            If Val("9.5") >= 6.4 Then
                                strSplit = strSplit & FormatNumber(sng80CCD2BQualifying, 2, TriState.True, TriState.False, TriState.False) & Separator
                                strSplit = strSplit & Separator
                            End If
                            PrintLine(2, strSplit)
                            lnLineNumber = lnLineNumber + 1
                        End If
                        If sng80CCD2Base > 0 Then
                            strSplit = ""
                            lng80CPany = lng80CPany + 1
                            strSplit = strSplit & lnLineNumber & Separator
                            strSplit = strSplit & "C6A^1" & Separator
                            strSplit = strSplit & lngRow & Separator
                            strSplit = strSplit & lng80CPany & Separator
                            strSplit = strSplit & "80CCD(2)" & Separator
                            strSplit = strSplit & FormatNumber(sng80CCD2Base, 2, TriState.True, TriState.False, TriState.False) & Separator
                            If Val("9.5") >= 6.4 Then
                                strSplit = strSplit & FormatNumber(sng80CCD2Qualifying, 2, TriState.True, TriState.False, TriState.False) & Separator
                                strSplit = strSplit & Separator
                            End If
                            PrintLine(2, strSplit)
                            lnLineNumber = lnLineNumber + 1
                        End If
                        If sng80DBase > 0 Then
                            strSplit = ""
                            lng80CPany = lng80CPany + 1
                            strSplit = strSplit & lnLineNumber & Separator
                            strSplit = strSplit & "C6A^1" & Separator
                            strSplit = strSplit & lngRow & Separator
                            strSplit = strSplit & lng80CPany & Separator
                            strSplit = strSplit & "80D" & Separator
                            strSplit = strSplit & FormatNumber(sng80DBase, 2, TriState.True, TriState.False, TriState.False) & Separator
                            If Val("9.5") >= 6.4 Then
                                strSplit = strSplit & FormatNumber(sng80DQualifying, 2, TriState.True, TriState.False, TriState.False) & Separator
                                strSplit = strSplit & Separator
                            End If
                            PrintLine(2, strSplit)
                            lnLineNumber = lnLineNumber + 1
                        End If
                        If sng80EBase > 0 Then
                            strSplit = ""
                            lng80CPany = lng80CPany + 1
                            strSplit = strSplit & lnLineNumber & Separator
                            strSplit = strSplit & "C6A^1" & Separator
                            strSplit = strSplit & lngRow & Separator
                            strSplit = strSplit & lng80CPany & Separator
                            strSplit = strSplit & "80E" & Separator
                            strSplit = strSplit & FormatNumber(sng80EBase, 2, TriState.True, TriState.False, TriState.False) & Separator
                            If Val("9.5") >= 6.4 Then
                                strSplit = strSplit & FormatNumber(sng80EQualifying, 2, TriState.True, TriState.False, TriState.False) & Separator
                                strSplit = strSplit & Separator
                            End If
                            PrintLine(2, strSplit)
                            lnLineNumber = lnLineNumber + 1
                        End If
                        ' For 80G and 80TTA the third field carries the summed QualifyingAmount.
                        ' For the other named sections it is left empty.
                        If sng80GBase > 0 Then
                            strSplit = ""
                            lng80CPany = lng80CPany + 1
                            strSplit = strSplit & lnLineNumber & Separator
                            strSplit = strSplit & "C6A^1" & Separator
                            strSplit = strSplit & lngRow & Separator
                            strSplit = strSplit & lng80CPany & Separator
                            strSplit = strSplit & "80G" & Separator
                            strSplit = strSplit & FormatNumber(sng80GBase, 2, TriState.True, TriState.False, TriState.False) & Separator
                            If Val("9.5") >= 6.4 Then
                                strSplit = strSplit & FormatNumber(sng80GQualifying, 2, TriState.True, TriState.False, TriState.False) & Separator
                                strSplit = strSplit & FormatNumber(sng80GQualifyingAmt, 2, TriState.True, TriState.False, TriState.False) & Separator
                            End If
                            PrintLine(2, strSplit)
                            lnLineNumber = lnLineNumber + 1
                        End If
                        If sng80TTABase > 0 Then
                            strSplit = ""
                            lng80CPany = lng80CPany + 1
                            strSplit = strSplit & lnLineNumber & Separator
                            strSplit = strSplit & "C6A^1" & Separator
                            strSplit = strSplit & lngRow & Separator
                            strSplit = strSplit & lng80CPany & Separator
                            strSplit = strSplit & "80TTA" & Separator
                            strSplit = strSplit & FormatNumber(sng80TTABase, 2, TriState.True, TriState.False, TriState.False) & Separator
                            If Val("9.5") >= 6.4 Then
                                strSplit = strSplit & FormatNumber(sng80TTAQualifying, 2, TriState.True, TriState.False, TriState.False) & Separator
                                strSplit = strSplit & FormatNumber(sng80TTAQualifyingAmt, 2, TriState.True, TriState.False, TriState.False) & Separator
                            End If
                            PrintLine(2, strSplit)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        ' 80CCH and 80CCH(1) close the sequence, each numbered after whatever
                        ' records came before.
                        If sng80CCHBase > 0 Then
                            strSplit = ""
                            lng80CPany = lng80CPany + 1
                            strSplit = strSplit & lnLineNumber & Separator
                            strSplit = strSplit & "C6A^1" & Separator
                            strSplit = strSplit & lngRow & Separator
                            strSplit = strSplit & lng80CPany & Separator
                            strSplit = strSplit & "80CCH" & Separator
                            strSplit = strSplit & FormatNumber(sng80CCHBase, 2, TriState.True, TriState.False, TriState.False) & Separator
                            If Val("9.5") >= "6.4" Then
                                strSplit = strSplit & FormatNumber(sng80CCHQualifying, 2, TriState.True, TriState.False, TriState.False) & Separator
                                strSplit = strSplit & Separator
                            End If
                            PrintLine(2, strSplit)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        If sng80CCH1Base > 0 Then
                            strSplit = ""
                            lng80CPany = lng80CPany + 1
                            strSplit = strSplit & lnLineNumber & Separator
                            strSplit = strSplit & "C6A^1" & Separator
                            strSplit = strSplit & lngRow & Separator
                            strSplit = strSplit & lng80CPany & Separator
                            strSplit = strSplit & "80CCH(1)" & Separator
                            strSplit = strSplit & FormatNumber(sng80CCH1Base, 2, TriState.True, TriState.False, TriState.False) & Separator
                            If Val("9.5") >= "6.4" Then
                                strSplit = strSplit & FormatNumber(sng80CCH1Qualifying, 2, TriState.True, TriState.False, TriState.False) & Separator
                                strSplit = strSplit & Separator
                            End If
                            PrintLine(2, strSplit)
                            lnLineNumber = lnLineNumber + 1
                        End If

                    End If
                    ' The salary serial advances only for SD records actually written, so it stays
                    ' consecutive.
                    lngRow = lngRow + 1
                Next
                dtMain.Dispose()

                ' From 2021-2022, the S94P and O94P rows skipped above are written in a second
                ' pass over the same dtMain rows. Their records therefore come after all ordinary
                ' salary records in the file.
                If lblFY.Text >= "2021-2022" Then 'Added Ver 5.9 On 20210210 For Gross Salary Split up
                    For lngEmpSNo94P As Long = 0 To (dtMain.Rows.Count - 1)
                        Dim iTempCountT As Integer = 0
                        Dim iTempCount3gT As Integer = 0
                        strSplit = ""
                        If (dtMain.Rows(lngEmpSNo94P).Item("Section94P").ToString = "S94P" Or dtMain.Rows(lngEmpSNo94P).Item("Section94P").ToString = "O94P") And lblFY.Text >= "2021-2022" Then
                            ' lngSno numbers only these rows, from 1, independent of the salary
                            ' serial. It is the key shared by the P16 and P6A records that follow
                            ' each one.
                            lngSno = lngSno + 1 : Dim lngID94P As Long = Val(dtMain.Rows(lngEmpSNo94P)("ID").ToString)
                            strSplit = strSplit & lnLineNumber & Separator
                            ' "94P" is followed by a fixed "1" and then lngSno.
                            strSplit = strSplit & "94P" & Separator
                            strSplit = strSplit & "1" & Separator
                            strSplit = strSplit & lngSno & Separator
                            strSplit = strSplit & "A" & Separator
                            ' PAN and name are written through ToString without trimming, unlike
                            ' the SD record.
                            strSplit = strSplit & dtMain.Rows(lngEmpSNo94P).Item("PAN").ToString & Separator
                            strSplit = strSplit & dtMain.Rows(lngEmpSNo94P).Item("EmployeeName").ToString & Separator
                            ' Category is written as stored, including "V", which the SD record
                            ' blanks.
                            If dtMain.Rows(lngEmpSNo94P).Item("Category").ToString = "" Then
                                strSplit = strSplit & Separator
                            Else
                                strSplit = strSplit & dtMain.Rows(lngEmpSNo94P).Item("Category").ToString & Separator
                            End If
                            ' The regime flag is "Y" only for a stored "Y", whatever the year.
                            If dtMain.Rows(lngEmpSNo94P).Item("OptedNewRegime").ToString = "Y" Then
                                strSplit = strSplit & "Y" & Separator
                            Else
                                strSplit = strSplit & "N" & Separator
                            End If

                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("TotalSalary").ToString), 2, TriState.True, TriState.False, TriState.False) & Separator ' Gross Salary
                            ' iTempCountT counts positive entertainment tax, professional tax and
                            ' standard deduction, as for SD records. The sum of the three follows.
                            If Val(dtMain.Rows(lngEmpSNo94P).Item("EntertainmentTax").ToString) > 0 Then
                                iTempCountT = iTempCountT + 1
                            End If
                            If Val(dtMain.Rows(lngEmpSNo94P).Item("ProfTax").ToString) > 0 Then
                                iTempCountT = iTempCountT + 1
                            End If
                            If Val(dtMain.Rows(lngEmpSNo94P).Item("StandDeduction16ia").ToString) > 0 Then
                                iTempCountT = iTempCountT + 1
                            End If
                            strSplit = strSplit & iTempCountT.ToString & Separator

                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("EntertainmentTax").ToString) + Val(dtMain.Rows(lngEmpSNo94P).Item("ProfTax").ToString) + Val(dtMain.Rows(lngEmpSNo94P).Item("StandDeduction16ia").ToString), 2, TriState.True, TriState.False, TriState.False) & Separator
                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("TotalSalaryIncome").ToString), 2, TriState.True, TriState.False, TriState.False) & Separator ' Income from Salary
                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("HPIncome").ToString), 2, TriState.True, TriState.False, TriState.False) & Separator ' Income from House Property
                            ' Gross total income is followed by one empty field.
                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("GrossTotalIncome").ToString), 2, TriState.True, TriState.False, TriState.False) & Separator & Separator 'Row 5 Gross Total Income from Table A at S3.2

                            ' Unlike the SD record, Ded80CCE comes right after gross total income
                            ' and before the deduction count.
                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("Ded80CCE").ToString), 2, TriState.True, TriState.False, TriState.False) & Separator
                            Dim lngCount94P As Integer = 0
                            Dim lng16C94P As Integer
                            ' Deduction rows are counted with the same rule as for SD records: one
                            ' per listed-section row, plus one if any other section except 80CCE
                            ' appears.
                            For lngSalaryID94P = 0 To (Val(dtChapVIA.Select("SalaryID =" & lngID94P.ToString).Length) - 1)
                                oDTR = dtChapVIA.Select("SalaryID =" & lngID94P.ToString)(lngSalaryID94P)
                                Select Case oDTR.Item("SectionID").ToString.Trim.ToUpper
                                    Case "80C", "80CCC", "80CCD(1)", "80CCD(1B)", "80CCD(2)", "80D", "80E", "80G", "80TTA", "80CCH", "80CCH(1)"
                                        iTempCount3gT += 1
                                    Case "80CCE"
                                    Case Else
                                        lngCount94P = lngCount94P + 1
                                End Select
                            Next
                            If lngCount94P > 0 Then
                                iTempCount3gT = iTempCount3gT + 1
                            End If
                            strSplit = strSplit & iTempCount3gT.ToString & Separator
                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("TotalChapVIADeduction").ToString), 2, TriState.True, TriState.False, TriState.False) & Separator
                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("TotalTaxableIncome").ToString), 2, TriState.True, TriState.False, TriState.False) & Separator
                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("TaxOnIncome").ToString), 2, TriState.True, TriState.False, TriState.False) & Separator
                            ' The rebate sits between tax on income and surcharge here, a
                            ' different position from the SD record.
                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("Rebate87A").ToString), 2, TriState.True, TriState.False, TriState.False) & Separator
                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("Surcharge").ToString), 2, TriState.True, TriState.False, TriState.False) & Separator
                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("EduCess").ToString), 2, TriState.True, TriState.False, TriState.False) & Separator
                            ' Tax payable before relief is computed as tax + surcharge + cess −
                            ' rebate: 50000 + 0 + 2000 − 12500 gives 39500.00. All these fields
                            ' are read with ToString and Val, so NULL columns become 0.
                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("TaxOnIncome").ToString) + Val(dtMain.Rows(lngEmpSNo94P).Item("Surcharge").ToString) + Val(dtMain.Rows(lngEmpSNo94P).Item("EduCess").ToString) - Val(dtMain.Rows(lngEmpSNo94P).Item("Rebate87A").ToString), 2, TriState.True, TriState.False, TriState.False) & Separator
                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("Relief89").ToString), 2, TriState.True, TriState.False, TriState.False) & Separator
                            ' TotalTaxPayable is the last field of the 94P record; no trailing
                            ' empty fields follow.
                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("TotalTaxPayable").ToString), 2, TriState.True, TriState.False, TriState.False) & Separator
                            PrintLine(2, strSplit)
                            lnLineNumber = lnLineNumber + 1
                            strSplit = ""
                            lng16C94P = 0
                            ' P16 records are written for professional tax and standard deduction
                            ' only. They are numbered by lng16C94P from 1 and tied to the row by
                            ' lngSno.
                            If iTempCountT > 0 Then
                                If Val(dtMain.Rows(lngEmpSNo94P).Item("ProfTax").ToString) > 0 Then
                                    lng16C94P = lng16C94P + 1
                                    strSplit = strSplit & lnLineNumber & Separator
                                    strSplit = strSplit & "P16" & Separator
                                    strSplit = strSplit & "1" & Separator
                                    strSplit = strSplit & lngSno.ToString & Separator
                                    strSplit = strSplit & lng16C94P & Separator
                                    strSplit = strSplit & "16(iii)" & Separator
                                    ' The amount is blanked for a stored "N" from 2023-2024, or
                                    ' for a stored "Y" up to 2022-2023. Because this pass runs
                                    ' only from 2021-2022, the second case covers 2021-2022 and
                                    ' 2022-2023.
                                    If lblFY.Text >= "2023-2024" And dtMain.Rows(lngEmpSNo94P).Item("OptedNewRegime").ToString = "N" Then
                                        strSplit = strSplit & Separator
                                    Else
                                        If lblFY.Text <= "2022-2023" And dtMain.Rows(lngEmpSNo94P).Item("OptedNewRegime").ToString = "Y" Then
                                            strSplit = strSplit & Separator
                                        Else
                                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("ProfTax").ToString), 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                        End If
                                    End If
                                    PrintLine(2, strSplit)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                                If Val(dtMain.Rows(lngEmpSNo94P).Item("StandDeduction16ia").ToString) > 0 Then
                                    strSplit = ""
                                    lng16C94P = lng16C94P + 1
                                    strSplit = strSplit & lnLineNumber & Separator
                                    strSplit = strSplit & "P16" & Separator
                                    strSplit = strSplit & "1" & Separator
                                    strSplit = strSplit & lngSno.ToString & Separator
                                    strSplit = strSplit & lng16C94P & Separator
                                    strSplit = strSplit & "16(ia)" & Separator
                                    ' Unlike the SD block, the standard deduction amount here is
                                    ' blanked under the same regime rule as professional tax.
                                    If lblFY.Text >= "2023-2024" And dtMain.Rows(lngEmpSNo94P).Item("OptedNewRegime").ToString = "N" Then
                                        strSplit = strSplit & Separator
                                    Else
                                        If lblFY.Text <= "2022-2023" And dtMain.Rows(lngEmpSNo94P).Item("OptedNewRegime").ToString = "Y" Then
                                            strSplit = strSplit & Separator
                                        Else
                                            strSplit = strSplit & FormatNumber(Val(dtMain.Rows(lngEmpSNo94P).Item("StandDeduction16ia").ToString), 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                        End If
                                    End If
                                    PrintLine(2, strSplit)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                            End If

                            ' P6A records repeat the C6A grouping, order and 150000 limits for
                            ' these rows. They are numbered by lng94PDeductionCount from 1 and
                            ' keyed by lngSno, and their second and third amount fields are always
                            ' written.
                            If iTempCount3gT > 0 Then
                                Dim sng80C As Double = 0, lng94PDeductionCount As Integer = 0

                                Dim sng80CBase As Double = 0, sng80CCCBase As Double = 0, sng80CCD1Base As Double = 0, sng80CCD2BBase As Double = 0, sng80CCD2Base As Double = 0
                                Dim sng80DBase As Double = 0, sng80EBase As Double = 0, sng80GBase As Double = 0, sng80TTABase As Double = 0, sng80CCHBase As Double = 0, sng80CCH1Base As Double = 0
                                Dim sng80CQualifying As Double = 0, sng80CCCQualifying As Double = 0, sng80CCD1Qualifying As Double = 0, sng80CCD2BQualifying As Double = 0, sng80CCD2Qualifying As Double = 0
                                Dim sng80DQualifying As Double = 0, sng80EQualifying As Double = 0, sng80GQualifying As Double = 0, sng80TTAQualifying As Double = 0, sng80CCHQualifying As Double = 0, sng80CCH1Qualifying As Double = 0
                                Dim sng80GQualifyingAmt As Double = 0, sng80TTAQualifyingAmt As Double = 0, sngOthersGross As Double = 0, sngOthersQualifying As Double = 0

                                ' Change below for loop to Chap VI A Searching for Form 3BB
                                For lngSalaryID94P = 0 To (Val(dtChapVIA.Select("SalaryID =" & lngID94P.ToString).Length) - 1)
                                    ' As above, each row is rounded to two places before it is
                                    ' added to its section's totals.
                                    oDTR = dtChapVIA.Select("SalaryID =" & lngID94P.ToString)(lngSalaryID94P)

                                    Select Case oDTR.Item("SectionID").ToString.Trim.ToUpper
                                        Case "80C" ' Modified Ver 2.4
                                            sng80CBase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                            sng80CQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                        Case "80CCC"
                                            sng80CCCBase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                            sng80CCCQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                        Case "80CCD(1)"
                                            sng80CCD1Base += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                            sng80CCD1Qualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                        Case "80CCD(1B)"
                                            sng80CCD2BBase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                            sng80CCD2BQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                        Case "80CCD(2)"
                                            sng80CCD2Base += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                            sng80CCD2Qualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                        Case "80D"
                                            sng80DBase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                            sng80DQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                        Case "80E"
                                            sng80EBase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                            sng80EQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                        Case "80G"
                                            sng80GBase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                            sng80GQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                            sng80GQualifyingAmt += (Math.Round(Val(oDTR.Item("QualifyingAmount").ToString), 2))
                                        Case "80TTA"
                                            sng80TTABase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                            sng80TTAQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                            sng80TTAQualifyingAmt += (Math.Round(Val(oDTR.Item("QualifyingAmount").ToString), 2))
                                        Case "80CCH"
                                            sng80CCHBase += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                            sng80CCHQualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                        Case "80CCH(1)"
                                            sng80CCH1Base += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                            sng80CCH1Qualifying += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                        Case Else
                                            ' 80CCE rows are left out of the pooled OTHERS totals
                                            ' here too.
                                            If oDTR.Item("SectionID").ToString.Trim.ToUpper <> "80CCE" Then
                                                sng80C += (Math.Round(Val(oDTR.Item("DeductibleAmount").ToString), 2))
                                                sngOthersGross += (Math.Round(Val(oDTR.Item("GrossAmount").ToString), 2))
                                                sngOthersQualifying += (Math.Round(Val(oDTR.Item("QualifyingAmount").ToString), 2))
                                            End If
                                    End Select
                                Next
                                If sng80C > 0 Then
                                    strSplit = ""
                                    lng94PDeductionCount = lng94PDeductionCount + 1
                                    strSplit = strSplit & lnLineNumber & Separator
                                    strSplit = strSplit & "P6A" & Separator
                                    strSplit = strSplit & "1" & Separator
                                    strSplit = strSplit & lngSno & Separator
                                    strSplit = strSplit & lng94PDeductionCount & Separator
                                    strSplit = strSplit & "OTHERS" & Separator
                                    strSplit = strSplit & FormatNumber(sng80C, 2, TriState.True, TriState.False, TriState.False) & Separator
                                    strSplit = strSplit & FormatNumber(sngOthersGross, 2, TriState.True, TriState.False, TriState.False) & Separator
                                    strSplit = strSplit & FormatNumber(sngOthersQualifying, 2, TriState.True, TriState.False, TriState.False) & Separator
                                    PrintLine(2, strSplit)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                                If sng80CBase > 0 Then
                                    strSplit = ""
                                    lng94PDeductionCount = lng94PDeductionCount + 1
                                    strSplit = strSplit & lnLineNumber & Separator
                                    strSplit = strSplit & "P6A" & Separator
                                    strSplit = strSplit & "1" & Separator
                                    strSplit = strSplit & lngSno & Separator
                                    strSplit = strSplit & lng94PDeductionCount & Separator
                                    strSplit = strSplit & "80C" & Separator
                                    ' The same 150000 cap applies to 80C, followed by the shared
                                    ' remainder for 80CCC and 80CCD(1), exactly as in the C6A
                                    ' records.
                                    sng80CBase = Val(IIf(sng80CBase > 150000, 150000, sng80CBase))
                                    strSplit = strSplit & FormatNumber(sng80CBase, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & FormatNumber(sng80CQualifying, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & Separator
                                    PrintLine(2, strSplit)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                                If sng80CCCBase > 0 Then
                                    strSplit = ""
                                    lng94PDeductionCount = lng94PDeductionCount + 1
                                    strSplit = strSplit & lnLineNumber & Separator
                                    strSplit = strSplit & "P6A" & Separator
                                    strSplit = strSplit & "1" & Separator
                                    strSplit = strSplit & lngSno & Separator
                                    strSplit = strSplit & lng94PDeductionCount & Separator
                                    strSplit = strSplit & "80CCC" & Separator
                                    If sng80CBase + sng80CCCBase > 150000 Then
                                        sng80CCCBase = Val(IIf((150000 - sng80CBase) < 0, 0, (150000 - sng80CBase)))
                                    End If
                                    strSplit = strSplit & FormatNumber(sng80CCCBase, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & FormatNumber(sng80CCCQualifying, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & Separator
                                    PrintLine(2, strSplit)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                                If sng80CCD1Base > 0 Then
                                    strSplit = ""
                                    lng94PDeductionCount = lng94PDeductionCount + 1
                                    strSplit = strSplit & lnLineNumber & Separator
                                    strSplit = strSplit & "P6A" & Separator
                                    strSplit = strSplit & "1" & Separator
                                    strSplit = strSplit & lngSno & Separator
                                    strSplit = strSplit & lng94PDeductionCount & Separator
                                    strSplit = strSplit & "80CCD(1)" & Separator
                                    If sng80CBase + sng80CCCBase + sng80CCD1Base > 150000 Then
                                        sng80CCD1Base = Val(IIf((150000 - sng80CBase - sng80CCCBase) < 0, 0, (150000 - sng80CBase - sng80CCCBase)))
                                    End If
                                    strSplit = strSplit & FormatNumber(sng80CCD1Base, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & FormatNumber(sng80CCD1Qualifying, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & Separator
                                    PrintLine(2, strSplit)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                                If sng80CCD2BBase > 0 Then
                                    strSplit = ""
                                    lng94PDeductionCount = lng94PDeductionCount + 1
                                    strSplit = strSplit & lnLineNumber & Separator
                                    strSplit = strSplit & "P6A" & Separator
                                    strSplit = strSplit & "1" & Separator
                                    strSplit = strSplit & lngSno & Separator
                                    strSplit = strSplit & lng94PDeductionCount & Separator
                                    strSplit = strSplit & "80CCD(1B)" & Separator
                                    strSplit = strSplit & FormatNumber(sng80CCD2BBase, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & FormatNumber(sng80CCD2BQualifying, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & Separator
                                    PrintLine(2, strSplit)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                                If sng80CCD2Base > 0 Then
                                    strSplit = ""
                                    lng94PDeductionCount = lng94PDeductionCount + 1
                                    strSplit = strSplit & lnLineNumber & Separator
                                    strSplit = strSplit & "P6A" & Separator
                                    strSplit = strSplit & "1" & Separator
                                    strSplit = strSplit & lngSno & Separator
                                    strSplit = strSplit & lng94PDeductionCount & Separator
                                    strSplit = strSplit & "80CCD(2)" & Separator
                                    strSplit = strSplit & FormatNumber(sng80CCD2Base, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & FormatNumber(sng80CCD2Qualifying, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & Separator
                                    PrintLine(2, strSplit)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                                If sng80DBase > 0 Then
                                    strSplit = ""
                                    lng94PDeductionCount = lng94PDeductionCount + 1
                                    strSplit = strSplit & lnLineNumber & Separator
                                    strSplit = strSplit & "P6A" & Separator
                                    strSplit = strSplit & "1" & Separator
                                    strSplit = strSplit & lngSno & Separator
                                    strSplit = strSplit & lng94PDeductionCount & Separator
                                    strSplit = strSplit & "80D" & Separator
                                    strSplit = strSplit & FormatNumber(sng80DBase, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & FormatNumber(sng80DQualifying, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & Separator
                                    PrintLine(2, strSplit)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                                If sng80EBase > 0 Then
                                    strSplit = ""
                                    lng94PDeductionCount = lng94PDeductionCount + 1
                                    strSplit = strSplit & lnLineNumber & Separator
                                    strSplit = strSplit & "P6A" & Separator
                                    strSplit = strSplit & "1" & Separator
                                    strSplit = strSplit & lngSno & Separator
                                    strSplit = strSplit & lng94PDeductionCount & Separator
                                    strSplit = strSplit & "80E" & Separator
                                    strSplit = strSplit & FormatNumber(sng80EBase, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & FormatNumber(sng80EQualifying, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & Separator
                                    PrintLine(2, strSplit)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                                If sng80GBase > 0 Then
                                    strSplit = ""
                                    lng94PDeductionCount = lng94PDeductionCount + 1
                                    strSplit = strSplit & lnLineNumber & Separator
                                    strSplit = strSplit & "P6A" & Separator
                                    strSplit = strSplit & "1" & Separator
                                    strSplit = strSplit & lngSno & Separator
                                    strSplit = strSplit & lng94PDeductionCount & Separator
                                    strSplit = strSplit & "80G" & Separator
                                    strSplit = strSplit & FormatNumber(sng80GBase, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & FormatNumber(sng80GQualifying, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    ' For 80G the third field is the summed QualifyingAmount, as
                                    ' in the C6A record.
                                    strSplit = strSplit & FormatNumber(sng80GQualifyingAmt, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    PrintLine(2, strSplit)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                                If sng80TTABase > 0 Then
                                    strSplit = ""
                                    lng94PDeductionCount = lng94PDeductionCount + 1
                                    strSplit = strSplit & lnLineNumber & Separator
                                    strSplit = strSplit & "P6A" & Separator
                                    strSplit = strSplit & "1" & Separator
                                    strSplit = strSplit & lngSno & Separator
                                    strSplit = strSplit & lng94PDeductionCount & Separator
                                    strSplit = strSplit & "80TTA" & Separator
                                    strSplit = strSplit & FormatNumber(sng80TTABase, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & FormatNumber(sng80TTAQualifying, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & FormatNumber(sng80TTAQualifyingAmt, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    PrintLine(2, strSplit)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                                If sng80CCHBase > 0 Then
                                    strSplit = ""
                                    lng94PDeductionCount = lng94PDeductionCount + 1
                                    strSplit = strSplit & lnLineNumber & Separator
                                    strSplit = strSplit & "P6A" & Separator
                                    strSplit = strSplit & "1" & Separator
                                    strSplit = strSplit & lngSno & Separator
                                    strSplit = strSplit & lng94PDeductionCount & Separator
                                    strSplit = strSplit & "80CCH" & Separator
                                    strSplit = strSplit & FormatNumber(sng80CCHBase, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & FormatNumber(sng80CCHQualifying, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & Separator
                                    PrintLine(2, strSplit)
                                    lnLineNumber = lnLineNumber + 1
                                End If

                                If sng80CCH1Base > 0 Then
                                    strSplit = ""
                                    lng94PDeductionCount = lng94PDeductionCount + 1
                                    strSplit = strSplit & lnLineNumber & Separator
                                    strSplit = strSplit & "P6A" & Separator
                                    strSplit = strSplit & "1" & Separator
                                    strSplit = strSplit & lngSno & Separator
                                    strSplit = strSplit & lng94PDeductionCount & Separator
                                    strSplit = strSplit & "80CCH(1)" & Separator
                                    strSplit = strSplit & FormatNumber(sng80CCH1Base, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & FormatNumber(sng80CCH1Qualifying, 2, TriState.True, TriState.False, TriState.False).ToString & Separator
                                    strSplit = strSplit & Separator
                                    PrintLine(2, strSplit)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                            End If
                        End If
                    Next
                End If
            End If
            ' The file is closed only after the last record, so every PrintLine above writes into
            ' the still-open file number 2.
            FileClose(2)
            MsgBox("e-TDS text File has been created successfully " & vbNewLine & " Please confirm FVU File with the same name that is .FVU File created on same path where you have saved the file." & vbNewLine & "If FVU File is created successfully you can submitt this file with CD along with the hard copy of Form No. 27A to NSDL", MsgBoxStyle.Information)
        ElseIf cboReturnType.Text = "Revised" Then
            ' A Revised return writes no text file here. Today's challan file is reused if it
            ' exists; otherwise the user may choose to import one, and answering No leaves
            ' strCINFilePath as it was.
            If File.Exists(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi") Then
                strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
            Else
                If MsgBox("Do you want to give the Challan File of Challan Details of the Quarter downloaded from NSDL website. It is used for the Verification of challan details given in return and as per the NSDL records. (Mandatory)", MsgBoxStyle.YesNo + vbInformation) = vbYes Then
                    ImportChallanFile()
                End If
            End If
        End If
        ' Shared path fields are rewritten for the validator: an input of C:\out\r.txt gives the
        ' error path C:\out\rerror.txt, an output path C:\out\r.fvu and an error log C:\out\r.err.
        ' Replace acts on every occurrence of the pattern in the path, not only on the extension.
        strErrorDirPath = Replace(strErrorDirPath, ".txt", "") & "error" & ".txt"
        strOutFilePath = Replace(strOutFilePath, ".txt", ".fvu")
        ' The error log path is derived from the output path just rewritten, so the order of these
        ' two lines matters.
        strErrorLogFile = Replace(strOutFilePath, ".fvu", ".err")

        ' CopyNSDLCertificate receives the output folder before the validator runs.
        CopyNSDLCertificate(strOutDirPath)

        ' Outputs of an earlier run at the same paths are deleted first: the old error log, the
        ' Form 27A PDF and the zip. Any of these found after the launch then comes from this run.
        If strErrorLogFile <> "" Then
            If File.Exists(strErrorLogFile) Then
                My.Computer.FileSystem.DeleteFile(strErrorLogFile)
            End If
        End If
        Dim str27AFileName As String
        ' The PDF name joins the TAN, "24Q", the quarter and the short year code. For 2021-2022 in
        ' Q4 it ends in _24Q_Q4_202122.pdf.
        str27AFileName = "27A_" & frmAssesseeIndex.txtTAN.Text & "_" & "24Q_" & cboQuarter.Text & "_" & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & ".pdf"
        If File.Exists(str27APath & str27AFileName) Then
            My.Computer.FileSystem.DeleteFile(str27APath & str27AFileName)
        End If
        Dim strFVUZipFilePath As String
        ' The whole path is upper-cased before ".FVU" is swapped for ".zip", so c:\out\r.fvu is
        ' checked as C:\OUT\R.zip. Windows file names are case-insensitive, so the same file is
        ' found.
        strFVUZipFilePath = strOutFilePath.ToUpper.Replace(".FVU", ".zip")
        If File.Exists(strFVUZipFilePath) Then
            My.Computer.FileSystem.DeleteFile(strFVUZipFilePath)
        End If

        ' The validator is launched in one of two ways, chosen by blnUseJarFile. Both pass, each
        ' quoted: input path, error path, output path, "0", the version, "0" and the challan file
        ' path. A Revised return adds strConsolidateFilePath24Q as the last argument.
        If blnUseJarFile Then
            Dim strJarFilePath, strFVUCmdLineString As String
            ' The jar file name is built from strFVUVersion inside the FVU Current folder under
            ' the application's startup path.
            strJarFilePath = Application.StartupPath & "\FVU Current\TDS_FVU_STANDALONE" & strFVUVersion & ".jar"
            If cboReturnType.Text = "Revised" Then
                strFVUCmdLineString = """" & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ """ & strConsolidateFilePath24Q & """ "
            Else
                strFVUCmdLineString = """" & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ "
            End If
            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbNewLine & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", vbInformation)
            Dim FVUExe As New Process()
            With FVUExe
                ' With UseShellExecute, the .jar path is opened through the shell's file
                ' association, and Start returns without waiting for validation to finish.
                .StartInfo.UseShellExecute = True
                .StartInfo.Arguments = strFVUCmdLineString
                .StartInfo.FileName = strJarFilePath
                .Start()
            End With
        Else
            Dim strFVUExeFilePath, strFVUCmdLineString As String
            ' The executable name is built from strFVUVersion, and here its quoted path leads the
            ' command line itself.
            strFVUExeFilePath = Application.StartupPath & "\FVU Current\TPFVU" & strFVUVersion & ".exe"
            If cboReturnType.Text = "Revised" Then
                strFVUCmdLineString = """" & strFVUExeFilePath & """ """ & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ """ & strConsolidateFilePath24Q & """ "
            Else
                strFVUCmdLineString = """" & strFVUExeFilePath & """ """ & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ "
            End If
            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbNewLine & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", vbInformation)
            ' Shell runs the whole quoted command line and returns at once, so the method does not
            ' wait for the validator.
            Shell(strFVUCmdLineString, AppWinStyle.NormalFocus)
        End If
        ' Validation runs in the background, and the follow-up checks are left to timerChallan and
        ' timFVUZip. The counter is reset before the timers are enabled, so they start from 1 on
        ' every run.
        lnChallanCheckingCounter = 1
        timerChallan.Enabled = True
        timFVUZip.Enabled = True
        ' Exit Sub keeps the success path from falling into the PROC_EXIT and ERR_HDLR labels.
        Exit Sub
PROC_EXIT:
        ' Reached only through the error handler. Closing file number 2 releases a partly written
        ' return.
        FileClose(2)
        Exit Sub
ERR_HDLR:
        MsgBox("frmSalaryTDSComputation - GenerateETDSReturn :" & vbNewLine & Err.Description)
        ' Resume clears the error state before PROC_EXIT runs its cleanup.
        Resume PROC_EXIT
    End Sub
End Class
