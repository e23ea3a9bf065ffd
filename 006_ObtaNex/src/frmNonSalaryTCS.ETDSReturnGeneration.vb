' Builds the quarterly TCS return text file from the challan grid and the per-challan transaction
' rows in the database, then starts the external validation utility on it. For an "Original"
' return it locates or imports the challan file. It then writes one FH and one BH record, followed
' by a CD record for each non-empty challan row, each CD record followed by one DD record per
' matching transaction row. Every record is caret-delimited and opens with the running number held
' in lnLineNumber. A "Revised" return only locates or imports the challan file. Both paths then
' derive the validator's output and log names from form-level path fields, delete leftover
' outputs, launch either the .jar or the .exe, and enable two timers that run after this method
' returns.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the return and starts validation, returning early without writing when OpenSaveDialog
    ''' returns False. Any runtime error goes to ErrHandler, which shows the message and resumes at
    ''' ExitHandler, so file number 2 is closed before leaving.
    ''' </summary>
    Private Sub GenerateETDSReturn()

        ' This handler covers the whole method, including the Substring calls on grid and database
        ' text and the CDate conversions. An error anywhere stops the remaining records and skips
        ' the validator launch.
        On Error GoTo ErrHandler
        Dim SqlStr As String
        Dim lnTransCOunt As Long

        ' Holds the grid's column 1 value for the current challan row; it links the grid row to
        ' transaction rows through TagedChallanID.
        Dim lnCHallanId As Long
        ' First holds the count query result for the CD record. It is then reused as the 1-based
        ' sequence number of each DD record under that challan.
        Dim lnDeducteeCOunt As Long

        ' Receives the Form 27A PDF file name that is built and deleted near the end.
        Dim FileNo27EQ As String
        Dim strFVUCommand As String
        Dim strFVULocation As String
        ' Only the exact texts "Original" and "Revised" take a branch; any other text skips
        ' straight to the validator step with whatever paths the form already holds.
        If cboReturnType.Text = "Original" Then
            ' A False result ends the method before any file is touched. Every PrintLine below
            ' writes to file number 2, so that file must be open by the time the header is
            ' printed.
            If OpenSaveDialog(txtDeductorName.Text, "27E" & cboQuarter.Text, frmAssesseeIndex.txtTAN.Text) = False Then
                Exit Sub
            End If
            ' For Central or State Government deductors, the challan file is looked for only
            ' when some row has column 11 blank or starting with "C". For every other deductor
            ' type it is always looked for.
            If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then
                'Create Challan File
                Dim blnChallanFound As Boolean
                blnChallanFound = False
                ' With no non-empty rows the loop does not run, the flag stays False, and no
                ' challan file is looked for.
                For I As Integer = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                    If sprChallan_Sheet1.Cells(I, 11).Text.Trim = "" Then
                        blnChallanFound = True
                        Exit For
                    Else
                        ' Only the first character matters, compared case-sensitively. The Trim
                        ' check above keeps Substring from running on an empty cell.
                        If sprChallan_Sheet1.Cells(I, 11).Text.Substring(0, 1) = "C" Then
                            blnChallanFound = True
                            Exit For
                        End If
                    End If
                Next
                If blnChallanFound = True Then
                    ' The expected challan file name is the out directory, the TAN, today's date
                    ' as ddMMyy and ".csi". Dir returns an empty string when no such file exists,
                    ' and ImportChallanFile is called instead. A file made on another day is not
                    ' matched, because the date is part of the name.
                    If Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi", FileAttribute.Normal) <> "" Then
                        strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
                    Else
                        ImportChallanFile()
                    End If
                End If
            Else
                ' Same dated-name lookup as above, done unconditionally for deductor types other
                ' than the two government ones.
                If Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi", FileAttribute.Normal) <> "" Then
                    strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
                Else
                    ImportChallanFile()
                End If

            End If

            ' Receives whichever challan path was settled on above before any record is written.
            CheckTANName(strCINFilePath, True)
            ' Numbering starts at 1 for the header and is incremented after each record, so each
            ' record's first field is its 1-based position in the file.
            lnLineNumber = 1


            ' Reused for every record: cleared, built field by field, then printed.
            Dim lineOutput As String

            lineOutput = ""

            ' Header fields in order: line number, "FH", the fixed "TC1" and "R", today's date as
            ' ddMMyyyy, the quarter number, "D", the TAN, "1", the product name, then seven empty
            ' fields.
            lineOutput = lineOutput & lnLineNumber & "^"
            lineOutput = lineOutput & "FH" & "^"
            lineOutput = lineOutput & "TC1" & "^"
            lineOutput = lineOutput & "R" & "^" 'Receipt Number field
            lineOutput = lineOutput & Date.Now.ToString("ddMMyyyy") & "^"
            ' Substring(1) drops the first character of the quarter text and Val reads the rest,
            ' so "Q3" gives 3. Text with no digits after the first character gives 0.
            lineOutput = lineOutput & Val(cboQuarter.Text.Substring(1)) & "^"
            lineOutput = lineOutput & "D" & "^"
            lineOutput = lineOutput & frmAssesseeIndex.txtTAN.Text & "^"
            lineOutput = lineOutput & "1" & "^"
            lineOutput = lineOutput & Application.ProductName.ToString() & "^"
            lineOutput = lineOutput & "^"
            lineOutput = lineOutput & "^"
            lineOutput = lineOutput & "^"
            lineOutput = lineOutput & "^"
            lineOutput = lineOutput & "^"
            lineOutput = lineOutput & "^"
            lineOutput = lineOutput & "^"
            lineOutput = lineOutput & ""

            ' PrintLine ends the text with a line terminator, so each record sits on its own line.
            PrintLine(2, lineOutput)

            lineOutput = ""

            lnLineNumber = lnLineNumber + 1


            ' Batch record carrying the deductor and responsible-person details.
            lineOutput = lineOutput & lnLineNumber & "^"
            lineOutput = lineOutput & "BH" & "^"
            lineOutput = lineOutput & "1" & "^"
            ' The challan count here is NonEmptyRowCount, the same bound the CD loop below walks,
            ' so it equals the number of CD records written if the loop completes.
            lineOutput = lineOutput & sprChallan_Sheet1.NonEmptyRowCount & "^"
            lineOutput = lineOutput & "27EQ" & "^"
            lineOutput = lineOutput & "^" '`TDS_CsiBkdn` As CsiBkdn, --Not Reqd
            lineOutput = lineOutput & "^" '`TDS_BatchNumber` As BatchNumber,--Not Reqd
            lineOutput = lineOutput & "^" '`TDS_EducationalQualification` As EducationalQualification,--Not Reqd
            ' A non-empty previous acknowledgement number is written here. It also turns the
            ' correction-statement flag further on to "Y".
            If txtPreviousAckNo.Text <> "" Then ' TDS_PreviousAckNo
                lineOutput = lineOutput & txtPreviousAckNo.Text & "^"
            Else
                lineOutput = lineOutput & "^"
            End If
            lineOutput = lineOutput & "^" '`TDS_NatureOfePayment` As NatureOfePayment, --Not reqd
            lineOutput = lineOutput & "^" '`TDS_NatureOfBusiness` As NatureOfBusiness,--Not reqd
            lineOutput = lineOutput & "^" '`TDS_NatureOfInstitution` AS NatureOfInstitution,--Not reqd
            lineOutput = lineOutput & frmAssesseeIndex.txtTAN.Text & "^" ' TDS_DDO_TIN,
            lineOutput = lineOutput & "^" '`TDS_FirmName_pension` As FirmName_pension, --Not reqd
            lineOutput = lineOutput & txtPAN.Text & "^" ' TDS_PAN_Drawing,
            ' The assessment year is the label's last four characters followed by its last two
            ' characters plus one. Val turns those two characters into a number, so a label ending
            ' in digits whose last two are 23 ends the field with 24.
            lineOutput = lineOutput & Strings.Right(lblFY.Text, 4) & (Val(Strings.Right(lblFY.Text, 2)) + 1).ToString & "^" ' TDS_AY,

            ' The financial year field joins the label's first four and last two characters,
            ' dropping whatever lies between them.
            lineOutput = lineOutput & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & "^" ' TDS_FY,

            lineOutput = lineOutput & cboQuarter.Text & "^" ' TDS_Quarter,
            ' Only the deductor name is upper-cased; the address fields keep their case and are
            ' only trimmed.
            lineOutput = lineOutput & txtDeductorName.Text.Trim.ToUpper & "^" ' TDS_Deductor_Name,
            lineOutput = lineOutput & Trim(txtBranch.Text) & "^" 'TDS_Branch,
            lineOutput = lineOutput & Trim(txtFlatNo.Text) & "^" 'TDS_Flat,
            lineOutput = lineOutput & Trim(txtPremise.Text) & "^" 'TDS_Premise,
            lineOutput = lineOutput & Trim(txtRoad.Text) & "^" 'TDS_Road,
            lineOutput = lineOutput & Trim(txtArea.Text) & "^" 'TDS_Area,
            lineOutput = lineOutput & Trim(txtCity.Text) & "^" 'TDS_City,
            ' The address state goes through StateNameToCode here, while the state code field
            ' further on uses EncodeState on the same combo text.
            lineOutput = lineOutput & StateNameToCode(cboState.Text) & "^" 'TDS_State,
            lineOutput = lineOutput & Trim(txtPIN.Text) & "^" 'TDS_PIN,
            lineOutput = lineOutput & Trim(txtEmail.Text) & "^" 'TDS_EMail,
            lineOutput = lineOutput & Trim(txtSTD.Text) & "^" 'TDS_STD,
            lineOutput = lineOutput & Trim(txtPhone.Text) & "^" 'TDS_Phone,
            ' Any selection other than exactly "Yes", including an empty box, writes "N".
            If cboAddressChange.Text = "Yes" Then ' TDS_AddressChange,
                lineOutput = lineOutput & "Y" & "^"
            Else
                lineOutput = lineOutput & "N" & "^"
            End If
            ' The deductor type code from EncodeDeductorType is written here and computed again
            ' below to drive the state and ministry choices.
            lineOutput = lineOutput & EncodeDeductorType(cboDeductorType.Text) & "^" 'TDS_Type,
            lineOutput = lineOutput & Trim(txtPRName.Text) & "^" 'TDS_PRName_REspo,
            lineOutput = lineOutput & Trim(txtPRDesignation.Text) & "^" 'TDS_PRDesignation,
            lineOutput = lineOutput & Trim(txtPRFlat.Text) & "^" 'TDS_PRFlat,
            lineOutput = lineOutput & Trim(txtPRPremise.Text) & "^" 'TDS_PRPremise,
            lineOutput = lineOutput & Trim(txtPRRoad.Text) & "^" 'TDS_PRRoad,
            lineOutput = lineOutput & Trim(txtPRArea.Text) & "^" 'TDS_PRArea,
            lineOutput = lineOutput & Trim(txtPRTown.Text) & "^" 'TDS_PRCity,
            lineOutput = lineOutput & StateNameToCode(cboPRState.Text) & "^" ' TDS_PRState,
            lineOutput = lineOutput & Trim(txtPRPIN.Text) & "^" 'TDS_PRPIN,
            lineOutput = lineOutput & Trim(txtPREmail.Text) & "^" 'TDS_PREmail,
            lineOutput = lineOutput & Trim(txtPRMobileNo.Text) & "^" ' TDS_PRMobile,
            lineOutput = lineOutput & Trim(txtPRSTD.Text) & "^" 'TDS_PRSTD,
            lineOutput = lineOutput & Trim(txtPRPhone.Text) & "^" ' TDS_PRPhone,
            If cboPRChangeINAddress.Text = "Yes" Then 'TDS_PRChangeInAddress,
                lineOutput = lineOutput & "Y" & "^"
            Else
                lineOutput = lineOutput & "N" & "^"
            End If

            ' Grand total over all challan rows, taken from column 10, the column whose per-row
            ' value also drives the nil flag in each CD record.
            Dim dblAmount As Double
            dblAmount = 0
            ' Val makes blank or non-numeric cells count as 0, so they add nothing to the total.
            For I As Integer = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                dblAmount = dblAmount + Val(sprChallan_Sheet1.Cells(I, 10).Value)
            Next

            ' FormatNumber gives two decimals, a leading zero for fractions, no parentheses for
            ' negatives and no digit grouping. So 12345.6 is written as "12345.60" and 0.5 as
            ' "0.50".
            lineOutput = lineOutput & FormatNumber(dblAmount, 2, TriState.True, TriState.False, TriState.False) & "^" ' TDS_GrandTotAmount,
            lineOutput = lineOutput & "^" 'TDS_TotalBonus,
            lineOutput = lineOutput & "^" 'TDS_TotalDividend,
            lineOutput = lineOutput & "^" 'TDS_TotalNonReportedPayments,
            lineOutput = lineOutput & "N" & "^" 'TDS_DTAA,

            ' The correction flag mirrors whether a previous acknowledgement number was entered,
            ' matching the field written earlier in this record.
            If txtPreviousAckNo.Text <> "" Then 'TDS_correctionStatement,
                lineOutput = lineOutput & "Y" & "^"
            Else
                lineOutput = lineOutput & "N" & "^"
            End If


            ' The first of the two state-code fields is always empty.
            lineOutput = lineOutput & "" & "^" 'TDS_StateCode1_34C,
            Dim strDeductorType As String

            strDeductorType = EncodeDeductorType(cboDeductorType.Text)

            ' The state code is written only for the type codes S, E, H and N; every other code
            ' leaves the field empty.
            If strDeductorType = "S" Or strDeductorType = "E" Or strDeductorType = "H" Or strDeductorType = "N" Then 'TDS_StateCode2_34C,

                lineOutput = lineOutput & EncodeState(cboState.Text) & "^"
            Else
                lineOutput = lineOutput & "" & "^"
            End If

            lineOutput = lineOutput & txtPAOCode.Text & "^" 'TDS_PAO_TIN,
            lineOutput = lineOutput & txtDDOCode.Text & "^" 'TDS_DDOCode,

            ' For codes A, D and G the ministry code is always written. For E, H, L and N it is
            ' written only when the ministry combo has text. SelectedIndex is zero-based, so one
            ' is added; with nothing selected SelectedIndex is -1 and the helper receives 0.
            If strDeductorType = "A" Or strDeductorType = "D" Or strDeductorType = "G" Then ' TDS_MinistryName,
                lineOutput = lineOutput & EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^"
            ElseIf (strDeductorType = "E" Or strDeductorType = "H" Or strDeductorType = "L" Or strDeductorType = "N") And cboMinistry.Text <> "" Then
                lineOutput = lineOutput & EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^"
            Else
                lineOutput = lineOutput & "" & "^"
            End If

            ' Whitespace-only text counts as empty; otherwise the untrimmed text is written.
            If Trim(txtMinistryOther.Text) <> "" Then
                lineOutput = lineOutput & txtMinistryOther.Text & "^" 'TDS_MinistryOther,
            Else
                lineOutput = lineOutput & "" & "^" 'TDS_MinistryOther,
            End If

            ' The PAN written here comes from txtPRPAN, while the earlier PAN field used txtPAN.
            lineOutput = lineOutput & txtPRPAN.Text & "^" 'TDS_PAN_PAO,
            lineOutput = lineOutput & txtPAORegNo.Text & "^" 'TDS_PAORegnoNDDO,
            lineOutput = lineOutput & txtDDORegNo.Text & "^" 'TDS_DDORegnoNDDO,
            lineOutput = lineOutput & txtAltSTD.Text & "^" 'TDS_AltSTD,
            lineOutput = lineOutput & txtAltPhone.Text & "^" 'TDS_AltPhone,
            lineOutput = lineOutput & txtAltEmail.Text & "^" 'TDS_AltEmail,
            lineOutput = lineOutput & txtPRAltSTD.Text & "^" 'TDS_PRAltSTD,
            lineOutput = lineOutput & txtPRAltPhone.Text & "^" 'TDS_PRAltPhone,
            lineOutput = lineOutput & txtPRAltEmail.Text & "^" 'TDS_PRAltEmail,
            lineOutput = lineOutput & txtAIN.Text & "^" 'TDS_AIN,


            ' The GSTIN is read from the assessee form. Two fixed empty fields then close the
            ' batch record.
            lineOutput = lineOutput & frmAssesseeIndex.txtGSTIN.Text & "^" 'TDS_GSTIN,
            lineOutput = lineOutput & "" & "^" 'TDS_CBIC_GSTIN,
            lineOutput = lineOutput & "" & "^" 'TDS_UIN,

            PrintLine(2, lineOutput)

            lnLineNumber = lnLineNumber + 1

            lineOutput = ""

            lnTransCOunt = 0

            Dim tblName As String
            ' Transactions live in one table per financial year, named after the FY label. SQL
            ' Server quoting uses brackets and MySQL quoting uses backticks, and the name is
            ' reused by all three queries in the loop.
            If blnIsMySql = False Then
                tblName = "[TDS_NonSalaryTCSTransaction_" & lblFY.Text & "]"
            Else
                tblName = "`TDS_NonSalaryTCSTransaction_" & lblFY.Text & "`"
            End If

            ' The connection is checked once, before the per-challan queries start.
            DataGateway.CheckDatabaseConnection()

            ' Each non-empty challan row produces one CD record and then its DD records. I + 1 is
            ' the 1-based challan number that every record of the group carries in its fourth
            ' field.
            For I As Long = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1

                ' Val followed by CLng turns a blank or non-numeric cell into 0, which then
                ' matches only transaction rows tagged with challan 0.
                lnCHallanId = CLng(Val(sprChallan_Sheet1.Cells(I, 1).Value))

                If blnIsMySql = False Then
                    ' Counts transaction rows for this assessee, challan and return type, with the
                    ' values concatenated into the SQL text. The DD query below uses the same
                    ' three conditions, so the count in the CD record equals the DD records that
                    ' follow while the table is unchanged.
                    SqlStr = "Select Count(*) as TDSRowCount From " & tblName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And TagedChallanID = " & lnCHallanId & " And ReturnType='" & cboReturnType.Text & "'"
                    Dim cmdReader As SqlDataReader
                    cmdReader = Connect.GetReader(SqlStr)
                    If cmdReader.Read Then
                        ' Count(*) yields one row even when nothing matches, so the Else branch is
                        ' reached only when Read finds no row. A DBNull value maps to 0.
                        lnDeducteeCOunt = Val(IIf(IsDBNull(cmdReader("TDSRowCount")), 0, cmdReader("TDSRowCount")))
                    Else
                        lnDeducteeCOunt = 0
                    End If
                    ' The reader is closed before the next query on this challan opens another.
                    cmdReader.Close()
                Else
                    ' The MySQL branch runs the identical query through GetReaderMysql. Both
                    ' branches must be changed together whenever this count changes.
                    SqlStr = "Select Count(*) as TDSRowCount From " & tblName & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And TagedChallanID = " & lnCHallanId & " And ReturnType='" & cboReturnType.Text & "'"
                    Dim cmdReader As MySqlDataReader
                    cmdReader = Connect.GetReaderMysql(SqlStr)
                    If cmdReader.Read Then
                        lnDeducteeCOunt = Val(IIf(IsDBNull(cmdReader("TDSRowCount")), 0, cmdReader("TDSRowCount")))
                    Else
                        lnDeducteeCOunt = 0
                    End If
                    cmdReader.Close()

                End If

                ' Challan record fields: line number, "CD", "1", challan number, deductee count,
                ' nil flag, then five empty fields.
                lineOutput = ""

                lineOutput = lineOutput & lnLineNumber & "^"
                lineOutput = lineOutput & "CD" & "^"
                lineOutput = lineOutput & "1" & "^"
                lineOutput = lineOutput & I + 1 & "^"

                lineOutput = lineOutput & lnDeducteeCOunt & "^"

                ' The flag is "N" when column 10 is positive. It is "Y" when column 10 is zero,
                ' negative, blank or non-numeric. Both branches append the same five empty fields
                ' after it.
                If Val(sprChallan_Sheet1.Cells(I, 10).Value) > 0 Then

                    lineOutput = lineOutput & "N" & "^"

                    lineOutput = lineOutput & "^" 'tds_nature_of_payment,
                    lineOutput = lineOutput & "^" 'tds_nature_of_business,
                    lineOutput = lineOutput & "^" 'tds_nature_of_institution,
                    lineOutput = lineOutput & "^" 'tds_nature_of_presentation,
                    lineOutput = lineOutput & "" & "^" 'TDS_AlertOrAnticipateOf

                Else
                    lineOutput = lineOutput & "Y" & "^"
                    lineOutput = lineOutput & "^" 'tds_nature_of_payment,
                    lineOutput = lineOutput & "^" 'tds_nature_of_business,
                    lineOutput = lineOutput & "^" 'tds_nature_of_institution,
                    lineOutput = lineOutput & "^" 'tds_nature_of_presentation,
                    lineOutput = lineOutput & "" & "^" 'TDS_AlertOrAnticipateOf

                End If


                ' Column 11 decides the order of four fields. Blank, or a first character "C",
                ' puts the column 13 serial first followed by three empty fields. Any other first
                ' character gives two empty fields, the serial, then one empty field. For serial
                ' S, "C…" yields "S^^^^" and "B…" yields "^^S^^".
                If sprChallan_Sheet1.Cells(I, 11).Text.Trim = "" Then

                    lineOutput = lineOutput & sprChallan_Sheet1.Cells(I, 13).Text & "^" ' TDS_Challan_Serial_No,
                    lineOutput = lineOutput & "^" 'tds_Challan_OR_Draft,
                    lineOutput = lineOutput & "^" 'tds_Challan_number
                    lineOutput = lineOutput & "^" 'tds_bsr_code,


                Else

                    ' Reached only for non-blank text, so Substring has at least one character to
                    ' read.
                    If sprChallan_Sheet1.Cells(I, 11).Text.Substring(0, 1) = "C" Then

                        lineOutput = lineOutput & sprChallan_Sheet1.Cells(I, 13).Text & "^" ' TDS_Challan_Serial_No,
                        lineOutput = lineOutput & "^" 'tds_Challan_OR_Draft,
                        lineOutput = lineOutput & "^" 'tds_Challan_number
                        lineOutput = lineOutput & "^" 'tds_bsr_code,

                    Else
                        ' This ordering places the serial third instead of first.
                        lineOutput = lineOutput & "^" 'tds_Challan_OR_Draft,
                        lineOutput = lineOutput & "^" 'tds_Challan_number
                        lineOutput = lineOutput & sprChallan_Sheet1.Cells(I, 13).Text & "^" ' TDS_Challan_Serial_No,
                        lineOutput = lineOutput & "^"  'tds_bsr_code,

                    End If

                End If

                'Date of deduction
                If sprChallan_Sheet1.Cells(I, 12).Text.Trim.Length > 0 Then
                    ' Column 12 is written trimmed and followed by two carets; an empty cell
                    ' leaves just the two carets.
                    lineOutput = lineOutput & sprChallan_Sheet1.Cells(I, 12).Text.Trim & "^^"
                Else
                    lineOutput = lineOutput & sprChallan_Sheet1.Cells(I, 12).Text.Trim & "^^"
                End If

                'Date of Section Removal/ Booking
                If IsDate(sprChallan_Sheet1.Cells(I, 14).Text) Then
                    lineOutput = lineOutput & CDate(sprChallan_Sheet1.Cells(I, 14).Text).ToString("ddMMyyyy") & "^"
                Else
                    lineOutput = lineOutput & "^"
                End If

                ' Three empty fields follow, bringing the record to the tax amounts.
                lineOutput = lineOutput & "^^" 'TDS_CompanyDeductTaxAtSpecialRate
                lineOutput = lineOutput & "^" 'TDS_Last_Month_Pay_Tax_Ded_Not_Depo

                ' Amount columns 4, 5, 6, 7, 9 and 10 are written in this order in the same
                ' two-decimal format. Column 8 comes later in the record.
                lineOutput = lineOutput & FormatNumber(Val(sprChallan_Sheet1.Cells(I, 4).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS_IncomeTax,

                lineOutput = lineOutput & FormatNumber(Val(sprChallan_Sheet1.Cells(I, 5).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS_SurCharge,
                lineOutput = lineOutput & FormatNumber(Val(sprChallan_Sheet1.Cells(I, 6).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS_EductationCess,
                lineOutput = lineOutput & FormatNumber(Val(sprChallan_Sheet1.Cells(I, 7).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS_TaxDeductedatSpecialRate,

                lineOutput = lineOutput & FormatNumber(Val(sprChallan_Sheet1.Cells(I, 9).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS_TotalTax_DeductedDeposited,

                lineOutput = lineOutput & FormatNumber(Val(sprChallan_Sheet1.Cells(I, 10).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS_TotalTax

                lineOutput = lineOutput & "^" 'TDS_Sr_no_of_orginal_statement

                ' Per-challan sums from the transaction table. SUM over no matching rows still
                ' returns one row of NULLs, which IsDBNull maps to 0, so a challan without
                ' transactions gets "0.00" in all five fields.
                SqlStr = "SELECT SUM(TDS) AS IncomeTax,Sum(Surcharge) as TotalSC,Sum(EduCess) as TotalEC, SUM(TotalTDS) AS TDSDeposited  From " & tblName & " WHERE AssesseeNo = " & lblAssesseeNo.Text & " AND TagedChallanID = " & lnCHallanId & " And ReturnType = '" & cboReturnType.Text & "' ;"
                If blnIsMySql = False Then
                    Dim cmdReader As SqlDataReader
                    cmdReader = Connect.GetReader(SqlStr)
                    If cmdReader.Read Then

                        ' TDSDeposited fills both the first and the fifth of these five fields.
                        lineOutput = lineOutput & FormatNumber(IIf(IsDBNull(cmdReader("TDSDeposited")), 0, cmdReader("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS_total_taxdeposited_by_main_challan
                        lineOutput = lineOutput & FormatNumber(IIf(IsDBNull(cmdReader("IncomeTax")), 0, cmdReader("IncomeTax")), 2, TriState.True, TriState.False, TriState.False) & "^" 'mcd_income_tax

                        lineOutput = lineOutput & FormatNumber(IIf(IsDBNull(cmdReader("TotalSC")), 0, cmdReader("TotalSC")), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS_Surcharge
                        lineOutput = lineOutput & FormatNumber(IIf(IsDBNull(cmdReader("TotalEC")), 0, cmdReader("TotalEC")), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS_EductationCess
                        lineOutput = lineOutput & FormatNumber(IIf(IsDBNull(cmdReader("TDSDeposited")), 0, cmdReader("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                    Else
                        ' Reached only when Read returns no row. It keeps the same five fields as
                        ' zeros so that later field positions do not shift.
                        lineOutput = lineOutput & "0.00^"
                        lineOutput = lineOutput & "0.00^" 'mcd_income_tax

                        lineOutput = lineOutput & "0.00^" 'Surcharge
                        lineOutput = lineOutput & "0.00^" 'EductationCess
                        lineOutput = lineOutput & "0.00^"
                    End If
                    cmdReader.Close()
                Else
                    ' The MySQL branch writes the same five sums in the same order.
                    Dim cmdReader As MySqlDataReader
                    cmdReader = Connect.GetReaderMysql(SqlStr)
                    If cmdReader.Read Then
                        lineOutput = lineOutput & FormatNumber(IIf(IsDBNull(cmdReader("TDSDeposited")), 0, cmdReader("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS_total_taxdeposited_by_main_challan
                        lineOutput = lineOutput & FormatNumber(IIf(IsDBNull(cmdReader("IncomeTax")), 0, cmdReader("IncomeTax")), 2, TriState.True, TriState.False, TriState.False) & "^" 'mcd_income_tax

                        lineOutput = lineOutput & FormatNumber(IIf(IsDBNull(cmdReader("TotalSC")), 0, cmdReader("TotalSC")), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS_Surcharge
                        lineOutput = lineOutput & FormatNumber(IIf(IsDBNull(cmdReader("TotalEC")), 0, cmdReader("TotalEC")), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS_EductationCess
                        lineOutput = lineOutput & FormatNumber(IIf(IsDBNull(cmdReader("TDSDeposited")), 0, cmdReader("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                    Else
                        lineOutput = lineOutput & "0.00^"
                        lineOutput = lineOutput & "0.00^" 'mcd_income_tax

                        lineOutput = lineOutput & "0.00^" 'Surcharge
                        lineOutput = lineOutput & "0.00^" 'EductationCess
                        lineOutput = lineOutput & "0.00^"
                    End If
                    cmdReader.Close()

                End If


                ' Interest and late fee come from columns 16 and 17, followed by an empty field.
                lineOutput = lineOutput & FormatNumber(Val(sprChallan_Sheet1.Cells(I, 16).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS_Interest
                lineOutput = lineOutput & FormatNumber(Val(sprChallan_Sheet1.Cells(I, 17).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS_Late_fee
                lineOutput = lineOutput & "^" 'TDS_Penalty_incurred,


                ' Column 11 again: blank gives two empty fields, a first character "B" gives "Y"
                ' then an empty field, and anything else gives "N" then an empty field. The
                ' comparison is case-sensitive.
                If sprChallan_Sheet1.Cells(I, 11).Text.Trim = "" Then
                    lineOutput = lineOutput & "^" 'TDS_Last_Month_Pay_Tax_Ded_Not_Depo
                    lineOutput = lineOutput & "^" 'TDS_Remark_code_if_ANN
                ElseIf sprChallan_Sheet1.Cells(I, 11).Text.Substring(0, 1) = "B" Then
                    lineOutput = lineOutput & "Y" & "^" 'TDS_Remark_code_if_ANN
                    lineOutput = lineOutput & "^" 'TDS_Remark_code_if_ANN

                Else
                    lineOutput = lineOutput & "N" & "^" 'TDS_Remark_code_if_ANN
                    lineOutput = lineOutput & "^" 'TDS_Remark_code_if_ANN
                End If

                ' The column 8 amount comes first. Column 15 then contributes only its first three
                ' characters, so a non-blank cell shorter than three characters makes Substring
                ' raise an error, which sends control to ErrHandler.
                lineOutput = lineOutput & FormatNumber(Val(sprChallan_Sheet1.Cells(I, 8).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS_Transfer_voucher_CD
                If sprChallan_Sheet1.Cells(I, 15).Text.Trim = "" Then
                    lineOutput = lineOutput & "^" 'TDS_Transfer_voucher_CD
                Else
                    lineOutput = lineOutput & sprChallan_Sheet1.Cells(I, 15).Text.Substring(0, 3) & "^" 'TDS_Transfer_voucher_CD
                End If

                ' The CD record is written and the line number advances before the deductee rows
                ' are read.
                PrintLine(2, lineOutput)

                lnLineNumber = lnLineNumber + 1
                lineOutput = ""

                'DeducteeCode,PAN,DeducteeName,Section,PaymentDate,SinglePayment,AggrPayment,RatePct,TaxDeducted,TaxDeposited,DeductionDate,checkExceeding
                SqlStr = "Select * From " & tblName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TagedChallanID=" & lnCHallanId & " Order by ID"
                ' Deductee numbering restarts at 1 for each challan. The query orders rows by ID,
                ' so the sequence follows that column.
                lnDeducteeCOunt = 1

                If blnIsMySql = False Then
                    Dim cmdReader As SqlDataReader
                    cmdReader = Connect.GetReader(SqlStr)
                    ' Each transaction row becomes one DD record: line number, "DD", "1", challan
                    ' number I + 1, deductee sequence, "O", then an empty remark field.
                    Do While cmdReader.Read
                        lineOutput = ""

                        lineOutput = lineOutput & lnLineNumber & "^"
                        lineOutput = lineOutput & "DD" & "^"
                        lineOutput = lineOutput & "1" & "^"
                        lineOutput = lineOutput & I + 1 & "^"
                        lineOutput = lineOutput & lnDeducteeCOunt & "^"
                        lineOutput = lineOutput & "O" & "^"

                        lineOutput = lineOutput & "" & "^" 'tds_transaction_remark,
                        ' The deductee code and the PAN are each followed by an extra empty field.
                        lineOutput = lineOutput & IIf(IsDBNull(cmdReader("DeducteeCode")), "", cmdReader("DeducteeCode")).ToString & "^^" 'tds_deductee_code
                        lineOutput = lineOutput & Trim$(IIf(IsDBNull(cmdReader("PAN")), "", cmdReader("PAN"))) & "^^" 'tds_pan

                        Dim pan1 As String

                        pan1 = Trim$(IIf(IsDBNull(cmdReader("PAN")), "", cmdReader("PAN")))

                        ' The PAN reference field repeats the PAN only when it is one of the three
                        ' placeholder texts; a real PAN leaves it empty. This test uses the
                        ' trimmed text with its stored case.
                        If pan1 = "PANAPPLIED" OrElse pan1 = "PANINVALID" OrElse pan1 = "PANNOTAVBL" Then
                            lineOutput = lineOutput & Trim$(IIf(IsDBNull(cmdReader("PAN")), "", cmdReader("PAN"))) & "^" 'tds_panref
                        Else
                            lineOutput = lineOutput & "" & "^"
                        End If

                        lineOutput = lineOutput & Trim$(IIf(IsDBNull(cmdReader("DeducteeName")), "", cmdReader("DeducteeName"))) & "^" 'tds_deductee_name_title
                        ' The TDS, surcharge and cess columns are followed by TotalTDS written
                        ' twice, each TotalTDS copy followed by an extra empty field. Stored
                        ' values pass through Val, so they are converted through their text form.
                        lineOutput = lineOutput & FormatNumber(Val(IIf(IsDBNull(cmdReader("TDS")), 0, cmdReader("TDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'tds_income_tax
                        lineOutput = lineOutput & FormatNumber(Val(IIf(IsDBNull(cmdReader("Surcharge")), 0, cmdReader("Surcharge"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'tds_income_tax
                        lineOutput = lineOutput & FormatNumber(Val(IIf(IsDBNull(cmdReader("EduCess")), 0, cmdReader("EduCess"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'tds_income_tax
                        lineOutput = lineOutput & FormatNumber(Val(IIf(IsDBNull(cmdReader("TotalTDS")), 0, cmdReader("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^^" 'tds_total_tax
                        lineOutput = lineOutput & FormatNumber(Val(IIf(IsDBNull(cmdReader("TotalTDS")), 0, cmdReader("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^^" 'tds_total_tax

                        ' TotalValue and then AmountPaid, both in the two-decimal format.
                        lineOutput = lineOutput & FormatNumber(Val(IIf(IsDBNull(cmdReader("TotalValue")), 0, cmdReader("TotalValue"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'tds_paid_credited
                        lineOutput = lineOutput & FormatNumber(Val(IIf(IsDBNull(cmdReader("AmountPaid")), 0, cmdReader("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'tds_paidcred_newtax
                        ' NULL is turned into "", which IsDate rejects, so a missing PaymentDate
                        ' leaves the field empty.
                        If IsDate(IIf(IsDBNull(cmdReader("PaymentDate")), "", cmdReader("PaymentDate"))) Then
                            lineOutput = lineOutput & CDate(IIf(IsDBNull(cmdReader("PaymentDate")), "", cmdReader("PaymentDate"))).ToString("ddMMyyyy") & "^" 'tds_date_of_credit_payment
                        Else
                            lineOutput = lineOutput & "^"
                        End If

                        ' The deduction date is left empty whenever TotalTDS is zero or negative,
                        ' whatever DeductionDate holds. Otherwise it is written only if it parses
                        ' as a date. Two carets follow in every case.
                        If Val(IIf(IsDBNull(cmdReader("TotalTDS")), 0, cmdReader("TotalTDS"))) <= 0 Then
                            lineOutput = lineOutput & "^^" '^tds_date_of_deduction and
                        Else
                            If IsDate(IIf(IsDBNull(cmdReader("DeductionDate")), "", cmdReader("DeductionDate"))) Then
                                lineOutput = lineOutput & CDate(IIf(IsDBNull(cmdReader("DeductionDate")), "", cmdReader("DeductionDate"))).ToString("ddMMyyyy") & "^^" '^tds_date_of_deduction and
                            Else
                                lineOutput = lineOutput & "^^" '^tds_date_of_deduction and
                            End If

                        End If

                        'Rate
                        If Val(IIf(IsDBNull(cmdReader("AmountPaid")), 0, cmdReader("AmountPaid"))) > 0 Then
                            ' With AmountPaid positive, the rate is recomputed as TotalTDS /
                            ' AmountPaid × 100 to four decimals with a leading zero; for example,
                            ' 150 on 15000 gives "1.0000". A zero AmountPaid always takes the Else
                            ' branch, so the division never has a zero divisor.
                            lineOutput = lineOutput & FormatNumber(((Val(IIf(IsDBNull(cmdReader("TotalTDS")), 0, cmdReader("TotalTDS"))) / Val(IIf(IsDBNull(cmdReader("AmountPaid")), 0, cmdReader("AmountPaid")))) * 100), 4, TriState.True, TriState.False, TriState.False) & "^^" 'Rate
                        Else
                            ' The stored Rate is rounded to four places and written without a
                            ' leading zero for fractions, so 0.5 becomes ".5000".
                            lineOutput = lineOutput & FormatNumber(Math.Round(Val(IIf(IsDBNull(cmdReader("Rate")), 0, cmdReader("Rate"))), 4), 4, TriState.False, TriState.False, TriState.False) & "^^" 'Rate
                        End If

                        ''tot-tax-gross-amount tds_         tot-tax-gross-amount
                        lineOutput = lineOutput & "^^" '^tds_total_tax_deducted_tds_and

                        ' Only the first character of the trimmed reason is written; NULL or blank
                        ' leaves the field empty.
                        If IIf(IsDBNull(cmdReader("ReasonForDeduction")), "", cmdReader("ReasonForDeduction")).ToString.Trim = "" Then
                            lineOutput = lineOutput & "^" 'TDS_Reason_Section197
                        Else
                            lineOutput = lineOutput & IIf(IsDBNull(cmdReader("ReasonForDeduction")), "", cmdReader("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^" 'TDS_Reason_Section197
                        End If
                        Dim strPAN As String
                        ' strPAN is upper-cased for the placeholder tests below, unlike pan1
                        ' above.
                        strPAN = Trim(IIf(IsDBNull(cmdReader("PAN")), "", cmdReader("PAN"))).ToUpper
                        'Resident/non-resident/Foreign Co
                        If lblFY.Text >= "2017-2018" And (strPAN = "PANNOTAVBL" Or strPAN = "PANINVALID" Or strPAN = "PANAPPLIED") Then ''Task # 20171128 ACK URL does not work in case PAN applied, PAN invalid and PAN not available

                            If IIf(IsDBNull(cmdReader("ResStatus")), "", cmdReader("ResStatus")).ToString.Trim <> "Non-Resident" Then
                                lineOutput = lineOutput & "N" & "^"
                            Else
                                lineOutput = lineOutput & "Y" & "^"
                            End If
                        Else
                            lineOutput = lineOutput & "" & "^"
                        End If
                        '' Non-Resident - is permanent establishment
                        If lblFY.Text >= "2017-2018" And (strPAN = "PANNOTAVBL" Or strPAN = "PANINVALID" Or strPAN = "PANAPPLIED") Then ''Task # 20171128 Now show if Residential Status = Non-Resident
                            If IIf(IsDBNull(cmdReader("ResStatus")), "", cmdReader("ResStatus")).ToString.Trim = "Non-Resident" Then
                                ' Under the same condition, a non-resident row writes the first
                                ' character of IsPermanentEstIndia. That value must be non-empty,
                                ' because Substring(0, 1) on an empty string raises an error.
                                lineOutput = lineOutput & IIf(IsDBNull(cmdReader("IsPermanentEstIndia")), "", cmdReader("IsPermanentEstIndia")).ToString.Trim.Substring(0, 1) & "^" 'Non-Resident - is permanent establishment
                            Else
                                lineOutput = lineOutput & "^" 'Non-Resident - is permanent establishment
                            End If

                        Else
                            lineOutput = lineOutput & "^" 'Non-Resident - is permanent establishment
                        End If
                        ' ReturnSecCode is written trimmed; NULL or blank gives an empty field.
                        If IIf(IsDBNull(cmdReader("ReturnSecCode")), "", cmdReader("ReturnSecCode")).ToString.Trim <> "" Then
                            lineOutput = lineOutput & IIf(IsDBNull(cmdReader("ReturnSecCode")), "", cmdReader("ReturnSecCode")).ToString.Trim & "^"
                        Else
                            lineOutput = lineOutput & "" & "^" ' ReturnSecCode
                        End If

                        ' CertNo is written trimmed, with NULL becoming empty.
                        lineOutput = lineOutput & IIf(IsDBNull(cmdReader("CertNo")), "", cmdReader("CertNo")).ToString.Trim & "^" ' Certificate Number

                        ' Three payment fields are filled only for reasons starting with "F" or
                        ' "G". The FY label must either equal the first text with the quarter
                        ' sorting at or after "Q3", or sort at or after the later text. Every
                        ' other row gets three empty fields. ToString on a DBNull reason gives "",
                        ' which matches neither letter.
                        If lblFY.Text = "2020-2021" And cboQuarter.Text >= "Q3" And (cmdReader("ReasonForDeduction").ToString.StartsWith("F") Or cmdReader("ReasonForDeduction").ToString.StartsWith("G")) Then
                            ' A blank CentGovtPayYN is written as "N"; any other value is written
                            ' trimmed.
                            lineOutput = lineOutput & IIf(Trim(cmdReader("CentGovtPayYN").ToString) = "", "N" & "^", Trim(cmdReader("CentGovtPayYN").ToString) & "^")
                            If Trim(cmdReader("CentGovtPayChallan").ToString) <> "" Then
                                lineOutput = lineOutput & Trim(cmdReader("CentGovtPayChallan").ToString) & "^"
                                ' CentGovtPayDate must convert with CDate whenever a challan text
                                ' is present; a NULL or unparseable value raises an error here.
                                lineOutput = lineOutput & CDate(cmdReader("CentGovtPayDate")).ToString("ddMMyyyy") & "^"
                            Else
                                lineOutput = lineOutput & "^"
                                lineOutput = lineOutput & "^"
                            End If
                        ElseIf lblFY.Text >= "2021-2022" And (cmdReader("ReasonForDeduction").ToString.StartsWith("F") Or cmdReader("ReasonForDeduction").ToString.StartsWith("G")) Then
                            lineOutput = lineOutput & IIf(Trim(cmdReader("CentGovtPayYN").ToString) = "", "N" & "^", Trim(cmdReader("CentGovtPayYN").ToString) & "^")
                            If Trim(cmdReader("CentGovtPayChallan").ToString) <> "" Then
                                lineOutput = lineOutput & Trim(cmdReader("CentGovtPayChallan").ToString) & "^"
                                lineOutput = lineOutput & CDate(cmdReader("CentGovtPayDate")).ToString("ddMMyyyy") & "^"
                            Else
                                lineOutput = lineOutput & "^"
                                lineOutput = lineOutput & "^"
                            End If
                        Else
                            lineOutput = lineOutput & "^" 'Payment of Central Government
                            lineOutput = lineOutput & "^" 'BSR Code
                            lineOutput = lineOutput & "^"
                        End If
                        ' Eleven fixed empty fields follow, the same in both database branches.
                        lineOutput = lineOutput & "^" 'amended-quarter
                        lineOutput = lineOutput & "^" 'amended-quarter
                        lineOutput = lineOutput & "^" 'amended-quarter Amount
                        lineOutput = lineOutput & "^" 'amended-quarter Amount
                        lineOutput = lineOutput & "^" 'ispbdChallan
                        lineOutput = lineOutput & "^" 'ispbdChallan
                        lineOutput = lineOutput & "^" 'ispbdChallan bsr
                        lineOutput = lineOutput & "^" 'ispbdChallan Amount
                        lineOutput = lineOutput & "^" 'ispbdBooking
                        lineOutput = lineOutput & "^" 'ispbdBooking
                        lineOutput = lineOutput & "^" 'ispbdBooking Amount


                        ' This branch always writes TaxOptOut115BAC followed by four empty fields.
                        ' The MySQL branch below chooses between those four fields and the opt-out
                        ' value by FY label, so the two branches end the record differently.
                        lineOutput = lineOutput & Trim(cmdReader("TaxOptOut115BAC").ToString) & "^" 'TaxOptOut115BAC

                        lineOutput = lineOutput & "" & "^" 'Expenditure Incurred - Books of account - 40a(a)(i)
                        lineOutput = lineOutput & "" & "^" 'Income Chargeable under the head Business Or profession - 44DA
                        lineOutput = lineOutput & "" & "^" 'Amount deductible under Same Section
                        lineOutput = lineOutput & "" & "^" 'Remarks

                        ' Both counters advance before printing; the record already holds the
                        ' values it was built with.
                        lnLineNumber = lnLineNumber + 1
                        lnDeducteeCOunt = lnDeducteeCOunt + 1

                        PrintLine(2, lineOutput)
                    Loop
                    ' Closed after the last row so the next challan's queries can open a reader.
                    cmdReader.Close()

                Else
                    Dim cmdReader As MySqlDataReader
                    cmdReader = Connect.GetReaderMysql(SqlStr)
                    ' The MySQL loop builds the same DD fields in the same order up to the final
                    ' tail, so edits to the record layout belong in both loops.
                    Do While cmdReader.Read
                        lineOutput = ""

                        lineOutput = lineOutput & lnLineNumber & "^"
                        lineOutput = lineOutput & "DD" & "^"
                        lineOutput = lineOutput & "1" & "^"
                        lineOutput = lineOutput & I + 1 & "^"
                        lineOutput = lineOutput & lnDeducteeCOunt & "^"
                        lineOutput = lineOutput & "O" & "^"

                        lineOutput = lineOutput & "" & "^" 'tds_transaction_remark,
                        lineOutput = lineOutput & IIf(IsDBNull(cmdReader("DeducteeCode")), "", cmdReader("DeducteeCode")).ToString & "^^" 'tds_deductee_code
                        lineOutput = lineOutput & Trim$(IIf(IsDBNull(cmdReader("PAN")), "", cmdReader("PAN"))) & "^^" 'tds_pan

                        Dim pan1 As String

                        pan1 = Trim$(IIf(IsDBNull(cmdReader("PAN")), "", cmdReader("PAN")))

                        If pan1 = "PANAPPLIED" OrElse pan1 = "PANINVALID" OrElse pan1 = "PANNOTAVBL" Then
                            lineOutput = lineOutput & Trim$(IIf(IsDBNull(cmdReader("PAN")), "", cmdReader("PAN"))) & "^" 'tds_panref
                        Else
                            lineOutput = lineOutput & "" & "^"
                        End If

                        lineOutput = lineOutput & Trim$(IIf(IsDBNull(cmdReader("DeducteeName")), "", cmdReader("DeducteeName"))) & "^" 'tds_deductee_name_title
                        lineOutput = lineOutput & FormatNumber(Val(IIf(IsDBNull(cmdReader("TDS")), 0, cmdReader("TDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'tds_income_tax
                        lineOutput = lineOutput & FormatNumber(Val(IIf(IsDBNull(cmdReader("Surcharge")), 0, cmdReader("Surcharge"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'tds_income_tax
                        lineOutput = lineOutput & FormatNumber(Val(IIf(IsDBNull(cmdReader("EduCess")), 0, cmdReader("EduCess"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'tds_income_tax
                        lineOutput = lineOutput & FormatNumber(Val(IIf(IsDBNull(cmdReader("TotalTDS")), 0, cmdReader("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^^" 'tds_total_tax
                        lineOutput = lineOutput & FormatNumber(Val(IIf(IsDBNull(cmdReader("TotalTDS")), 0, cmdReader("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^^" 'tds_total_tax

                        lineOutput = lineOutput & FormatNumber(Val(IIf(IsDBNull(cmdReader("TotalValue")), 0, cmdReader("TotalValue"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'tds_paid_credited
                        lineOutput = lineOutput & FormatNumber(Val(IIf(IsDBNull(cmdReader("AmountPaid")), 0, cmdReader("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'tds_paidcred_newtax
                        If IsDate(IIf(IsDBNull(cmdReader("PaymentDate")), "", cmdReader("PaymentDate"))) Then
                            lineOutput = lineOutput & CDate(IIf(IsDBNull(cmdReader("PaymentDate")), "", cmdReader("PaymentDate"))).ToString("ddMMyyyy") & "^" 'tds_date_of_credit_payment
                        Else
                            lineOutput = lineOutput & "^"
                        End If

                        ' Same rule as above: no deduction date when TotalTDS is zero or negative.
                        If Val(IIf(IsDBNull(cmdReader("TotalTDS")), 0, cmdReader("TotalTDS"))) <= 0 Then
                            lineOutput = lineOutput & "^^" '^tds_date_of_deduction and
                        Else
                            If IsDate(IIf(IsDBNull(cmdReader("DeductionDate")), "", cmdReader("DeductionDate"))) Then
                                lineOutput = lineOutput & CDate(IIf(IsDBNull(cmdReader("DeductionDate")), "", cmdReader("DeductionDate"))).ToString("ddMMyyyy") & "^^" '^tds_date_of_deduction and
                            Else
                                lineOutput = lineOutput & "^^" '^tds_date_of_deduction and
                            End If

                        End If

                        'Rate
                        If Val(IIf(IsDBNull(cmdReader("AmountPaid")), 0, cmdReader("AmountPaid"))) > 0 Then
                            ' Same rate derivation as above: recomputed when AmountPaid is
                            ' positive, otherwise the stored Rate without a leading zero.
                            lineOutput = lineOutput & FormatNumber(((Val(IIf(IsDBNull(cmdReader("TotalTDS")), 0, cmdReader("TotalTDS"))) / Val(IIf(IsDBNull(cmdReader("AmountPaid")), 0, cmdReader("AmountPaid")))) * 100), 4, TriState.True, TriState.False, TriState.False) & "^^" 'Rate
                        Else
                            lineOutput = lineOutput & FormatNumber(Math.Round(Val(IIf(IsDBNull(cmdReader("Rate")), 0, cmdReader("Rate"))), 4), 4, TriState.False, TriState.False, TriState.False) & "^^" 'Rate
                        End If

                        ''tot-tax-gross-amount tds_         tot-tax-gross-amount
                        lineOutput = lineOutput & "^^" '^tds_total_tax_deducted_tds_and

                        If IIf(IsDBNull(cmdReader("ReasonForDeduction")), "", cmdReader("ReasonForDeduction")).ToString.Trim = "" Then
                            lineOutput = lineOutput & "^" 'TDS_Reason_Section197
                        Else
                            lineOutput = lineOutput & IIf(IsDBNull(cmdReader("ReasonForDeduction")), "", cmdReader("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^" 'TDS_Reason_Section197
                        End If
                        Dim strPAN As String
                        strPAN = Trim(IIf(IsDBNull(cmdReader("PAN")), "", cmdReader("PAN"))).ToUpper
                        'Resident/non-resident/Foreign Co
                        If lblFY.Text >= "2017-2018" And (strPAN = "PANNOTAVBL" Or strPAN = "PANINVALID" Or strPAN = "PANAPPLIED") Then ''Task # 20171128 ACK URL does not work in case PAN applied, PAN invalid and PAN not available

                            If IIf(IsDBNull(cmdReader("ResStatus")), "", cmdReader("ResStatus")).ToString.Trim <> "Non-Resident" Then
                                lineOutput = lineOutput & "N" & "^"
                            Else
                                lineOutput = lineOutput & "Y" & "^"
                            End If
                        Else
                            lineOutput = lineOutput & "" & "^"
                        End If
                        '' Non-Resident - is permanent establishment
                        If lblFY.Text >= "2017-2018" And (strPAN = "PANNOTAVBL" Or strPAN = "PANINVALID" Or strPAN = "PANAPPLIED") Then ''Task # 20171128 Now show if Residential Status = Non-Resident
                            If IIf(IsDBNull(cmdReader("ResStatus")), "", cmdReader("ResStatus")).ToString.Trim = "Non-Resident" Then
                                lineOutput = lineOutput & IIf(IsDBNull(cmdReader("IsPermanentEstIndia")), "", cmdReader("IsPermanentEstIndia")).ToString.Trim.Substring(0, 1) & "^" 'Non-Resident - is permanent establishment
                            Else
                                lineOutput = lineOutput & "^" 'Non-Resident - is permanent establishment
                            End If

                        Else
                            lineOutput = lineOutput & "^" 'Non-Resident - is permanent establishment
                        End If
                        If IIf(IsDBNull(cmdReader("ReturnSecCode")), "", cmdReader("ReturnSecCode")).ToString.Trim <> "" Then
                            lineOutput = lineOutput & IIf(IsDBNull(cmdReader("ReturnSecCode")), "", cmdReader("ReturnSecCode")).ToString.Trim & "^"
                        Else
                            lineOutput = lineOutput & "" & "^" ' ReturnSecCode
                        End If

                        lineOutput = lineOutput & IIf(IsDBNull(cmdReader("CertNo")), "", cmdReader("CertNo")).ToString.Trim & "^" ' Certificate Number

                        ' Same filing-period and reason test as in the SQL Server loop;
                        ' CentGovtPayDate again must convert when a challan text is present.
                        If lblFY.Text = "2020-2021" And cboQuarter.Text >= "Q3" And (cmdReader("ReasonForDeduction").ToString.StartsWith("F") Or cmdReader("ReasonForDeduction").ToString.StartsWith("G")) Then
                            lineOutput = lineOutput & IIf(Trim(cmdReader("CentGovtPayYN").ToString) = "", "N" & "^", Trim(cmdReader("CentGovtPayYN").ToString) & "^")
                            If Trim(cmdReader("CentGovtPayChallan").ToString) <> "" Then
                                lineOutput = lineOutput & Trim(cmdReader("CentGovtPayChallan").ToString) & "^"
                                lineOutput = lineOutput & CDate(cmdReader("CentGovtPayDate")).ToString("ddMMyyyy") & "^"
                            Else
                                lineOutput = lineOutput & "^"
                                lineOutput = lineOutput & "^"
                            End If
                        ElseIf lblFY.Text >= "2021-2022" And (cmdReader("ReasonForDeduction").ToString.StartsWith("F") Or cmdReader("ReasonForDeduction").ToString.StartsWith("G")) Then
                            lineOutput = lineOutput & IIf(Trim(cmdReader("CentGovtPayYN").ToString) = "", "N" & "^", Trim(cmdReader("CentGovtPayYN").ToString) & "^")
                            If Trim(cmdReader("CentGovtPayChallan").ToString) <> "" Then
                                lineOutput = lineOutput & Trim(cmdReader("CentGovtPayChallan").ToString) & "^"
                                lineOutput = lineOutput & CDate(cmdReader("CentGovtPayDate")).ToString("ddMMyyyy") & "^"
                            Else
                                lineOutput = lineOutput & "^"
                                lineOutput = lineOutput & "^"
                            End If
                        Else
                            lineOutput = lineOutput & "^" 'Payment of Central Government
                            lineOutput = lineOutput & "^" 'BSR Code
                            lineOutput = lineOutput & "^"
                        End If
                        lineOutput = lineOutput & "^" 'amended-quarter
                        lineOutput = lineOutput & "^" 'amended-quarter
                        lineOutput = lineOutput & "^" 'amended-quarter Amount
                        lineOutput = lineOutput & "^" 'amended-quarter Amount
                        lineOutput = lineOutput & "^" 'ispbdChallan
                        lineOutput = lineOutput & "^" 'ispbdChallan
                        lineOutput = lineOutput & "^" 'ispbdChallan bsr
                        lineOutput = lineOutput & "^" 'ispbdChallan Amount
                        lineOutput = lineOutput & "^" 'ispbdBooking
                        lineOutput = lineOutput & "^" 'ispbdBooking
                        lineOutput = lineOutput & "^" 'ispbdBooking Amount

                        ' Labels sorting before the given text end the record with four empty
                        ' fields. All others end it with only the TaxOptOut115BAC value.
                        If lblFY.Text < "2023-2024" Then
                            lineOutput = lineOutput & "^" 'Expenditure Incurred - Books of account - 40a(a)(i)
                            lineOutput = lineOutput & "^" 'Income Chargeable under the head Business Or profession - 44DA
                            lineOutput = lineOutput & "^" 'Amount deductible under Same Section
                            lineOutput = lineOutput & "^" 'Remarks
                        Else
                            lineOutput = lineOutput & Trim(cmdReader("TaxOptOut115BAC").ToString) & "^" 'TaxOptOut115BAC
                        End If

                        lnLineNumber = lnLineNumber + 1
                        lnDeducteeCOunt = lnDeducteeCOunt + 1
                        PrintLine(2, lineOutput)
                    Loop
                    cmdReader.Close()

                End If


            Next

            ' On the Original path, file number 2 is closed here. The error path closes it through
            ' ExitHandler instead.
            FileClose(2)

            MsgBox("e-TDS text File has been created successfully " & vbCrLf & " Please confirm FVU File with the same name that is .FVU File created on same path where you have saved the file." + vbCrLf + "If FVU File is created successfully you can submitt this file with CD along with the hard copy of Form No. 27A to NSDL", MsgBoxStyle.Information)
        ElseIf cboReturnType.Text = "Revised" Then
            'Create Challan File
            If System.IO.File.Exists(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi") Then
                ' The Revised path checks for the same dated challan file name with File.Exists
                ' and writes no records.
                strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
            Else
                ' Only a Yes answer imports a challan file; declining leaves strCINFilePath as it
                ' already was.
                If MsgBox("Do you want to give the Challan File of Challan Details of the Quarter downloaded from NSDL website. It is used for the Verification of challan details given in return and as per the NSDL records. (Mandatory)", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                    ImportChallanFile()
                End If
            End If
        End If


        ' The names are derived by text replacement on the form-level paths. "dir\abc.txt" as the
        ' error path becomes "dir\abcerror.txt", and "abc.txt" as the output path becomes
        ' "abc.fvu", with the log "abc.err". Because these fields are overwritten, each call
        ' starts from the values the previous call left.
        strErrorDirPath = Replace(strErrorDirPath, ".txt", "", 1, -1, CompareMethod.Binary) & "error.txt"
        strOutFilePath = Replace(strOutFilePath, ".txt", ".fvu", 1, -1, CompareMethod.Binary)
        strErrorLogFile = Replace(strOutFilePath, ".fvu", ".err", 1, -1, CompareMethod.Binary)

        CopyNSDLCertificate(strOutDirPath)


        ' A previous error log of the same name is removed, so any log present afterwards comes
        ' from this run.
        If strErrorLogFile <> "" Then
            If System.IO.File.Exists(strErrorLogFile) Then
                My.Computer.FileSystem.DeleteFile(strErrorLogFile)
            End If
        End If
        ' The Form 27A PDF name joins "27A_", the TAN, "_27EQ_", the quarter, "_", the label's
        ' first four and last two characters, and ".pdf". Any existing copy under str27APath is
        ' deleted.
        FileNo27EQ = "27A_" & frmAssesseeIndex.txtTAN.Text & "_27EQ_" & cboQuarter.Text & "_" & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & ".pdf"

        If System.IO.File.Exists(str27APath & FileNo27EQ) Then
            My.Computer.FileSystem.DeleteFile(str27APath & FileNo27EQ)

        End If

        Dim sFVUZipPath As String

        ' The whole path is upper-cased before the case-sensitive replacement of ".FVU", so
        ' "abc.fvu" becomes "ABC.zip"; without ToUpper a lower-case extension would not be
        ' replaced.
        sFVUZipPath = strOutFilePath.ToUpper.Replace(".FVU", ".zip")
        If System.IO.File.Exists(sFVUZipPath) Then
            My.Computer.FileSystem.DeleteFile(sFVUZipPath)

        End If

        If blnUseJarFile = True Then

            ' The jar name embeds strFVUVersion and sits in the "FVU Current" folder under the
            ' startup path.
            strFVULocation = Application.StartupPath & "\FVU Current\TDS_FVU_STANDALONE" & strFVUVersion & ".jar"

            '" \ " " < InFILE > " " < ERROR > " < FVU File > "  "0"  " < FVU VERSION >  "0" " < CIN File >  "  " < 27EQ-FOR CORRECTION > "  

            'Correction of 27EQ Return
            '    Quarterly Spool – This file is required only in case if Correction is to be done for 27EQ Return of an assessee. In case it is provided, by default Edit being done through this Utility for 27EQ Spool is Consolidated one i.e. Regular + Correction. This file is an Excel file and needs to be converted to Spread Sheet before giving it as input.
            '    Challan Information Number (CIN) File which is downloaded from NSDL site – This file is used to verify the challan details filled under past CIN for the assessee. This file is a text file and its path should be given as input.

            If cboReturnType.Text = "Revised" Then
                ' Arguments in order: input file, error path, .fvu output, "0", version, "0",
                ' challan file, and, for Revised only, the consolidated 27EQ file path. Each item
                ' is wrapped in double quotes so paths containing spaces stay single arguments.
                strFVUCommand = """" & strInFilePath _
                  & """ """ & strErrorDirPath _
                  & """ """ & strOutFilePath _
                  & """ """ & "0" _
                  & """ """ & strFVUVersion _
                  & """ """ & "0" _
                  & """ """ & strCINFilePath _
                  & """ """ & strConsolidateFilePath27EQ _
                  & """ "
            Else
                strFVUCommand = """" & strInFilePath _
                            & """ """ & strErrorDirPath _
                            & """ """ & strOutFilePath _
                            & """ """ & "0" _
                            & """ """ & strFVUVersion _
                            & """ """ & "0" _
                            & """ """ & strCINFilePath _
                            & """ "
            End If
            ' The message appears before launch, and processing waits until the user dismisses it.
            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbCrLf & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", MsgBoxStyle.Information)

            'Update java version
            'FVU_Standalone_2017-09.jar " < InFile > " < error Folder > "  " < FVU File > "  "0"  " < FVU VERSION >  "0" "

            Dim p As New Process
            With p
                ' With shell execution the .jar is opened by whatever program is associated with
                ' that extension and receives the quoted arguments. Start returns without waiting
                ' for validation to finish.
                .StartInfo.UseShellExecute = True
                .StartInfo.Arguments = strFVUCommand
                .StartInfo.FileName = strFVULocation
                .Start()
            End With
        Else

            ' Unlike the jar case, the executable path itself is the first quoted item of the
            ' command line handed to Shell.
            strFVULocation = Application.StartupPath & "\FVU Current\TPFVU" & strFVUVersion & ".exe"
            '" \ " " < InFILE > " " < ERROR > " < FVU File > "  "0"  " < FVU VERSION >  "0" " < CIN File >  "  " < 27EQ-FOR CORRECTION > "  

            'Correction of 27EQ Return
            '    Quarterly Spool – This file is required only in case if Correction is to be done for 27EQ Return of an assessee. In case it is provided, by default Edit being done through this Utility for 27EQ Spool is Consolidated one i.e. Regular + Correction. This file is an Excel file and needs to be converted to Spread Sheet before giving it as input.
            '    Challan Information Number (CIN) File which is downloaded from NSDL site – This file is used to verify the challan details filled under past CIN for the assessee. This file is a text file and its path should be given as input.

            If cboReturnType.Text = "Revised" Then
                ' Same argument order as the jar case, preceded by the executable path.
                strFVUCommand = """" & strFVULocation _
                  & """ """ & strInFilePath _
                  & """ """ & strErrorDirPath _
                  & """ """ & strOutFilePath _
                  & """ """ & "0" _
                  & """ """ & strFVUVersion _
                  & """ """ & "0" _
                  & """ """ & strCINFilePath _
                  & """ """ & strConsolidateFilePath27EQ _
                  & """ "
            Else
                strFVUCommand = """" & strFVULocation _
                            & """ """ & strInFilePath _
                            & """ """ & strErrorDirPath _
                            & """ """ & strOutFilePath _
                            & """ """ & "0" _
                            & """ """ & strFVUVersion _
                            & """ """ & "0" _
                            & """ """ & strCINFilePath _
                            & """ "
            End If
            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbCrLf & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", MsgBoxStyle.Information)

            ' Shell returns at once, without waiting, so the validator runs alongside the form.
            Shell(strFVUCommand, AppWinStyle.NormalFocus)

        End If

        ' The counter is reset and both timers are enabled after the launch. They fire only once
        ' this method has returned, while the validator may still be running.
        lnChallanCheckingCounter = 1
        timerChallan.Enabled = True
        timFVUZip.Enabled = True
        Exit Sub
ExitHandler:
        ' Reached only through Resume from ErrHandler, so file number 2 is closed even when record
        ' writing stopped part way.
        FileClose(2)
        Exit Sub
ErrHandler:
        ' The message names the form and method followed by the error description; control then
        ' resumes at ExitHandler.
        MsgBox("frmNonSalaryTCS - GenerateETDSReturn :" & vbCrLf & Err.Description)
        Resume ExitHandler
    End Sub

End Class
