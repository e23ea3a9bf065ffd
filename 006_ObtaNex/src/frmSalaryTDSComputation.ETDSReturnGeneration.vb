' Builds a quarterly salary TDS statement as a caret-delimited text file, then hands it to an
' external FVU validator. For an Original return, records go to file number 2 in a fixed order:
' one FH file header and one BH batch header, then for each challan grid row a CD record followed
' by DD records for the deductee transactions tagged to that challan. In Q4 this is followed by
' one SD record per annual salary row, each trailed by its S16 and C6A detail records. Deductor
' fields come from form controls, challan fields from the grid, and deductee figures from
' year-specific tables read through SQL Server or MySQL readers, chosen by blnIsMySql. The
' form-level counter lnLineNumber numbers every record, and the path fields strCINFilePath,
' strOutFilePath, strErrorDirPath and strInFilePath are shared with the rest of the form. The
' challan file path is settled before the validator is launched, and the timers are started only
' after the launch.
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Two return types lead to different work. "Original" writes the whole text file, while
    ''' "Revised" only settles the challan file path. Both then fall through to the shared tail,
    ''' which derives the error, FVU, zip and 27A file names, deletes stale copies and launches the
    ''' validator. Any other cboReturnType text skips the writing and goes straight to that tail.
    ''' </summary>
    Private Sub GenerateETDSReturn()
        ' Any runtime error, such as a Substring on text that is too short or a failed query,
        ' jumps to Err_Handler. That handler shows the message and resumes at Proc_Exit, which
        ' closes file number 2. A run that fails midway therefore leaves a partly written file
        ' behind rather than a half-open handle.
        On Error GoTo Err_Handler
        Dim strStr As String
        ' All four are Long, because one As clause covers the whole list. S has three jobs in
        ' turn: it first holds the Q4 salary row count for the BH record, then it is the challan
        ' grid row index in the CD loop, and finally it is the 1-based deductee serial of the SD
        ' records.
        Dim S, cntr, X, N As Long
        Dim z, dblChallanTotal As Double
        Dim strSQL, strCriteria, strTransactionTable, strAnnualSalaryTDS, strFvuZipFilePath, str27AFileName, strArguments, strFVUFilePath As String
        Dim blndGenerate As Boolean
        Dim tmprdr As System.Data.SqlClient.SqlDataReader
        Dim tmprdrmy As MySqlDataReader

        ' Only an Original return writes records in this method. The comparison is exact and
        ' case-sensitive against the combo text.
        If cboReturnType.Text = "Original" Then

            ' The method stops here when the save dialog returns False, before any record is
            ' written. Every PrintLine below writes to file number 2, so that file number has to
            ' be open once this check passes.
            If OpenSaveDialog(txtDeductorName.Text, "24" & cboQuarter.Text, frmAssesseeIndex.txtTAN.Text) = False Then
                Exit Sub
            End If

            ' For government deductor types, a challan file is needed only when some challan
            ' row has column 11 blank or starting with "C". If no row does, strCINFilePath
            ' keeps whatever value it held before.
            If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then
                ' This flag starts False for each run, so a challan file is only sought when the
                ' loop below finds a qualifying row. An empty grid leaves it False.
                blndGenerate = False

                For N = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                    If sprChallan_Sheet1.Cells(N, 11).Text.Trim = "" Then
                        blndGenerate = True
                        Exit For
                    ElseIf sprChallan_Sheet1.Cells(N, 11).Text.Substring(0, 1) = "C" Then
                        blndGenerate = True
                        Exit For
                    End If
                Next
                If blndGenerate = True Then
                    ' The challan file name is the TAN followed by today's day, month and
                    ' two-digit year plus ".csi". A run on another day therefore looks for a
                    ' different file and falls back to ImportChallanFile. Dir returns an empty
                    ' string when no file matches.
                    If Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi") <> "" Then
                        strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
                    Else
                        ImportChallanFile()
                    End If
                End If

            ElseIf Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi") <> "" Then
                strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
            Else
                ImportChallanFile()
            End If
            ' CheckTANName receives the challan path settled above, so it runs after the .csi
            ' lookup or import. When no challan file was needed, it receives whatever
            ' strCINFilePath already held.
            CheckTANName(strCINFilePath, True)
            lnLineNumber = 1
            strStr = ""
            'FH Layer data 
            strStr = strStr & lnLineNumber & "^"
            strStr = strStr & "FH" & "^"
            strStr = strStr & "SL1" & "^"
            strStr = strStr & "R" & "^"
            strStr = strStr & Date.Now.ToString("ddMMyyyy") & "^"
            ' The leading "Q" is dropped and Val reads the digit, so "Q3" is written as 3. An
            ' empty quarter text makes Substring(1) raise, which sends control to Err_Handler.
            strStr = strStr & Val(cboQuarter.Text.Substring(1)) & "^"
            strStr = strStr & "D" & "^"
            strStr = strStr & frmAssesseeIndex.txtTAN.Text & "^"
            strStr = strStr & "1" & "^"
            ' The eight trailing carets close out the remaining FH fields as empty values, so the
            ' field count stays fixed.
            strStr = strStr & Application.ProductName.ToString() & "^^^^^^^^"
            'FH Layer data complete
            PrintLine(2, strStr)
            strStr = ""
            lnLineNumber = lnLineNumber + 1
            'BH Layer 
            strStr = strStr & lnLineNumber & "^"
            strStr = strStr & "BH" & "^"
            strStr = strStr & "1" & "^"
            ' The challan count is the number of non-empty grid rows. The CD loop below iterates
            ' over the same range, so this count equals the number of CD records written. A change
            ' to one loop's range must be matched in the other.
            strStr = strStr & sprChallan_Sheet1.NonEmptyRowCount & "^"
            strStr = strStr & "24Q" & "^"
            strStr = strStr & "^"
            strStr = strStr & "^"
            strStr = strStr & "^"
            ' The previous acknowledgement number fills its own slot when present, otherwise that
            ' slot is empty. A later Y/N flag in this record repeats the same test.
            If txtPreviousAckNo.Text <> "" Then
                strStr = strStr & txtPreviousAckNo.Text & "^"
            Else
                strStr = strStr & "^"
            End If
            strStr = strStr & "^"
            strStr = strStr & "^"
            strStr = strStr & "^"
            ' TAN and PAN are upper-cased only here in the BH record; the TAN in the FH record is
            ' written exactly as typed.
            strStr = strStr & frmAssesseeIndex.txtTAN.Text.ToUpper & "^"
            strStr = strStr & "^"
            strStr = strStr & txtPAN.Text.ToUpper & "^"
            ' The first year field is built from the FY label. For "2018-2019", Right(4) gives
            ' "2019" and Right(2) gives "19", which Val turns into 19 and adding 1 gives 20, so
            ' "201920" is written. The label is assumed to keep the YYYY-YYYY shape.
            strStr = strStr & Strings.Right(lblFY.Text, 4) & (Val(Strings.Right(lblFY.Text, 2)) + 1).ToString & "^"
            ' The second year field is the first four and last two characters of the FY label, so
            ' "2018-2019" becomes "201819".
            strStr = strStr & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & "^"
            strStr = strStr & cboQuarter.Text & "^"
            ' The deductor name is trimmed and upper-cased. The address fields that follow are
            ' only trimmed and keep their case.
            strStr = strStr & txtDeductorName.Text.Trim.ToUpper & "^"
            strStr = strStr & Trim(txtBranch.Text) & "^"
            strStr = strStr & Trim(txtFlatNo.Text) & "^" 'Flat No.
            strStr = strStr & Trim(txtPremise.Text) & "^" 'Building Name
            strStr = strStr & Trim(txtRoad.Text) & "^" ' Road No
            strStr = strStr & Trim(txtArea.Text) & "^" ' Area
            strStr = strStr & Trim(txtCity.Text) & "^"
            ' State combos are converted to codes by StateNameToCode rather than written as text.
            ' The responsible-person state further down goes through the same conversion.
            strStr = strStr & StateNameToCode(cboState.Text) & "^"
            strStr = strStr & Trim(txtPIN.Text) & "^"
            strStr = strStr & Trim(txtEmail.Text) & "^"
            strStr = strStr & Trim(txtSTD.Text) & "^"
            strStr = strStr & Trim(txtPhone.Text) & "^"
            ' Any combo text other than "Yes", including an empty selection, is written as "N".
            ' The responsible-person address-change flag below follows the same rule.
            If cboAddressChange.Text = "Yes" Then
                strStr = strStr & "Y" & "^"
            Else
                strStr = strStr & "N" & "^"
            End If
            ' EncodeDeductorType turns the combo text into a code. It is called again further down
            ' to pick which state and ministry fields get filled.
            strStr = strStr & EncodeDeductorType(cboDeductorType.Text) & "^"

            strStr = strStr & Trim(txtPRName.Text) & "^" ' PR name 
            strStr = strStr & Trim(txtPRDesignation.Text) & "^" ' PR Designation 
            strStr = strStr & Trim(txtPRFlat.Text) & "^" 'Flat No.
            strStr = strStr & Trim(txtPRPremise.Text) & "^" 'Building Name
            strStr = strStr & Trim(txtPRRoad.Text) & "^" ' Road No
            strStr = strStr & Trim(txtPRArea.Text) & "^" ' Area
            strStr = strStr & Trim(txtPRTown.Text) & "^" 'Town City or
            strStr = strStr & StateNameToCode(cboPRState.Text) & "^" ' PR State Code

            strStr = strStr & Trim(txtPRPIN.Text) & "^" ' PR Pin - Zip Code
            strStr = strStr & Trim(txtPREmail.Text) & "^" 'EMail ID
            strStr = strStr & Trim(txtPRMobileNo.Text) & "^" 'Mobile NO
            strStr = strStr & Trim(txtPRSTD.Text) & "^" 'STD Code
            strStr = strStr & Trim(txtPRPhone.Text) & "^" 'Phone No
            If cboPRChangeINAddress.Text = "Yes" Then
                strStr = strStr & "Y" & "^"
            Else
                strStr = strStr & "N" & "^"
            End If
            ' The challan total is the sum of column 10 over every non-empty grid row. Val reads
            ' the leading number of each cell, so for example 5000 and 2500.5 give 7500.5. The
            ' same column decides the nil-challan flag in each CD record.
            dblChallanTotal = 0
            For X = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                dblChallanTotal = dblChallanTotal + Val(sprChallan_Sheet1.Cells(X, 10).Value)
            Next
            ' The FormatNumber arguments give two decimals, a leading zero, a minus sign instead
            ' of parentheses and no digit grouping. So 7500.5 is written as 7500.50 and
            ' 1234567.891 as 1234567.89, using the current culture's decimal symbol.
            strStr = strStr & FormatNumber(dblChallanTotal, 2, TriState.True, TriState.False, TriState.False) & "^"
            strStr = strStr & "^"
            ' Outside Q4 both values stay 0, which yields the all-zero salary count and the empty
            ' gross-income field below.
            S = 0
            z = 0

            ' Only Q4 reads the annual salary table, because only Q4 carries salary-detail counts
            ' and totals in BH and SD records later on.
            If cboQuarter.Text = "Q4" Then
                If blnIsMySql = False Then
                    ' SQL Server gets a bracketed name that keeps the hyphen, so "2018-2019" gives
                    ' [TDS_AnnualSalaryTDSTransaction_2018-2019]. MySQL gets the unbracketed name
                    ' with hyphens turned into underscores, giving
                    ' TDS_AnnualSalaryTDSTransaction_2018_2019.
                    strAnnualSalaryTDS = "[TDS_AnnualSalaryTDSTransaction_" & lblFY.Text & "]"
                Else
                    strAnnualSalaryTDS = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")
                End If
                ' CheckAnnualSalaryTDSTransactionTable runs before the table is queried here and
                ' again later for the SD records.
                CheckAnnualSalaryTDSTransactionTable()
                ' The assessee number goes through Val, so only a number reaches the SQL. The
                ' return type text has its single quotes doubled so the string literal stays well
                ' formed.
                strSQL = "Select Count(ID) as SalCount ,Sum(GrossTotalIncome) as GrossIncome From " & strAnnualSalaryTDS & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "'"

                If blnIsMySql = False Then
                    tmprdr = GetReader(strSQL)
                    If tmprdr.Read Then
                        ' Sum over zero matching rows comes back as DBNull, and so can Count
                        ' depending on the backend. Both are mapped to 0, so an assessee with no
                        ' annual rows produces S = 0 and z = 0.
                        S = Val(IIf(IsDBNull(tmprdr("SalCount")), 0, tmprdr("SalCount")))
                        z = Val(IIf(IsDBNull(tmprdr("GrossIncome")), 0, tmprdr("GrossIncome")))
                    End If
                    ' Each reader is closed before the next query is issued, so at most one reader
                    ' from this method is open at a time. The MySQL branch keeps the same
                    ' discipline.
                    tmprdr.Close()
                Else
                    tmprdrmy = GetReaderMysql(strSQL)
                    If tmprdrmy.Read Then
                        S = Val(IIf(IsDBNull(tmprdrmy("SalCount")), 0, tmprdrmy("SalCount")))
                        z = Val(IIf(IsDBNull(tmprdrmy("GrossIncome")), 0, tmprdrmy("GrossIncome")))
                    End If
                    tmprdrmy.Close()
                End If
            End If

            ' The salary record count is written as nine zero-padded digits, so 37 becomes
            ' 000000037. A zero count or a non-Q4 quarter both give 000000000.
            If S > 0 And cboQuarter.Text = "Q4" Then
                strStr = strStr & Format(S, "000000000") & "^"
            Else
                strStr = strStr & "000000000" & "^"
            End If
            ' Gross income appears only in Q4, with the same two-decimal format, and 0.00 when no
            ' rows exist. Other quarters leave this field empty.
            If cboQuarter.Text = "Q4" Then
                strStr = strStr & FormatNumber(z, 2, TriState.True, TriState.False, TriState.False) & "^"
            Else
                strStr = strStr & "^"
            End If
            strStr = strStr & "N" & "^" ' Prefilling
            ' This flag mirrors the earlier previous-acknowledgement slot: "Y" when that text box
            ' holds anything, otherwise "N".
            If txtPreviousAckNo.Text <> "" Then
                strStr = strStr & "Y" & "^"
            Else
                strStr = strStr & "N" & "^"
            End If
            strStr = strStr & "^"

            ' The encoded deductor type is kept in strCriteria so the state and ministry rules
            ' below can test single-letter codes instead of the combo text.
            strCriteria = EncodeDeductorType(cboDeductorType.Text)

            ' A state code from EncodeState is written only for the codes S, E, H and N; all other
            ' codes leave the field empty. This is a different encoder from StateNameToCode used
            ' for the addresses.
            If strCriteria = "S" Or strCriteria = "E" Or strCriteria = "H" Or strCriteria = "N" Then
                strStr = strStr & EncodeState(cboState.Text) & "^"
            Else
                strStr = strStr & "^"
            End If
            strStr = strStr & txtPAOCode.Text & "^"
            strStr = strStr & txtDDOCode.Text & "^"
            ' For codes A, D and G the ministry is always written. The combo's zero-based
            ' SelectedIndex plus one is passed, so the first entry is 1 and no selection (index
            ' -1) passes 0.
            If strCriteria = "A" Or strCriteria = "D" Or strCriteria = "G" Then
                strStr = strStr & EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^"
            Else
                ' For codes E, H, L and N the ministry is optional and is written only when the
                ' combo shows text. Every other code leaves the field empty.
                If (strCriteria = "E" Or strCriteria = "H" Or strCriteria = "L" Or strCriteria = "N") And cboMinistry.Text <> "" Then
                    strStr = strStr & EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^"
                Else
                    strStr = strStr & "^"
                End If

            End If
            ' The other-ministry text is tested after trimming but written untrimmed when present.
            If Trim(txtMinistryOther.Text) <> "" Then
                strStr = strStr & txtMinistryOther.Text & "^"
            Else
                strStr = strStr & "^"
            End If
            strStr = strStr & txtPRPAN.Text & "^"
            strStr = strStr & txtPAORegNo.Text & "^"
            strStr = strStr & txtDDORegNo.Text & "^"
            strStr = strStr & txtAltSTD.Text & "^"
            strStr = strStr & txtAltPhone.Text & "^"
            strStr = strStr & txtAltEmail.Text & "^"
            strStr = strStr & txtPRAltSTD.Text & "^"
            strStr = strStr & txtPRAltPhone.Text & "^"
            strStr = strStr & txtPRAltEmail.Text & "^"
            ' AIN and GSTIN are written as typed. The GSTIN comes from the assessee index form,
            ' not from this form.
            strStr = strStr & txtAIN.Text & "^"
            strStr = strStr & frmAssesseeIndex.txtGSTIN.Text & "^"
            ' Two empty fields close the BH record before it is written.
            strStr = strStr & "^"
            strStr = strStr & "^"
            PrintLine(2, strStr)
            lnLineNumber = lnLineNumber + 1
            'BH Layer complete
            'CD layer 
            strStr = ""
            ' cntr is reset here but set again to 1 before each challan's DD records, so DD
            ' serials restart at 1 within every challan.
            cntr = 0
            If blnIsMySql = False Then
                ' The per-year transaction table follows the same naming rule as the annual table:
                ' a bracketed hyphenated name for SQL Server and underscores for MySQL.
                strTransactionTable = "[TDS_SalaryTDSTransaction_" & lblFY.Text & "]"
            Else
                strTransactionTable = "TDS_SalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")
            End If

            ' challanID links a grid row to the transaction rows tagged with it. challanWise holds
            ' how many such rows exist for the current challan.
            Dim challanID, challanWise As Long

            ' CheckDatabaseConnection runs once before the per-challan queries, which issue
            ' several reads for each grid row.
            CheckDatabaseConnection()
            ' Each grid row becomes one CD record. The loop index S is zero-based, so the challan
            ' serial written to CD and DD records is S + 1, for example 1 for the first row.
            For S = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                ' Column 1 holds the challan ID used as TagedChallanID in every query for this
                ' row. A non-numeric cell yields 0 through Val.
                challanID = Val(sprChallan_Sheet1.Cells(S, 1).Value)
                ' The count of transaction rows tagged to this challan for the assessee and return
                ' type becomes the tagged-payments field. It equals the number of DD records the
                ' later query writes under this challan, because both use the same filter.
                strSQL = "Select Count(*) as TDSRowCount From " & strTransactionTable & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And TagedChallanID = " & challanID & " And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "'"
                If blnIsMySql = False Then
                    tmprdr = GetReader(strSQL)
                    If tmprdr.Read Then
                        challanWise = Val(IIf(IsDBNull(tmprdr("TDSRowCount")), 0, tmprdr("TDSRowCount")))
                    Else
                        challanWise = 0
                    End If
                    tmprdr.Close()
                Else
                    tmprdrmy = GetReaderMysql(strSQL)
                    If tmprdrmy.Read Then
                        challanWise = Val(IIf(IsDBNull(tmprdrmy("TDSRowCount")), 0, tmprdrmy("TDSRowCount")))
                    Else
                        challanWise = 0
                    End If
                    tmprdrmy.Close()
                End If
                strStr = ""
                ' CD fields begin with the line number, the record type "CD", batch "1", the
                ' challan serial and the tagged-payment count.
                strStr = strStr & lnLineNumber & "^"
                strStr = strStr & "CD" & "^"
                strStr = strStr & "1" & "^"
                strStr = strStr & (S + 1) & "^" ' Challan serial Number
                strStr = strStr & challanWise & "^" 'Tagged Payments
                ' A positive column 10 amount marks the challan as not nil with "N"; zero,
                ' negative or non-numeric values write "Y". Both branches follow with five empty
                ' fields, so the positions after this flag do not move.
                If Val(sprChallan_Sheet1.Cells(S, 10).Value) > 0 Then ' Challan Level Booking
                    strStr = strStr & "N" & "^"
                    strStr = strStr & "^"
                    strStr = strStr & "^"
                    strStr = strStr & "^"
                    strStr = strStr & "^"
                    strStr = strStr & "^"
                Else
                    strStr = strStr & "Y" & "^"
                    strStr = strStr & "^"
                    strStr = strStr & "^"
                    strStr = strStr & "^"
                    strStr = strStr & "^"
                    strStr = strStr & "^"
                End If
                ' Where the BSR code from column 13 lands depends on the deposit mode in column
                ' 11. A blank or "C"-prefixed mode puts it in the first of four slots, and any
                ' other mode puts it in the third. Either way four fields are written.
                If sprChallan_Sheet1.Cells(S, 11).Text.Trim = "" Then
                    strStr = strStr & sprChallan_Sheet1.Cells(S, 13).Text & "^" ' BSR Code
                    strStr = strStr & "^"
                    strStr = strStr & "^"
                    strStr = strStr & "^"
                Else
                    If sprChallan_Sheet1.Cells(S, 11).Text.Substring(0, 1) = "C" Then 'Mode of Deposit
                        strStr = strStr & sprChallan_Sheet1.Cells(S, 13).Text & "^" ' BSR Code
                        strStr = strStr & "^"
                        strStr = strStr & "^"
                        strStr = strStr & "^"

                    Else
                        strStr = strStr & "^"
                        strStr = strStr & "^"
                        strStr = strStr & sprChallan_Sheet1.Cells(S, 13).Text & "^" ' BSR Code
                        strStr = strStr & "^"
                    End If
                End If
                ' Both branches append the trimmed column 12 text followed by two carets, so an
                ' empty cell yields just the two separators.
                If sprChallan_Sheet1.Cells(S, 12).Text.Trim.Length > 0 Then
                    strStr = strStr & sprChallan_Sheet1.Cells(S, 12).Text.Trim & "^^"

                Else
                    strStr = strStr & sprChallan_Sheet1.Cells(S, 12).Text.Trim & "^^"
                End If
                ' The grid date in column 14 is reformatted as ddMMyyyy when IsDate accepts it;
                ' otherwise the field is empty. The same date is repeated in every DD record of
                ' this challan.
                If IsDate(sprChallan_Sheet1.Cells(S, 14).Text) Then
                    strStr = strStr & CDate(sprChallan_Sheet1.Cells(S, 14).Text).ToString("ddMMyyyy") & "^"
                Else
                    strStr = strStr & "^"
                End If
                strStr = strStr & "^"
                strStr = strStr & "^"
                strStr = strStr & "^"
                ' Challan amounts come from grid columns 4, 5, 6, 7, 9 and then 10, all with the
                ' same two-decimal format. Column 8 is written separately near the end of the
                ' record.
                strStr = strStr & FormatNumber(Val(sprChallan_Sheet1.Cells(S, 4).Value), 2, TriState.True, TriState.False, TriState.False) & "^" ' Income tax
                strStr = strStr & FormatNumber(Val(sprChallan_Sheet1.Cells(S, 5).Value), 2, TriState.True, TriState.False, TriState.False) & "^" ' Super charge
                strStr = strStr & FormatNumber(Val(sprChallan_Sheet1.Cells(S, 6).Value), 2, TriState.True, TriState.False, TriState.False) & "^" ' Education cess
                strStr = strStr & FormatNumber(Val(sprChallan_Sheet1.Cells(S, 7).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'SHE cess
                strStr = strStr & FormatNumber(Val(sprChallan_Sheet1.Cells(S, 9).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'Interest
                ' The column 10 amount is followed by an extra caret, which leaves one empty field
                ' before the sums taken from the deductee rows.
                strStr = strStr & FormatNumber(Val(sprChallan_Sheet1.Cells(S, 10).Value), 2, TriState.True, TriState.False, TriState.False) & "^" & "^"

                ' This query sums the deductee rows tagged to this challan. Its TDSDeposited total
                ' is written twice, once before and once after the income tax, surcharge and cess
                ' sums.
                strSQL = "SELECT SUM(TDS) AS IncomeTax,Sum(Surcharge) as TotalSC,Sum(EduCess) as TotalEC, SUM(TotalTDS) AS TDSDeposited  From " & strTransactionTable & " WHERE AssesseeNo = " & Val(lblAssesseeNo.Text) & " AND TagedChallanID = " & challanID & " And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "' ;"
                If blnIsMySql = False Then
                    tmprdr = GetReader(strSQL)
                    If tmprdr.Read Then
                        ' An aggregate query without GROUP BY returns one row even when nothing
                        ' matches. In that case the sums are DBNull and are written as 0.00
                        ' through the IsDBNull checks.
                        strStr = strStr & FormatNumber(IIf(IsDBNull(tmprdr("TDSDeposited")), 0, tmprdr("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(IIf(IsDBNull(tmprdr("IncomeTax")), 0, tmprdr("IncomeTax")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(IIf(IsDBNull(tmprdr("TotalSC")), 0, tmprdr("TotalSC")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(IIf(IsDBNull(tmprdr("TotalEC")), 0, tmprdr("TotalEC")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(IIf(IsDBNull(tmprdr("TDSDeposited")), 0, tmprdr("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                    Else
                        ' This fallback writes the same five fields as 0.00 when the reader yields
                        ' no row, so the field count never depends on the query result.
                        strStr = strStr & "0.00" & "^"
                        strStr = strStr & "0.00" & "^"
                        strStr = strStr & "0.00" & "^"
                        strStr = strStr & "0.00" & "^"
                        strStr = strStr & "0.00" & "^"
                    End If
                    tmprdr.Close()
                Else
                    ' The MySQL branch repeats the same query and the same five fields in the same
                    ' order; any change to one branch must be mirrored in the other.
                    tmprdrmy = GetReaderMysql(strSQL)
                    If tmprdrmy.Read Then
                        strStr = strStr & FormatNumber(IIf(IsDBNull(tmprdrmy("TDSDeposited")), 0, tmprdrmy("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(IIf(IsDBNull(tmprdrmy("IncomeTax")), 0, tmprdrmy("IncomeTax")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(IIf(IsDBNull(tmprdrmy("TotalSC")), 0, tmprdrmy("TotalSC")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(IIf(IsDBNull(tmprdrmy("TotalEC")), 0, tmprdrmy("TotalEC")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(IIf(IsDBNull(tmprdrmy("TDSDeposited")), 0, tmprdrmy("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                    Else
                        strStr = strStr & "0.00" & "^"
                        strStr = strStr & "0.00" & "^"
                        strStr = strStr & "0.00" & "^"
                        strStr = strStr & "0.00" & "^"
                        strStr = strStr & "0.00" & "^"
                    End If
                    tmprdrmy.Close()
                End If

                ' Grid columns 16 and 17 follow the deductee sums, then one empty field.
                strStr = strStr & FormatNumber(Val(sprChallan_Sheet1.Cells(S, 16).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'Other liability
                strStr = strStr & FormatNumber(Val(sprChallan_Sheet1.Cells(S, 17).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'Other Amount
                strStr = strStr & "^"
                ' A blank deposit mode leaves two empty fields. A mode starting with "B" writes
                ' "Y" and any other non-blank mode writes "N", each followed by one empty field,
                ' so two fields are always added.
                If sprChallan_Sheet1.Cells(S, 11).Text.Trim = "" Then
                    strStr = strStr & "^"
                    strStr = strStr & "^"
                Else
                    If sprChallan_Sheet1.Cells(S, 11).Text.Substring(0, 1) = "B" Then 'Model of Deposit
                        strStr = strStr & "Y" & "^"
                        strStr = strStr & "^"
                    Else
                        strStr = strStr & "N" & "^"
                        strStr = strStr & "^"
                    End If
                End If
                ' Column 8 is written after the deposit-mode flag rather than with the other
                ' challan amounts.
                strStr = strStr & FormatNumber(Val(sprChallan_Sheet1.Cells(S, 8).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                If sprChallan_Sheet1.Cells(S, 15).Text.Trim = "" Then
                    strStr = strStr & "^"
                Else
                    ' Only the first three characters of non-blank column 15 text are written.
                    ' Text shorter than three characters makes Substring raise, which aborts the
                    ' run through Err_Handler.
                    strStr = strStr & sprChallan_Sheet1.Cells(S, 15).Text.Substring(0, 3) & "^"
                End If

                ' The CD record for a challan is written before any of its DD records, because
                ' each challan's deductee lines must follow its own CD line.
                PrintLine(2, strStr)
                lnLineNumber = lnLineNumber + 1

                strStr = ""
                ' The deductee rows for this challan are read in ID order, which fixes the order
                ' of their DD records and their serial numbers.
                strSQL = "Select * From " & strTransactionTable & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "' And TagedChallanID=" & challanID & " Order by ID"
                ' The DD serial restarts at 1 for each challan and advances after every DD record
                ' written.
                cntr = 1 'DD Layer or PAN  detail
                If blnIsMySql = False Then
                    tmprdr = GetReader(strSQL)
                    Do While tmprdr.Read
                        strStr = ""
                        ' DD fields begin with the line number, record type "DD", batch "1", the
                        ' parent challan serial S + 1, this deductee's serial and the fixed value
                        ' "O".
                        strStr = strStr & lnLineNumber & "^"
                        strStr = strStr & "DD" & "^"
                        strStr = strStr & "1" & "^"
                        strStr = strStr & (S + 1) & "^"
                        strStr = strStr & cntr & "^"
                        strStr = strStr & "O" & "^"
                        ' A non-empty EmpRefNo is read as a number and padded to nine digits, so
                        ' "123" becomes 000000123. Text that does not start with a digit becomes
                        ' 000000000 through Val. An empty or null value is written as empty. Two
                        ' empty fields follow in both cases.
                        If IIf(IsDBNull(tmprdr("EmpRefNo")), "", tmprdr("EmpRefNo")).ToString <> "" Then
                            strStr = strStr & Format(Val(IIf(IsDBNull(tmprdr("EmpRefNo")), "", tmprdr("EmpRefNo"))), "000000000") & "^" & "^" & "^"
                        Else
                            strStr = strStr & IIf(IsDBNull(tmprdr("EmpRefNo")), "", tmprdr("EmpRefNo")) & "^" & "^" & "^"
                        End If

                        ' The trimmed PAN is written with one empty field after it. When the PAN
                        ' is one of the three placeholder words, the same word is also written
                        ' into the next field; any real PAN leaves that field empty.
                        strStr = strStr & Trim(IIf(IsDBNull(tmprdr("PAN")), "", tmprdr("PAN"))) & "^" & "^"
                        Select Case Trim(IIf(IsDBNull(tmprdr("PAN")), "", tmprdr("PAN")))
                            Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL"
                                strStr = strStr & Trim(IIf(IsDBNull(tmprdr("PAN")), "", tmprdr("PAN"))) & "^"
                            Case Else
                                strStr = strStr & "^"
                        End Select

                        strStr = strStr & Trim(IIf(IsDBNull(tmprdr("EmployeeName")), "", tmprdr("EmployeeName"))) & "^"
                        ' TDS, surcharge and education cess are written one after another. A null
                        ' or non-numeric column yields 0.00.
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("TDS")), 0, tmprdr("TDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("Surcharge")), 0, tmprdr("Surcharge"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("EduCess")), 0, tmprdr("EduCess"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("TotalTDS")), 0, tmprdr("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" & "^"
                        ' TotalTDS is written twice, with an empty field between the two copies
                        ' and two empty fields after the second.
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("TotalTDS")), 0, tmprdr("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" & "^" & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("AmountPaid")), 0, tmprdr("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^"

                        ' The payment date is written as ddMMyyyy when IsDate accepts it, and as
                        ' an empty field when it is null or not a date.
                        If IsDate(IIf(IsDBNull(tmprdr("PaymentDate")), "", tmprdr("PaymentDate"))) Then
                            strStr = strStr & CDate(IIf(IsDBNull(tmprdr("PaymentDate")), "", tmprdr("PaymentDate"))).ToString("ddMMyyyy") & "^"
                        Else
                            strStr = strStr & "^"
                        End If
                        ' The deduction date is written only when TotalTDS is positive. A zero or
                        ' negative TotalTDS leaves it empty even if a date is stored.
                        If Val(IIf(IsDBNull(tmprdr("TotalTDS")), 0, tmprdr("TotalTDS"))) <= 0 Then
                            strStr = strStr & "^"
                        Else
                            If IsDate(IIf(IsDBNull(tmprdr("DeductionDate")), "", tmprdr("DeductionDate"))) Then
                                strStr = strStr & CDate(IIf(IsDBNull(tmprdr("DeductionDate")), "", tmprdr("DeductionDate"))).ToString("ddMMyyyy") & "^"
                            Else
                                strStr = strStr & "^"
                            End If
                        End If
                        ' The challan date from grid column 14 is repeated here for the deductee,
                        ' followed by four empty fields. If the grid date is not a valid date,
                        ' five empty fields are written, so the count stays the same.
                        If IsDate(sprChallan_Sheet1.Cells(S, 14).Text) Then
                            strStr = strStr & CDate(sprChallan_Sheet1.Cells(S, 14).Text).ToString("ddMMyyyy") & "^" & "^" & "^" & "^" & "^"
                        Else
                            strStr = strStr & "^" & "^" & "^" & "^" & "^"
                        End If
                        ' Only the first character of the trimmed reason is written, so a reason
                        ' of "A something" gives "A". Two empty fields follow either way.
                        If IIf(IsDBNull(tmprdr("ReasonForDeduction")), "", tmprdr("ReasonForDeduction")).ToString.Trim = "" Then
                            strStr = strStr & "^" & "^" & "^"
                        Else
                            strStr = strStr & IIf(IsDBNull(tmprdr("ReasonForDeduction")), "", tmprdr("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^" & "^" & "^"
                        End If

                        ' Only the last three characters of the trimmed section are kept, so
                        ' "X192" gives "192". A value shorter than three characters is written
                        ' whole.
                        If IIf(IsDBNull(tmprdr("TDSSection")), "", tmprdr("TDSSection")).ToString.Trim <> "" Then
                            strStr = strStr & Strings.Right(IIf(IsDBNull(tmprdr("TDSSection")), "", tmprdr("TDSSection")).ToString.Trim, 3) & "^"

                        Else
                            strStr = strStr & "^"
                        End If
                        ' The certificate number is written trimmed, and as an empty field when it
                        ' is null.
                        strStr = strStr & IIf(IsDBNull(tmprdr("CertNo")), "", tmprdr("CertNo")).ToString.Trim & "^"
                        strStr = strStr & "^" ' 4a
                        strStr = strStr & "^" ' 4b
                        strStr = strStr & "^" ' 4c
                        ' Val("9.5") evaluates to 9.5, which is at least 5.2, so this branch is
                        ' the one taken and five empty fields follow the three written above.
                        If Val("9.5") >= 5.2 Then
                            strStr = strStr & "^" 'Reason For Not Deduction 
                            strStr = strStr & "^" 'corrective Note
                            strStr = strStr & "^" ' information Of TDS Deposited
                            strStr = strStr & "^" ' Aadhaar NO
                            strStr = strStr & "^" ' Regime

                        Else
                            strStr = strStr & "^"
                        End If
                        ' The line counter and deductee serial are both advanced before the record
                        ' is written, because strStr already holds the current line number.
                        lnLineNumber = lnLineNumber + 1
                        cntr = cntr + 1
                        PrintLine(2, strStr)
                    Loop
                    tmprdr.Close()
                Else
                    ' This MySQL branch writes DD records field for field like the SQL Server
                    ' branch above; a layout change must be made in both.
                    tmprdrmy = GetReaderMysql(strSQL)
                    Do While tmprdrmy.Read
                        strStr = ""
                        strStr = strStr & lnLineNumber & "^"
                        strStr = strStr & "DD" & "^"
                        strStr = strStr & "1" & "^"
                        strStr = strStr & (S + 1) & "^"
                        strStr = strStr & cntr & "^"
                        strStr = strStr & "O" & "^"
                        If IIf(IsDBNull(tmprdrmy("EmpRefNo")), "", tmprdrmy("EmpRefNo")).ToString <> "" Then
                            strStr = strStr & Format(Val(IIf(IsDBNull(tmprdrmy("EmpRefNo")), "", tmprdrmy("EmpRefNo"))), "000000000") & "^" & "^" & "^"
                        Else
                            strStr = strStr & IIf(IsDBNull(tmprdrmy("EmpRefNo")), "", tmprdrmy("EmpRefNo")) & "^" & "^" & "^"
                        End If

                        strStr = strStr & Trim(IIf(IsDBNull(tmprdrmy("PAN")), "", tmprdrmy("PAN"))) & "^" & "^"
                        Select Case Trim(IIf(IsDBNull(tmprdrmy("PAN")), "", tmprdrmy("PAN")))
                            Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL"
                                strStr = strStr & Trim(IIf(IsDBNull(tmprdrmy("PAN")), "", tmprdrmy("PAN"))) & "^"
                            Case Else
                                strStr = strStr & "^"
                        End Select

                        strStr = strStr & Trim(IIf(IsDBNull(tmprdrmy("EmployeeName")), "", tmprdrmy("EmployeeName"))) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("TDS")), 0, tmprdrmy("TDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("Surcharge")), 0, tmprdrmy("Surcharge"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("EduCess")), 0, tmprdrmy("EduCess"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("TotalTDS")), 0, tmprdrmy("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("TotalTDS")), 0, tmprdrmy("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" & "^" & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("AmountPaid")), 0, tmprdrmy("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^"

                        If IsDate(IIf(IsDBNull(tmprdrmy("PaymentDate")), "", tmprdrmy("PaymentDate"))) Then
                            strStr = strStr & CDate(IIf(IsDBNull(tmprdrmy("PaymentDate")), "", tmprdrmy("PaymentDate"))).ToString("ddMMyyyy") & "^"
                        Else
                            strStr = strStr & "^"
                        End If
                        If Val(IIf(IsDBNull(tmprdrmy("TotalTDS")), 0, tmprdrmy("TotalTDS"))) <= 0 Then
                            strStr = strStr & "^"
                        Else
                            If IsDate(IIf(IsDBNull(tmprdrmy("DeductionDate")), "", tmprdrmy("DeductionDate"))) Then
                                strStr = strStr & CDate(IIf(IsDBNull(tmprdrmy("DeductionDate")), "", tmprdrmy("DeductionDate"))).ToString("ddMMyyyy") & "^"
                            Else
                                strStr = strStr & "^"
                            End If
                        End If
                        If IsDate(sprChallan_Sheet1.Cells(S, 14).Text) Then
                            strStr = strStr & CDate(sprChallan_Sheet1.Cells(S, 14).Text).ToString("ddMMyyyy") & "^" & "^" & "^" & "^" & "^"
                        Else
                            strStr = strStr & "^" & "^" & "^" & "^" & "^"
                        End If
                        If IIf(IsDBNull(tmprdrmy("ReasonForDeduction")), "", tmprdrmy("ReasonForDeduction")).ToString.Trim = "" Then
                            strStr = strStr & "^" & "^" & "^"
                        Else
                            strStr = strStr & IIf(IsDBNull(tmprdrmy("ReasonForDeduction")), "", tmprdrmy("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^" & "^" & "^"
                        End If

                        If IIf(IsDBNull(tmprdrmy("TDSSection")), "", tmprdrmy("TDSSection")).ToString.Trim <> "" Then
                            strStr = strStr & Strings.Right(IIf(IsDBNull(tmprdrmy("TDSSection")), "", tmprdrmy("TDSSection")).ToString.Trim, 3) & "^"

                        Else
                            strStr = strStr & "^"
                        End If
                        strStr = strStr & IIf(IsDBNull(tmprdrmy("CertNo")), "", tmprdrmy("CertNo")).ToString.Trim & "^"
                        strStr = strStr & "^" ' 4a
                        strStr = strStr & "^" ' 4b
                        strStr = strStr & "^" ' 4c
                        If Val("9.5") >= 5.2 Then
                            strStr = strStr & "^"
                            strStr = strStr & "^"
                            strStr = strStr & "^"
                            strStr = strStr & "^"
                            strStr = strStr & "^"

                        Else
                            strStr = strStr & "^"
                        End If
                        lnLineNumber = lnLineNumber + 1
                        cntr = cntr + 1
                        PrintLine(2, strStr)
                    Loop

                    tmprdrmy.Close()
                End If
            Next
            ' In Q4, the salary-detail section follows every CD and DD record. It has one SD
            ' record per annual salary row, each immediately followed by its own S16 and C6A
            ' lines.
            If cboQuarter.Text = "Q4" Then 'Start Q4 SD Record 
                ' The annual table name is rebuilt with the same per-backend naming rule used for
                ' the count query earlier.
                Dim strAnnual As String
                If blnIsMySql = False Then
                    strAnnual = "[TDS_AnnualSalaryTDSTransaction_" & lblFY.Text & "]"
                Else
                    strAnnual = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")
                End If
                ' noIt counts the section 16 deductions present for the current deductee and dedVi
                ' counts the chapter VI-A deductions. Both are reset for every row and decide how
                ' many S16 and C6A lines follow its SD record.
                Dim noIt, dedVi As Integer
                strStr = ""
                ' Rows are read in ID order, so SD serials follow the table's ID order.
                strSQL = "Select * From " & strAnnual & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "' Order by ID "
                ' From here S is the SD serial number, starting at 1. Its S16 and C6A lines reuse
                ' it to point back to their SD record.
                S = 1
                If blnIsMySql = False Then
                    tmprdr = GetReader(strSQL)
                    Do While tmprdr.Read
                        noIt = 0
                        dedVi = 0
                        strStr = ""
                        strStr = strStr & lnLineNumber & "^"
                        strStr = strStr & "SD" & "^"
                        strStr = strStr & "1" & "^"
                        ' After the serial, "A" and one empty field are written, then the trimmed
                        ' PAN followed by another empty field.
                        strStr = strStr & S & "^" & "A" & "^" & "^"
                        strStr = strStr & Trim(IIf(IsDBNull(tmprdr("PAN")), "", tmprdr("PAN"))) & "^"
                        strStr = strStr & "^"
                        strStr = strStr & Trim(IIf(IsDBNull(tmprdr("EmployeeName")), "", tmprdr("EmployeeName"))) & "^"
                        ' A category of "V" is written as an empty field; any other trimmed
                        ' category is written as stored.
                        If Trim(IIf(IsDBNull(tmprdr("Category")), "", tmprdr("Category"))) = "V" Then
                            strStr = strStr & "^"
                        Else
                            strStr = strStr & Trim(IIf(IsDBNull(tmprdr("Category")), "", tmprdr("Category"))) & "^"
                        End If
                        ' The period start and end dates are each written as ddMMyyyy, or as an
                        ' empty field when null or not a date.
                        If IsDate(IIf(IsDBNull(tmprdr("PeriodFrom")), "", tmprdr("PeriodFrom"))) Then
                            strStr = strStr & CDate(IIf(IsDBNull(tmprdr("PeriodFrom")), "", tmprdr("PeriodFrom"))).ToString("ddMMyyyy") & "^"
                        Else
                            strStr = strStr & "^"
                        End If
                        If IsDate(IIf(IsDBNull(tmprdr("PeriodTo")), "", tmprdr("PeriodTo"))) Then
                            strStr = strStr & CDate(IIf(IsDBNull(tmprdr("PeriodTo")), "", tmprdr("PeriodTo"))).ToString("ddMMyyyy") & "^"
                        Else
                            strStr = strStr & "^"
                        End If
                        ' Total salary income is followed by one empty field.
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("TotalSalaryIncome")), 0, tmprdr("TotalSalaryIncome"))), 2, TriState.True, TriState.False, TriState.False) & "^" & "^" ' 9A
                        ' noIt counts the deduction amounts that are strictly positive. The S16
                        ' section later writes one line for each of these same conditions, so its
                        ' line count equals noIt.
                        If Val(IIf(IsDBNull(tmprdr("EntertainmentTax")), 0, tmprdr("EntertainmentTax"))) > 0 Then
                            noIt = noIt + 1
                        End If
                        If Val(IIf(IsDBNull(tmprdr("ProfTax")), 0, tmprdr("ProfTax"))) > 0 Then
                            noIt = noIt + 1
                        End If
                        ' FY labels are compared as text, which works because they share the
                        ' YYYY-YYYY shape: "2019-2020" >= "2018-2019" is true because the fourth
                        ' character '9' sorts after '8'. From 2018-2019 on, the standard deduction
                        ' counts as a third section 16 item.
                        If lblFY.Text >= "2018-2019" Then
                            If Val(IIf(IsDBNull(tmprdr("StandDeduction16ia")), 0, tmprdr("StandDeduction16ia"))) > 0 Then
                                noIt = noIt + 1
                            End If
                        End If
                        strStr = strStr & noIt & "^" '9B
                        If lblFY.Text >= "2018-2019" Then
                            ' The sum of deductions and salary minus that sum are both written.
                            ' For example, salary 600000, entertainment 0, professional tax 2500
                            ' and standard deduction 50000 give noIt 2, a sum of 52500.00 and a
                            ' remainder of 547500.00.
                            strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("EntertainmentTax")), 0, tmprdr("EntertainmentTax"))) + Val(IIf(IsDBNull(tmprdr("ProfTax")), 0, tmprdr("ProfTax"))) + Val(IIf(IsDBNull(tmprdr("StandDeduction16ia")), 0, tmprdr("StandDeduction16ia"))), 2, TriState.True, TriState.False, TriState.False) & "^" '9c 

                            strStr = strStr & FormatNumber((Val(IIf(IsDBNull(tmprdr("TotalSalaryIncome")), 0, tmprdr("TotalSalaryIncome"))) - (Val(IIf(IsDBNull(tmprdr("EntertainmentTax")), 0, tmprdr("EntertainmentTax"))) + Val(IIf(IsDBNull(tmprdr("ProfTax")), 0, tmprdr("ProfTax"))) + Val(IIf(IsDBNull(tmprdr("StandDeduction16ia")), 0, tmprdr("StandDeduction16ia"))))), 2, TriState.True, TriState.False, TriState.False) & "^" '9d

                        Else
                            ' Before 2018-2019 the standard deduction is left out of both the sum
                            ' and the remainder, so the same example would give 2500.00 and
                            ' 597500.00.
                            strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("EntertainmentTax")), 0, tmprdr("EntertainmentTax"))) + Val(IIf(IsDBNull(tmprdr("ProfTax")), 0, tmprdr("ProfTax"))), 2, TriState.True, TriState.False, TriState.False) & "^" '9c 
                            strStr = strStr & FormatNumber((Val(IIf(IsDBNull(tmprdr("TotalSalaryIncome")), 0, tmprdr("TotalSalaryIncome"))) - (Val(IIf(IsDBNull(tmprdr("EntertainmentTax")), 0, tmprdr("EntertainmentTax"))) + Val(IIf(IsDBNull(tmprdr("ProfTax")), 0, tmprdr("ProfTax"))))), 2, TriState.True, TriState.False, TriState.False) & "^" '9d

                        End If
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("OtherIncome")), 0, tmprdr("OtherIncome"))), 2, TriState.True, TriState.False, TriState.False) & "^" '9e
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("GrossTotalIncome")), 0, tmprdr("GrossTotalIncome"))), 2, TriState.True, TriState.False, TriState.False) & "^" & "^" '9f
                        ' dedVi counts strictly positive amounts among 80CCE, 80CCG and the
                        ' chapter VI-A remainder. The C6A section writes exactly one line per
                        ' counted item.
                        If Val(IIf(IsDBNull(tmprdr("Ded80CCE")), 0, tmprdr("Ded80CCE"))) > 0 Then
                            dedVi = dedVi + 1
                        End If
                        If Val(IIf(IsDBNull(tmprdr("Ded80CCG")), 0, tmprdr("Ded80CCG"))) > 0 Then
                            dedVi = dedVi + 1
                        End If
                        If Val(IIf(IsDBNull(tmprdr("DedChapVIA")), 0, tmprdr("DedChapVIA"))) > 0 Then
                            dedVi = dedVi + 1
                        End If
                        strStr = strStr & dedVi & "^" 'no of ded 10A
                        ' This total adds all three deduction amounts, including any that are zero
                        ' or negative. It is therefore not always the sum of the C6A lines, which
                        ' only cover positive amounts.
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("Ded80CCE")), 0, tmprdr("Ded80CCE"))) + Val(IIf(IsDBNull(tmprdr("Ded80CCG")), 0, tmprdr("Ded80CCG"))) + Val(IIf(IsDBNull(tmprdr("DedChapVIA")), 0, tmprdr("DedChapVIA"))), 2, TriState.True, TriState.False, TriState.False) & "^" ' Q9 10B
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("TotalTaxableIncome")), 0, tmprdr("TotalTaxableIncome"))), 2, TriState.True, TriState.False, TriState.False) & "^" '10C
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("TaxAfterRebate")), 0, tmprdr("TaxAfterRebate"))), 2, TriState.True, TriState.False, TriState.False) & "^" '11
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("Surcharge")), 0, tmprdr("Surcharge"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("EduCess")), 0, tmprdr("EduCess"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("Relief89")), 0, tmprdr("Relief89"))), 2, TriState.True, TriState.False, TriState.False) & "^" '11c
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("TaxAfterRelief")), 0, tmprdr("TaxAfterRelief"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("TotalTDS")), 0, tmprdr("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" '12
                        ' After the excess or shortfall amount, three empty fields come before the
                        ' current and previous employer figures.
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("ExcessShortfall")), 0, tmprdr("ExcessShortfall"))), 2, TriState.True, TriState.False, TriState.False) & "^" & "^" & "^" & "^" '13 + 14
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("CurrEmplrTaxableAmt")), 0, tmprdr("CurrEmplrTaxableAmt"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("PrevEmplrTaxableAmt")), 0, tmprdr("PrevEmplrTaxableAmt"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("TDSCurrEmployer")), 0, tmprdr("TDSCurrEmployer"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("TDSPrevEmployer")), 0, tmprdr("TDSPrevEmployer"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        ' Val("9.5") is 9.5, which is at least 5.2, so this block runs and writes
                        ' the higher-rate flag plus the HRA, lender and superannuation groups.
                        If Val("9.5") >= 5.2 Then
                            ' Only the first character of a non-blank higher-rate value is
                            ' written, for example "Y" from "Yes". A blank value leaves the field
                            ' empty.
                            If IIf(IsDBNull(tmprdr("WhetherHigherRate")), "", tmprdr("WhetherHigherRate")).ToString.Trim = "" Then
                                strStr = strStr & "^"
                            Else
                                strStr = strStr & IIf(IsDBNull(tmprdr("WhetherHigherRate")), "", tmprdr("WhetherHigherRate")).ToString.Substring(0, 1) & "^"
                            End If
                            ' HRA and lender details are written only from 2016-2017 on, by the
                            ' same text comparison of the FY label.
                            If lblFY.Text >= "2016-2017" Then
                                strStr = strStr & IIf(IsDBNull(tmprdr("WhetherHRAClaim")), "", tmprdr("WhetherHRAClaim")) & "^"
                                If IIf(IsDBNull(tmprdr("WhetherHRAClaim")), "", tmprdr("WhetherHRAClaim")) = "Y" Then
                                    ' The number of landlords is 2 when either the second PAN or
                                    ' name is filled, 1 when only the first pair has data, and 0
                                    ' otherwise. A second landlord alone, with the first pair
                                    ' empty, still counts as 2.
                                    If IIf(IsDBNull(tmprdr("PANOfLandlord2")), "", tmprdr("PANOfLandlord2")) <> "" Or IIf(IsDBNull(tmprdr("NameOfLandlord2")), "", tmprdr("NameOfLandlord2")) <> "" Then
                                        strStr = strStr & "2" & "^"
                                    ElseIf IIf(IsDBNull(tmprdr("PANOfLandlord1")), "", tmprdr("PANOfLandlord1")) <> "" Or IIf(IsDBNull(tmprdr("NameOfLandlord1")), "", tmprdr("NameOfLandlord1")) <> "" Then
                                        strStr = strStr & "1" & "^"
                                    Else
                                        strStr = strStr & "0" & "^"
                                    End If
                                    ' The four landlord fields are written as stored, followed by
                                    ' four empty fields. With the count, that makes nine fields,
                                    ' the same number the non-HRA branch writes.
                                    strStr = strStr & IIf(IsDBNull(tmprdr("PANOfLandlord1")), "", tmprdr("PANOfLandlord1")) & "^"
                                    strStr = strStr & IIf(IsDBNull(tmprdr("NameOfLandlord1")), "", tmprdr("NameOfLandlord1")) & "^"
                                    strStr = strStr & IIf(IsDBNull(tmprdr("PANOfLandlord2")), "", tmprdr("PANOfLandlord2")) & "^"
                                    strStr = strStr & IIf(IsDBNull(tmprdr("NameOfLandlord2")), "", tmprdr("NameOfLandlord2")) & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                Else
                                    ' Without an HRA claim, "0" and eight empty fields keep the
                                    ' same nine positions, so later fields do not move.
                                    strStr = strStr & "0" & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                End If
                                ' The lender group uses the same rules as the landlord group: the
                                ' stored flag, then either a 0–2 lender count with four lender
                                ' fields and four blanks, or "0" with eight blanks.
                                strStr = strStr & IIf(IsDBNull(tmprdr("WhetherInterestPaidToLender")), "", tmprdr("WhetherInterestPaidToLender")) & "^"
                                If IIf(IsDBNull(tmprdr("WhetherInterestPaidToLender")), "", tmprdr("WhetherInterestPaidToLender")) = "Y" Then
                                    If IIf(IsDBNull(tmprdr("PANOfLender2")), "", tmprdr("PANOfLender2")) <> "" Or IIf(IsDBNull(tmprdr("NameOfLender2")), "", tmprdr("NameOfLender2")) <> "" Then
                                        strStr = strStr & "2" & "^"
                                    ElseIf IIf(IsDBNull(tmprdr("PANOfLender1")), "", tmprdr("PANOfLender1")) <> "" Or IIf(IsDBNull(tmprdr("NameOfLender1")), "", tmprdr("NameOfLender1")) <> "" Then
                                        strStr = strStr & "1" & "^"
                                    Else
                                        strStr = strStr & "0" & "^"
                                    End If
                                    strStr = strStr & IIf(IsDBNull(tmprdr("PANOfLender1")), "", tmprdr("PANOfLender1")) & "^"
                                    strStr = strStr & IIf(IsDBNull(tmprdr("NameOfLender1")), "", tmprdr("NameOfLender1")) & "^"
                                    strStr = strStr & IIf(IsDBNull(tmprdr("PANOfLender2")), "", tmprdr("PANOfLender2")) & "^"
                                    strStr = strStr & IIf(IsDBNull(tmprdr("NameOfLender2")), "", tmprdr("NameOfLender2")) & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                Else
                                    strStr = strStr & "0" & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                End If
                            Else
                                ' Before 2016-2017, twenty empty fields stand in for the HRA and
                                ' lender groups. That equals the flag plus nine fields for each of
                                ' the two groups.
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                            End If
                            ' The superannuation flag is written as stored. Only an exact "Y"
                            ' fills the seven detail fields that follow.
                            strStr = strStr & IIf(IsDBNull(tmprdr("WhetherContributionsPaidByTrusteesSuperannuationFund")), "", tmprdr("WhetherContributionsPaidByTrusteesSuperannuationFund")) & "^"
                            If IIf(IsDBNull(tmprdr("WhetherContributionsPaidByTrusteesSuperannuationFund")), "", tmprdr("WhetherContributionsPaidByTrusteesSuperannuationFund")) = "Y" Then
                                strStr = strStr & IIf(IsDBNull(tmprdr("NameOfSuperannuationFund")), "", tmprdr("NameOfSuperannuationFund")) & "^"
                                If IsDate(IIf(IsDBNull(tmprdr("DateFromWhichContributed")), "", tmprdr("DateFromWhichContributed"))) Then
                                    strStr = strStr & CDate(IIf(IsDBNull(tmprdr("DateFromWhichContributed")), "", tmprdr("DateFromWhichContributed"))).ToString("ddMMyyyy") & "^"
                                Else
                                    strStr = strStr & "^"
                                End If
                                If IsDate(IIf(IsDBNull(tmprdr("DateToWhichContributed")), "", tmprdr("DateToWhichContributed"))) Then
                                    strStr = strStr & CDate(IIf(IsDBNull(tmprdr("DateToWhichContributed")), "", tmprdr("DateToWhichContributed"))).ToString("ddMMyyyy") & "^"
                                Else
                                    strStr = strStr & "^"
                                End If
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("AmountOfContributionRepaid")), 0, tmprdr("AmountOfContributionRepaid"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                ' The average rate is rounded to four decimals and written with
                                ' four, so 0.123456 becomes 0.1235. The other superannuation
                                ' amounts use two decimals.
                                strStr = strStr & FormatNumber(Math.Round(Val(IIf(IsDBNull(tmprdr("AverageRateOfDeductionOfTax")), 0, tmprdr("AverageRateOfDeductionOfTax"))), 4), 4, TriState.True, TriState.False, TriState.False) & "^"
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("AmountOfTaxDeductedOnSuperannuationFund")), 0, tmprdr("AmountOfTaxDeductedOnSuperannuationFund"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("GrossTotalIncomeIncludingContribution")), 0, tmprdr("GrossTotalIncomeIncludingContribution"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                            Else
                                ' Seven empty fields match the seven detail fields of the "Y"
                                ' branch, so the record length is the same either way.
                                strStr = strStr & "^" '39
                                strStr = strStr & "^" '40
                                strStr = strStr & "^" '41
                                strStr = strStr & "^" '42
                                strStr = strStr & "^" '43
                                strStr = strStr & "^" '44
                                strStr = strStr & "^" '45

                            End If
                        Else
                            If IIf(IsDBNull(tmprdr("WhetherHigherRate")), "", tmprdr("WhetherHigherRate")).ToString.Trim = "" Then
                                strStr = strStr & "^"
                            Else
                                strStr = strStr & IIf(IsDBNull(tmprdr("WhetherHigherRate")), "", tmprdr("WhetherHigherRate")).ToString.Substring(0, 1) & "^"
                            End If
                        End If
                        ' For 2017-2018 and earlier, twelve extra empty fields are appended. Later
                        ' years end the SD record without them.
                        If lblFY.Text <= "2017-2018" Then
                            strStr = strStr & "^^^^^^^^^^^^"
                        End If
                        ' The SD record is written before its S16 and C6A lines, which all carry
                        ' this row's serial S.
                        PrintLine(2, strStr)
                        lnLineNumber = lnLineNumber + 1
                        strStr = ""
                        ' ccntr numbers the S16 lines from 1 within each deductee.
                        Dim ccntr As Integer
                        ccntr = 0

                        ' Each S16 line holds the line number, "S16", batch "1", the SD serial,
                        ' its own serial, a section label and the amount. The entries follow the
                        ' order entertainment tax, professional tax, then standard deduction.
                        If noIt > 0 Then
                            If Val(IIf(IsDBNull(tmprdr("EntertainmentTax")), 0, tmprdr("EntertainmentTax"))) > 0 Then
                                ccntr = ccntr + 1
                                strStr = strStr & lnLineNumber & "^"
                                strStr = strStr & "S16" & "^"
                                strStr = strStr & "1" & "^"
                                strStr = strStr & S & "^"
                                strStr = strStr & ccntr & "^"
                                ' The section labels are fixed text: "16(ii)" for entertainment
                                ' tax, "16(iii)" for professional tax and "16(ia)" for the
                                ' standard deduction.
                                strStr = strStr & "16(ii)" & "^"
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("EntertainmentTax")), 0, tmprdr("EntertainmentTax"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                PrintLine(2, strStr)
                                lnLineNumber = lnLineNumber + 1
                            End If
                            If Val(IIf(IsDBNull(tmprdr("ProfTax")), 0, tmprdr("ProfTax"))) > 0 Then
                                strStr = ""
                                ccntr = ccntr + 1
                                strStr = strStr & lnLineNumber & "^"
                                strStr = strStr & "S16" & "^"
                                strStr = strStr & "1" & "^"
                                strStr = strStr & S & "^"
                                strStr = strStr & ccntr & "^"
                                strStr = strStr & "16(iii)" & "^"
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("ProfTax")), 0, tmprdr("ProfTax"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                PrintLine(2, strStr)
                                lnLineNumber = lnLineNumber + 1

                            End If
                            ' The standard deduction line uses the same FY test that added it to
                            ' noIt, so the number of S16 lines always equals the count written in
                            ' the SD record.
                            If lblFY.Text >= "2018-2019" Then
                                If Val(IIf(IsDBNull(tmprdr("StandDeduction16ia")), 0, tmprdr("StandDeduction16ia"))) > 0 Then
                                    strStr = ""
                                    ccntr = ccntr + 1
                                    strStr = strStr & lnLineNumber & "^"
                                    strStr = strStr & "S16" & "^"
                                    strStr = strStr & "1" & "^"
                                    strStr = strStr & S & "^"
                                    strStr = strStr & ccntr & "^"
                                    strStr = strStr & "16(ia)" & "^"
                                    strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("StandDeduction16ia")), 0, tmprdr("StandDeduction16ia"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                    PrintLine(2, strStr)
                                    lnLineNumber = lnLineNumber + 1

                                End If
                            End If
                        End If
                        ' dcntr numbers the C6A lines from 1 within each deductee, independently
                        ' of the S16 numbering.
                        Dim dcntr As Integer
                        dcntr = 0

                        ' C6A lines follow the S16 lines in the order 80CCE, 80CCG, then the
                        ' chapter VI-A remainder labelled "OTHERS". One line is written for each
                        ' positive amount, which matches dedVi.
                        If dedVi > 0 Then
                            If Val(IIf(IsDBNull(tmprdr("Ded80CCE")), 0, tmprdr("Ded80CCE"))) > 0 Then
                                strStr = ""
                                dcntr = dcntr + 1
                                strStr = strStr & lnLineNumber & "^"
                                strStr = strStr & "C6A" & "^"
                                strStr = strStr & "1" & "^"
                                strStr = strStr & S & "^"
                                strStr = strStr & dcntr & "^"
                                strStr = strStr & "80CCE" & "^"
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("Ded80CCE")), 0, tmprdr("Ded80CCE"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                ' Val("9.5") is 9.5, at least 6.4, so two empty fields are
                                ' appended after each C6A amount.
                                If Val("9.5") >= 6.4 Then
                                    strStr = strStr & "^" ' grsAMt
                                    strStr = strStr & "^" ' Qualified Amount
                                End If
                                PrintLine(2, strStr)
                                lnLineNumber = lnLineNumber + 1
                            End If
                            If Val(IIf(IsDBNull(tmprdr("Ded80CCG")), 0, tmprdr("Ded80CCG"))) > 0 Then
                                strStr = ""
                                dcntr = dcntr + 1
                                strStr = strStr & lnLineNumber & "^"
                                strStr = strStr & "C6A" & "^"
                                strStr = strStr & "1" & "^"
                                strStr = strStr & S & "^"
                                strStr = strStr & dcntr & "^"
                                strStr = strStr & "80CCG" & "^"
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("Ded80CCG")), 0, tmprdr("Ded80CCG"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                If Val("9.5") >= 6.4 Then
                                    strStr = strStr & "^" ' grsAMt
                                    strStr = strStr & "^" ' Qualified Amount
                                End If
                                PrintLine(2, strStr)
                                lnLineNumber = lnLineNumber + 1

                            End If
                            If Val(IIf(IsDBNull(tmprdr("DedChapVIA")), 0, tmprdr("DedChapVIA"))) > 0 Then
                                strStr = ""
                                dcntr = dcntr + 1
                                strStr = strStr & lnLineNumber & "^"
                                strStr = strStr & "C6A" & "^"
                                strStr = strStr & "1" & "^"
                                strStr = strStr & S & "^"
                                strStr = strStr & dcntr & "^"
                                strStr = strStr & "OTHERS" & "^"
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdr("DedChapVIA")), 0, tmprdr("DedChapVIA"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                If Val("9.5") >= 6.4 Then
                                    strStr = strStr & "^" ' grsAMt
                                    strStr = strStr & "^" ' Qualified Amount
                                End If

                                PrintLine(2, strStr)
                                lnLineNumber = lnLineNumber + 1
                            End If

                        End If
                        ' The SD serial advances only after the row's SD, S16 and C6A lines are
                        ' all written.
                        S = S + 1
                    Loop
                    tmprdr.Close()
                Else
                    ' This MySQL branch repeats the SD, S16 and C6A layout of the SQL Server
                    ' branch exactly; changes must be made in both.
                    tmprdrmy = GetReaderMysql(strSQL)
                    Do While tmprdrmy.Read
                        noIt = 0
                        dedVi = 0
                        strStr = ""
                        strStr = strStr & lnLineNumber & "^"
                        strStr = strStr & "SD" & "^"
                        strStr = strStr & "1" & "^"
                        strStr = strStr & S & "^" & "A" & "^" & "^"
                        strStr = strStr & Trim(IIf(IsDBNull(tmprdrmy("PAN")), "", tmprdrmy("PAN"))) & "^"
                        strStr = strStr & "^"
                        strStr = strStr & Trim(IIf(IsDBNull(tmprdrmy("EmployeeName")), "", tmprdrmy("EmployeeName"))) & "^"
                        If Trim(IIf(IsDBNull(tmprdrmy("Category")), "", tmprdrmy("Category"))) = "V" Then
                            strStr = strStr & "^"
                        Else
                            strStr = strStr & Trim(IIf(IsDBNull(tmprdrmy("Category")), "", tmprdrmy("Category"))) & "^"
                        End If
                        If IsDate(IIf(IsDBNull(tmprdrmy("PeriodFrom")), "", tmprdrmy("PeriodFrom"))) Then
                            strStr = strStr & CDate(IIf(IsDBNull(tmprdrmy("PeriodFrom")), "", tmprdrmy("PeriodFrom"))).ToString("ddMMyyyy") & "^"
                        Else
                            strStr = strStr & "^"
                        End If
                        If IsDate(IIf(IsDBNull(tmprdrmy("PeriodTo")), "", tmprdrmy("PeriodTo"))) Then
                            strStr = strStr & CDate(IIf(IsDBNull(tmprdrmy("PeriodTo")), "", tmprdrmy("PeriodTo"))).ToString("ddMMyyyy") & "^"
                        Else
                            strStr = strStr & "^"
                        End If
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("TotalSalaryIncome")), 0, tmprdrmy("TotalSalaryIncome"))), 2, TriState.True, TriState.False, TriState.False) & "^" & "^" ' 9A
                        If Val(IIf(IsDBNull(tmprdrmy("EntertainmentTax")), 0, tmprdrmy("EntertainmentTax"))) > 0 Then
                            noIt = noIt + 1
                        End If
                        If Val(IIf(IsDBNull(tmprdrmy("ProfTax")), 0, tmprdrmy("ProfTax"))) > 0 Then
                            noIt = noIt + 1
                        End If
                        If lblFY.Text >= "2018-2019" Then
                            If Val(IIf(IsDBNull(tmprdrmy("StandDeduction16ia")), 0, tmprdrmy("StandDeduction16ia"))) > 0 Then
                                noIt = noIt + 1
                            End If
                        End If
                        strStr = strStr & noIt & "^" '9B
                        If lblFY.Text >= "2018-2019" Then
                            strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("EntertainmentTax")), 0, tmprdrmy("EntertainmentTax"))) + Val(IIf(IsDBNull(tmprdrmy("ProfTax")), 0, tmprdrmy("ProfTax"))) + Val(IIf(IsDBNull(tmprdrmy("StandDeduction16ia")), 0, tmprdrmy("StandDeduction16ia"))), 2, TriState.True, TriState.False, TriState.False) & "^" '9c 


                            strStr = strStr & FormatNumber((Val(IIf(IsDBNull(tmprdrmy("TotalSalaryIncome")), 0, tmprdrmy("TotalSalaryIncome"))) - (Val(IIf(IsDBNull(tmprdrmy("EntertainmentTax")), 0, tmprdrmy("EntertainmentTax"))) + Val(IIf(IsDBNull(tmprdrmy("ProfTax")), 0, tmprdrmy("ProfTax"))) + Val(IIf(IsDBNull(tmprdrmy("StandDeduction16ia")), 0, tmprdrmy("StandDeduction16ia"))))), 2, TriState.True, TriState.False, TriState.False) & "^" '9d

                        Else
                            strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("EntertainmentTax")), 0, tmprdrmy("EntertainmentTax"))) + Val(IIf(IsDBNull(tmprdrmy("ProfTax")), 0, tmprdrmy("ProfTax"))), 2, TriState.True, TriState.False, TriState.False) & "^" '9c 
                            strStr = strStr & FormatNumber((Val(IIf(IsDBNull(tmprdrmy("TotalSalaryIncome")), 0, tmprdrmy("TotalSalaryIncome"))) - (Val(IIf(IsDBNull(tmprdrmy("EntertainmentTax")), 0, tmprdrmy("EntertainmentTax"))) + Val(IIf(IsDBNull(tmprdrmy("ProfTax")), 0, tmprdrmy("ProfTax"))))), 2, TriState.True, TriState.False, TriState.False) & "^" '9d

                        End If
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("OtherIncome")), 0, tmprdrmy("OtherIncome"))), 2, TriState.True, TriState.False, TriState.False) & "^" '9e
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("GrossTotalIncome")), 0, tmprdrmy("GrossTotalIncome"))), 2, TriState.True, TriState.False, TriState.False) & "^" & "^" '9f
                        If Val(IIf(IsDBNull(tmprdrmy("Ded80CCE")), 0, tmprdrmy("Ded80CCE"))) > 0 Then
                            dedVi = dedVi + 1
                        End If
                        If Val(IIf(IsDBNull(tmprdrmy("Ded80CCG")), 0, tmprdrmy("Ded80CCG"))) > 0 Then
                            dedVi = dedVi + 1
                        End If
                        If Val(IIf(IsDBNull(tmprdrmy("DedChapVIA")), 0, tmprdrmy("DedChapVIA"))) > 0 Then
                            dedVi = dedVi + 1
                        End If
                        strStr = strStr & dedVi & "^" 'no of ded 10A
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("Ded80CCE")), 0, tmprdrmy("Ded80CCE"))) + Val(IIf(IsDBNull(tmprdrmy("Ded80CCG")), 0, tmprdrmy("Ded80CCG"))) + Val(IIf(IsDBNull(tmprdrmy("DedChapVIA")), 0, tmprdrmy("DedChapVIA"))), 2, TriState.True, TriState.False, TriState.False) & "^" ' Q9 10B
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("TotalTaxableIncome")), 0, tmprdrmy("TotalTaxableIncome"))), 2, TriState.True, TriState.False, TriState.False) & "^" '10C
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("TaxAfterRebate")), 0, tmprdrmy("TaxAfterRebate"))), 2, TriState.True, TriState.False, TriState.False) & "^" '11
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("Surcharge")), 0, tmprdrmy("Surcharge"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("EduCess")), 0, tmprdrmy("EduCess"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("Relief89")), 0, tmprdrmy("Relief89"))), 2, TriState.True, TriState.False, TriState.False) & "^" '11c
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("TaxAfterRelief")), 0, tmprdrmy("TaxAfterRelief"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("TotalTDS")), 0, tmprdrmy("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" '12
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("ExcessShortfall")), 0, tmprdrmy("ExcessShortfall"))), 2, TriState.True, TriState.False, TriState.False) & "^" & "^" & "^" & "^" '13 + 14
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("CurrEmplrTaxableAmt")), 0, tmprdrmy("CurrEmplrTaxableAmt"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("PrevEmplrTaxableAmt")), 0, tmprdrmy("PrevEmplrTaxableAmt"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("TDSCurrEmployer")), 0, tmprdrmy("TDSCurrEmployer"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("TDSPrevEmployer")), 0, tmprdrmy("TDSPrevEmployer"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        If Val("9.5") >= 5.2 Then
                            If IIf(IsDBNull(tmprdrmy("WhetherHigherRate")), "", tmprdrmy("WhetherHigherRate")).ToString.Trim = "" Then
                                strStr = strStr & "^"
                            Else
                                strStr = strStr & IIf(IsDBNull(tmprdrmy("WhetherHigherRate")), "", tmprdrmy("WhetherHigherRate")).ToString.Substring(0, 1) & "^"
                            End If
                            If lblFY.Text >= "2016-2017" Then
                                strStr = strStr & IIf(IsDBNull(tmprdrmy("WhetherHRAClaim")), "", tmprdrmy("WhetherHRAClaim")) & "^"
                                If IIf(IsDBNull(tmprdrmy("WhetherHRAClaim")), "", tmprdrmy("WhetherHRAClaim")) = "Y" Then
                                    If IIf(IsDBNull(tmprdrmy("PANOfLandlord2")), "", tmprdrmy("PANOfLandlord2")) <> "" Or IIf(IsDBNull(tmprdrmy("NameOfLandlord2")), "", tmprdrmy("NameOfLandlord2")) <> "" Then
                                        strStr = strStr & "2" & "^"
                                    ElseIf IIf(IsDBNull(tmprdrmy("PANOfLandlord1")), "", tmprdrmy("PANOfLandlord1")) <> "" Or IIf(IsDBNull(tmprdrmy("NameOfLandlord1")), "", tmprdrmy("NameOfLandlord1")) <> "" Then
                                        strStr = strStr & "1" & "^"
                                    Else
                                        strStr = strStr & "0" & "^"
                                    End If
                                    strStr = strStr & IIf(IsDBNull(tmprdrmy("PANOfLandlord1")), "", tmprdrmy("PANOfLandlord1")) & "^"
                                    strStr = strStr & IIf(IsDBNull(tmprdrmy("NameOfLandlord1")), "", tmprdrmy("NameOfLandlord1")) & "^"
                                    strStr = strStr & IIf(IsDBNull(tmprdrmy("PANOfLandlord2")), "", tmprdrmy("PANOfLandlord2")) & "^"
                                    strStr = strStr & IIf(IsDBNull(tmprdrmy("NameOfLandlord2")), "", tmprdrmy("NameOfLandlord2")) & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                Else
                                    strStr = strStr & "0" & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                End If
                                strStr = strStr & IIf(IsDBNull(tmprdrmy("WhetherInterestPaidToLender")), "", tmprdrmy("WhetherInterestPaidToLender")) & "^"
                                If IIf(IsDBNull(tmprdrmy("WhetherInterestPaidToLender")), "", tmprdrmy("WhetherInterestPaidToLender")) = "Y" Then
                                    If IIf(IsDBNull(tmprdrmy("PANOfLender2")), "", tmprdrmy("PANOfLender2")) <> "" Or IIf(IsDBNull(tmprdrmy("NameOfLender2")), "", tmprdrmy("NameOfLender2")) <> "" Then
                                        strStr = strStr & "2" & "^"
                                    ElseIf IIf(IsDBNull(tmprdrmy("PANOfLender1")), "", tmprdrmy("PANOfLender1")) <> "" Or IIf(IsDBNull(tmprdrmy("NameOfLender1")), "", tmprdrmy("NameOfLender1")) <> "" Then
                                        strStr = strStr & "1" & "^"
                                    Else
                                        strStr = strStr & "0" & "^"
                                    End If
                                    strStr = strStr & IIf(IsDBNull(tmprdrmy("PANOfLender1")), "", tmprdrmy("PANOfLender1")) & "^"
                                    strStr = strStr & IIf(IsDBNull(tmprdrmy("NameOfLender1")), "", tmprdrmy("NameOfLender1")) & "^"
                                    strStr = strStr & IIf(IsDBNull(tmprdrmy("PANOfLender2")), "", tmprdrmy("PANOfLender2")) & "^"
                                    strStr = strStr & IIf(IsDBNull(tmprdrmy("NameOfLender2")), "", tmprdrmy("NameOfLender2")) & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                Else
                                    strStr = strStr & "0" & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                    strStr = strStr & "^"
                                End If
                            Else
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                                strStr = strStr & "^"
                            End If
                            strStr = strStr & IIf(IsDBNull(tmprdrmy("WhetherContributionsPaidByTrusteesSuperannuationFund")), "", tmprdrmy("WhetherContributionsPaidByTrusteesSuperannuationFund")) & "^"
                            If IIf(IsDBNull(tmprdrmy("WhetherContributionsPaidByTrusteesSuperannuationFund")), "", tmprdrmy("WhetherContributionsPaidByTrusteesSuperannuationFund")) = "Y" Then
                                strStr = strStr & IIf(IsDBNull(tmprdrmy("NameOfSuperannuationFund")), "", tmprdrmy("NameOfSuperannuationFund")) & "^"
                                If IsDate(IIf(IsDBNull(tmprdrmy("DateFromWhichContributed")), "", tmprdrmy("DateFromWhichContributed"))) Then
                                    strStr = strStr & CDate(IIf(IsDBNull(tmprdrmy("DateFromWhichContributed")), "", tmprdrmy("DateFromWhichContributed"))).ToString("ddMMyyyy") & "^"
                                Else
                                    strStr = strStr & "^"
                                End If
                                If IsDate(IIf(IsDBNull(tmprdrmy("DateToWhichContributed")), "", tmprdrmy("DateToWhichContributed"))) Then
                                    strStr = strStr & CDate(IIf(IsDBNull(tmprdrmy("DateToWhichContributed")), "", tmprdrmy("DateToWhichContributed"))).ToString("ddMMyyyy") & "^"
                                Else
                                    strStr = strStr & "^"
                                End If
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("AmountOfContributionRepaid")), 0, tmprdrmy("AmountOfContributionRepaid"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                strStr = strStr & FormatNumber(Math.Round(Val(IIf(IsDBNull(tmprdrmy("AverageRateOfDeductionOfTax")), 0, tmprdrmy("AverageRateOfDeductionOfTax"))), 4), 4, TriState.True, TriState.False, TriState.False) & "^"
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("AmountOfTaxDeductedOnSuperannuationFund")), 0, tmprdrmy("AmountOfTaxDeductedOnSuperannuationFund"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("GrossTotalIncomeIncludingContribution")), 0, tmprdrmy("GrossTotalIncomeIncludingContribution"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                            Else
                                strStr = strStr & "^" '39
                                strStr = strStr & "^" '40
                                strStr = strStr & "^" '41
                                strStr = strStr & "^" '42
                                strStr = strStr & "^" '43
                                strStr = strStr & "^" '44
                                strStr = strStr & "^" '45

                            End If
                        Else
                            If IIf(IsDBNull(tmprdrmy("WhetherHigherRate")), "", tmprdrmy("WhetherHigherRate")).ToString.Trim = "" Then
                                strStr = strStr & "^"
                            Else
                                strStr = strStr & IIf(IsDBNull(tmprdrmy("WhetherHigherRate")), "", tmprdrmy("WhetherHigherRate")).ToString.Substring(0, 1) & "^"
                            End If
                        End If
                        If lblFY.Text <= "2017-2018" Then
                            strStr = strStr & "^^^^^^^^^^^^"
                        End If
                        PrintLine(2, strStr)
                        lnLineNumber = lnLineNumber + 1
                        strStr = ""
                        Dim ccntr As Integer
                        ccntr = 0

                        If noIt > 0 Then
                            If Val(IIf(IsDBNull(tmprdrmy("EntertainmentTax")), 0, tmprdrmy("EntertainmentTax"))) > 0 Then
                                ccntr = ccntr + 1
                                strStr = strStr & lnLineNumber & "^"
                                strStr = strStr & "S16" & "^"
                                strStr = strStr & "1" & "^"
                                strStr = strStr & S & "^"
                                strStr = strStr & ccntr & "^"
                                strStr = strStr & "16(ii)" & "^"
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("EntertainmentTax")), 0, tmprdrmy("EntertainmentTax"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                PrintLine(2, strStr)
                                lnLineNumber = lnLineNumber + 1
                            End If
                            If Val(IIf(IsDBNull(tmprdrmy("ProfTax")), 0, tmprdrmy("ProfTax"))) > 0 Then
                                strStr = ""
                                ccntr = ccntr + 1
                                strStr = strStr & lnLineNumber & "^"
                                strStr = strStr & "S16" & "^"
                                strStr = strStr & "1" & "^"
                                strStr = strStr & S & "^"
                                strStr = strStr & ccntr & "^"
                                strStr = strStr & "16(iii)" & "^"
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("ProfTax")), 0, tmprdrmy("ProfTax"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                PrintLine(2, strStr)
                                lnLineNumber = lnLineNumber + 1

                            End If
                            If lblFY.Text >= "2018-2019" Then
                                If Val(IIf(IsDBNull(tmprdrmy("StandDeduction16ia")), 0, tmprdrmy("StandDeduction16ia"))) > 0 Then
                                    strStr = ""
                                    ccntr = ccntr + 1
                                    strStr = strStr & lnLineNumber & "^"
                                    strStr = strStr & "S16" & "^"
                                    strStr = strStr & "1" & "^"
                                    strStr = strStr & S & "^"
                                    strStr = strStr & ccntr & "^"
                                    strStr = strStr & "16(ia)" & "^"
                                    strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("StandDeduction16ia")), 0, tmprdrmy("StandDeduction16ia"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                    PrintLine(2, strStr)
                                    lnLineNumber = lnLineNumber + 1

                                End If
                            End If
                        End If
                        Dim dcntr As Integer
                        dcntr = 0

                        If dedVi > 0 Then
                            If Val(IIf(IsDBNull(tmprdrmy("Ded80CCE")), 0, tmprdrmy("Ded80CCE"))) > 0 Then
                                strStr = ""
                                dcntr = dcntr + 1
                                strStr = strStr & lnLineNumber & "^"
                                strStr = strStr & "C6A" & "^"
                                strStr = strStr & "1" & "^"
                                strStr = strStr & S & "^"
                                strStr = strStr & dcntr & "^"
                                strStr = strStr & "80CCE" & "^"
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("Ded80CCE")), 0, tmprdrmy("Ded80CCE"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                If Val("9.5") >= 6.4 Then
                                    strStr = strStr & "^" ' grsAMt
                                    strStr = strStr & "^" ' Qualified Amount
                                End If
                                PrintLine(2, strStr)
                                lnLineNumber = lnLineNumber + 1
                            End If
                            If Val(IIf(IsDBNull(tmprdrmy("Ded80CCG")), 0, tmprdrmy("Ded80CCG"))) > 0 Then
                                strStr = ""
                                dcntr = dcntr + 1
                                strStr = strStr & lnLineNumber & "^"
                                strStr = strStr & "C6A" & "^"
                                strStr = strStr & "1" & "^"
                                strStr = strStr & S & "^"
                                strStr = strStr & dcntr & "^"
                                strStr = strStr & "80CCG" & "^"
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("Ded80CCG")), 0, tmprdrmy("Ded80CCG"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                If Val("9.5") >= 6.4 Then
                                    strStr = strStr & "^" ' grsAMt
                                    strStr = strStr & "^" ' Qualified Amount
                                End If
                                PrintLine(2, strStr)
                                lnLineNumber = lnLineNumber + 1

                            End If
                            If Val(IIf(IsDBNull(tmprdrmy("DedChapVIA")), 0, tmprdrmy("DedChapVIA"))) > 0 Then
                                strStr = ""
                                dcntr = dcntr + 1
                                strStr = strStr & lnLineNumber & "^"
                                strStr = strStr & "C6A" & "^"
                                strStr = strStr & "1" & "^"
                                strStr = strStr & S & "^"
                                strStr = strStr & dcntr & "^"
                                strStr = strStr & "OTHERS" & "^"
                                strStr = strStr & FormatNumber(Val(IIf(IsDBNull(tmprdrmy("DedChapVIA")), 0, tmprdrmy("DedChapVIA"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                If Val("9.5") >= 6.4 Then
                                    strStr = strStr & "^" ' grsAMt
                                    strStr = strStr & "^" ' Qualified Amount
                                End If

                                PrintLine(2, strStr)
                                lnLineNumber = lnLineNumber + 1
                            End If

                        End If
                        S = S + 1
                    Loop

                    tmprdrmy.Close()
                End If
            End If 'End if Q4 File
            ' File number 2 is closed only after all records are written. This is the only close
            ' on the normal path, and Proc_Exit closes it on error.
            FileClose(2)

            ' The success message is shown before the validator is launched below, so it reports
            ' only that the text file was written.
            MsgBox("e-TDS text File has been created successfully " & vbCrLf & " Please confirm FVU File with the same name that is .FVU File created on same path where you have saved the file." & vbCrLf & "If FVU File is created successfully you can submitt this file with CD along with the hard copy of Form No. 27A to NSDL", MsgBoxStyle.Information)

        ElseIf cboReturnType.Text = "Revised" Then
            ' For a revised return this method writes no records. It only settles strCINFilePath,
            ' and the shared tail then uses whatever strInFilePath already holds.
            If File.Exists(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi") Then
                strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
            Else
                ' If the user answers No, strCINFilePath keeps its earlier value and is still
                ' passed to the validator.
                If MsgBox("Do you want to give the Challan File of Challan Details of the Quarter downloaded from NSDL website. It is used for the Verification of challan details given in return and as per the NSDL records. (Mandatory)", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                    ImportChallanFile()
                End If
            End If
        End If

        ' Any ".txt" is dropped and "error.txt" appended. A folder path "C:\Out\" becomes
        ' "C:\Out\error.txt", while "C:\Out\ret.txt" becomes "C:\Out\reterror.txt". Replace is
        ' case-sensitive here, so ".TXT" would stay.
        strErrorDirPath = Replace(strErrorDirPath, ".txt", "") & "error.txt"
        ' The output path swaps ".txt" for ".fvu", so "C:\Out\ret.txt" becomes "C:\Out\ret.fvu".
        ' The error log name below is built from this result.
        strOutFilePath = Replace(strOutFilePath, ".txt", ".fvu")
        ' Continuing that example, the log path becomes "C:\Out\ret.err".
        strErrorLogFile = Replace(strOutFilePath, ".fvu", ".err")
        CopyNSDLCertificate(strOutDirPath)
        ' A leftover .err file from an earlier run is deleted, so any .err file present afterwards
        ' belongs to this validation.
        If strErrorLogFile <> "" Then
            If File.Exists(strErrorLogFile) Then
                My.Computer.FileSystem.DeleteFile(strErrorLogFile)
            End If
        End If
        ' The 27A name combines TAN, quarter and compact FY, for example
        ' 27A_<TAN>_24Q_Q4_201819.pdf for Q4 of 2018-2019. An existing copy in str27APath is
        ' deleted first.
        str27AFileName = "27A_" & frmAssesseeIndex.txtTAN.Text & "_24Q_" & cboQuarter.Text & "_" & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & ".pdf"
        If File.Exists(str27APath & str27AFileName) Then
            My.Computer.FileSystem.DeleteFile(str27APath & str27AFileName)
        End If
        ' The whole path is upper-cased before ".FVU" is swapped for ".zip", so "C:\Out\ret.fvu"
        ' becomes "C:\OUT\RET.zip". Windows paths ignore case, so the existence check and delete
        ' still match the original file.
        strFvuZipFilePath = strOutFilePath.ToUpper.Replace(".FVU", ".zip")
        If File.Exists(strFvuZipFilePath) Then
            My.Computer.FileSystem.DeleteFile(strFvuZipFilePath)
        End If
        ' blnUseJarFile picks between the standalone jar and the TPFVU executable. Both live under
        ' the "FVU Current" folder of the startup path, with strFVUVersion in the file name.
        If blnUseJarFile Then
            strFVUFilePath = Application.StartupPath & "\FVU Current\TDS_FVU_STANDALONE" & strFVUVersion & ".jar"
            If cboReturnType.Text = "Revised" Then
                ' Each argument is wrapped in double quotes so paths containing spaces survive.
                ' The order is input, error path, output, "0", version, "0" and challan path. A
                ' revised return adds the consolidated 24Q file as a ninth argument.
                strArguments = """" & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ """ & strConsolidateFilePath24Q & """ "
            Else
                strArguments = """" & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ "
            End If
            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbCrLf & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", MsgBoxStyle.Information)
            Dim objProcess As New Process
            With objProcess
                ' With UseShellExecute on, the .jar path is opened through the shell's file
                ' association rather than run directly. Start returns without waiting for
                ' validation to finish.
                .StartInfo.UseShellExecute = True
                .StartInfo.Arguments = strArguments
                .StartInfo.FileName = strFVUFilePath
                .Start()
            End With
        Else
            ' The executable path uses the same folder and version suffix as the jar path.
            strFVUFilePath = Application.StartupPath & "\FVU Current\TPFVU" & strFVUVersion & ".exe"
            If cboReturnType.Text = "Revised" Then
                ' Shell takes one command string, so the quoted executable path comes first and
                ' the same argument list follows.
                strArguments = """" & strFVUFilePath & """ """ & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ """ & strConsolidateFilePath24Q & """ "
            Else
                strArguments = """" & strFVUFilePath & """ """ & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ "
            End If
            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbCrLf & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", MsgBoxStyle.Information)
            ' Wait is False, so Shell returns as soon as the process starts and validation runs in
            ' the background while this method continues.
            Shell(strArguments, AppWinStyle.NormalFocus, False, -1)
        End If
        ' Because both launch paths return without waiting, the challan counter is reset to 1 and
        ' the two timers are switched on afterwards, once the validator has been started.
        lnChallanCheckingCounter = 1
        timerChallan.Enabled = True
        timFVUZip.Enabled = True
        ' This Exit Sub keeps the normal path from falling into Proc_Exit and Err_Handler below.
        Exit Sub
' Proc_Exit is reached only through Resume after an error and closes file number 2, which may hold
' a partly written return.
Proc_Exit:
        FileClose(2)
        Exit Sub
Err_Handler:
        ' The message names the form and method and shows Err.Description. Resume then clears the
        ' error state and continues at Proc_Exit.
        MsgBox("frmSalaryTDSComputation - GenerateETDSReturn :" & vbCrLf & Err.Description, MsgBoxStyle.OkOnly)
        Resume Proc_Exit

    End Sub

End Class
