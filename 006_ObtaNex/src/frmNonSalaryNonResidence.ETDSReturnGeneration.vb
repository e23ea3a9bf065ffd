' Writes a caret-delimited quarterly statement of non-resident deductions, then starts an external
' validator on it. For an Original return it writes one FH line and one BH line from the form's
' fields. Then, for each non-empty challan grid row, it writes one CD line followed by one DD line
' per matching row of the fiscal-year transaction table. Every line is numbered through the
' lnLineNumber counter, which is declared outside this method. All lines go to file number 2,
' which this code closes but never opens, so the writing depends on OpenSaveDialog having returned
' True. A Revised return writes nothing and only settles the challan file path; unless the save
' dialog is cancelled, the code then rewrites the output path fields, deletes earlier outputs,
' launches the validator without waiting and enables two timers that carry on afterwards.
Imports System.IO
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient


Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values come from this form's controls, frmAssesseeIndex and the challan grid
    ''' sprChallan_Sheet1. Nothing is returned: the results are the written file, the changed path
    ''' fields and the started validator. Only the text Original in cboReturnType builds the
    ''' statement. Text other than Original or Revised goes straight to the validator step with the
    ''' path fields as they stand.
    ''' </summary>
    Private Sub GenerateETDSReturn()

        ' strSQL is reused in turn for the count, totals and deductee queries of each challan.
        Dim strSQL As String
        ' lnChallanCounter is the zero-based grid row and is written as row+1 for the challan
        ' sequence. lnDeducteeCounter restarts at 1 for every challan. lnChallanRowCount is the
        ' database count of deductions for the current challan.
        Dim lnDeducteeCounter, lnChallanCounter, lnChallanRowCount As Long

        ' Holds the quoted name of the per-fiscal-year transaction table. It is set once before
        ' the challan loop and used by all three queries of every challan.
        Dim strTableName As String

        ' Only an Original return writes the text file; the Else branch handles Revised. All
        ' return types meet again at the path rewriting near the end.
        If cboReturnType.Text = "Original" Then


            ' The second argument joins 27 with the quarter text, so quarter Q3 gives 27Q3. A
            ' False result leaves the whole method, so no file is written and no validator is
            ' started. The PrintLine(2, ...) calls below need file number 2 to be open once this
            ' returns True.
            If OpenSaveDialog(txtDeductorName.Text, "27" & Me.cboQuarter.Text, frmAssesseeIndex.txtTAN.Text) = False Then
                Exit Sub
            Else
                ' Government deductors need the challan file only if some row has column 11 blank
                ' or starting with "C". All other deductors always need it. The blank test comes
                ' first, so Substring(0, 1) only ever sees text with at least one character.
                If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then
                    Dim BlankAvailable As Boolean = False
                    Dim i As Integer
                    ' NonEmptyRowCount bounds every grid loop in this method. With no rows the
                    ' body never runs, BlankAvailable stays False and no challan file is looked
                    ' for.
                    For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                        If sprChallan_Sheet1.Cells(i, 11).Text.Trim = "" Then
                            BlankAvailable = True
                            Exit For
                        Else
                            If sprChallan_Sheet1.Cells(i, 11).Text.Substring(0, 1) = "C" Then
                                BlankAvailable = True
                                Exit For
                            End If
                        End If
                    Next
                    ' When no row qualifies, strCINFilePath keeps whatever value it already held,
                    ' and that value still reaches CheckTANName and the validator command.
                    If BlankAvailable = True Then
                        ' The challan file is expected in strOutDirPath, named as the TAN, then
                        ' today's date as ddMMyy, then .csi; Dir returns an empty string when no
                        ' such file exists. A file named for an earlier day does not match, so
                        ' ImportChallanFile is called instead.
                        If Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Format(Date.Now, "ddMMyy") & ".csi") <> "" Then
                            strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Format(Date.Now, "ddMMyy") & ".csi"
                        Else
                            ImportChallanFile()
                        End If
                    End If
                Else
                    ' Non-government deductors use the same dated lookup without the row test, so
                    ' a challan file is always sought for them.
                    If Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Format(Date.Now, "ddMMyy") & ".csi") <> "" Then
                        strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Format(Date.Now, "ddMMyy") & ".csi"
                    Else
                        ImportChallanFile()
                    End If
                End If

                ' Runs after the challan path is settled and before any line is written, on
                ' whichever path strCINFilePath now holds.
                CheckTANName(strCINFilePath, True)


                ''''''File Creation starts '''
                lnLineNumber = 1

                ' File header: line number 1, record type FH, fixed values NS1 and R, the creation
                ' date as ddMMyyyy, the quarter number, fixed D, the TAN, fixed 1 and the product
                ' name, followed by empty trailing fields.
                Dim tempstring As String
                tempstring = ""
                tempstring = tempstring & lnLineNumber & "^"
                tempstring = tempstring & "FH" & "^" & "NS1" & "^" & "R" & "^"
                tempstring = tempstring & Format(Date.Now, "ddMMyyyy") & "^"
                ' Substring(1) drops the first character of the quarter text and Val reads the
                ' rest, so Q3 gives 3. An empty quarter text throws here.
                tempstring = tempstring & Val(Me.cboQuarter.Text.Substring(1)) & "^" & "D" & "^"
                tempstring = tempstring & frmAssesseeIndex.txtTAN.Text & "^" & "1" & "^"
                tempstring = tempstring & Application.ProductName.ToString & "^^^^^^^^"
                PrintLine(2, tempstring)

                tempstring = ""
                lnLineNumber = lnLineNumber + 1
                tempstring = tempstring & lnLineNumber & "^"
                tempstring = tempstring & "BH" & "^" & "1" & "^"  '' Code Section, Form Number, Residency, Status of Book Entry 
                tempstring = tempstring & sprChallan_Sheet1.NonEmptyRowCount & "^"  '' Total number of challans being reported

                tempstring = tempstring & "27Q^"  ''Form Number

                tempstring = tempstring & "^"  ''residency flag

                tempstring = tempstring & "^" ''Filer category

                tempstring = tempstring & "^"  ''Book Entry Flag

                ' The previous acknowledgement number is written here when present. The same
                ' emptiness test sets the Y/N flag further down, so the two fields always agree.
                If txtPreviousAckNo.Text <> "" Then
                    tempstring = tempstring & txtPreviousAckNo.Text & "^"
                Else
                    tempstring = tempstring & "^"
                End If

                tempstring = tempstring & "^"   '''Assessing Officer's Circle/Ward/District code

                tempstring = tempstring & "^" ''Authorised persons flag Y or N

                '''''------------------------Second Line--------rsDeduction----------------------

                tempstring = tempstring & "^" ''Filler 2

                ' The extra caret after the TAN leaves an empty field before the deductor PAN.
                tempstring = tempstring & frmAssesseeIndex.txtTAN.Text & "^^"
                tempstring = tempstring & txtPAN.Text & "^"

                ' Both year fields are derived from lblFY, read as first year, hyphen, second
                ' year. The first field is the label's last four characters followed by its last
                ' two digits plus one: a label ending in 24 appends 25. The next field is the
                ' first four characters followed by the last two, so the same label yields its
                ' first year followed by 24.
                tempstring = tempstring & Strings.Right(lblFY.Text, 4) & (Val(Strings.Right(lblFY.Text, 2)) + 1).ToString & "^"
                tempstring = tempstring & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & "^"
                tempstring = tempstring & cboQuarter.Text & "^"
                ' Only the deductor name is upper-cased; the branch and address fields after it
                ' are only trimmed.
                tempstring = tempstring & txtDeductorName.Text.Trim.ToUpper & "^"
                tempstring = tempstring & Trim(txtBranch.Text) & "^"    'Branch/Division
                tempstring = tempstring & Trim(txtFlatNo.Text) & "^"    '' Flat/Door/Block No
                tempstring = tempstring & Trim(txtPremise.Text) & "^"    '' Name of Premises/Building/Village
                tempstring = tempstring & Trim(txtRoad.Text) & "^"    '' Road/Street/Lane
                tempstring = tempstring & Trim(txtArea.Text) & "^"    '' Area/Location
                tempstring = tempstring & Trim(txtCity.Text) & "^"    '' Town/City/District

                ' The address state goes through StateNameToCode, while the ministry state field
                ' further down uses EncodeState.
                tempstring = tempstring & StateNameToCode(cboState.Text) & "^"    '' State

                tempstring = tempstring & Trim(txtPIN.Text) & "^"    '' Pincode
                tempstring = tempstring & Trim(txtEmail.Text) & "^" '' Email Address
                tempstring = tempstring & Trim(txtSTD.Text) & "^" '' Contact Number_STD
                tempstring = tempstring & Trim(txtPhone.Text) & "^" '' Contact Number

                ' Only the exact text Yes gives Y; blank or any other text gives N. The
                ' person-responsible flag below follows the same rule.
                If cboAddressChange.Text = "Yes" Then
                    tempstring = tempstring & "Y^"
                Else
                    tempstring = tempstring & "N^"
                End If  '' address change

                tempstring = tempstring & EncodeDeductorType(cboDeductorType.Text) & "^"   ''Types of Deductor flag - Enter F or G or C or D or A or E or B

                tempstring = tempstring & Trim(txtPRName.Text) & "^" ''Name of CD/SD/PD/AD/AO/TAN 
                tempstring = tempstring & Trim(txtPRDesignation.Text) & "^"   ''Designation
                tempstring = tempstring & Trim(txtPRFlat.Text) & "^"  '' Flat/Door/Block No
                tempstring = tempstring & Trim(txtPRPremise.Text) & "^"   '' Name of Premises/Building/Village
                tempstring = tempstring & Trim(txtPRRoad.Text) & "^" '' Road/Street/Lane
                tempstring = tempstring & Trim(txtPRArea.Text) & "^"   '' Area/Location
                tempstring = tempstring & Trim(txtPRTown.Text) & "^"   '' Town/City/District
                tempstring = tempstring & StateNameToCode(cboPRState.Text) & "^"   '' State
                tempstring = tempstring & Trim(txtPRPIN.Text) & "^"   '' Pin code
                tempstring = tempstring & Trim(txtPREmail.Text) & "^"  '' Email Address
                tempstring = tempstring & Trim(txtPRMobileNo.Text) & "^" '' Contact Number_CD
                tempstring = tempstring & Trim(txtPRSTD.Text) & "^" '' Contact Number_STD
                tempstring = tempstring & Trim(txtPRPhone.Text) & "^" '' Contact Number
                If cboPRChangeINAddress.Text = "Yes" Then
                    tempstring = tempstring & "Y^"
                Else
                    tempstring = tempstring & "N^"
                End If   ''Change of address of Person responsible flag - Enter Y or N

                ' The total deposit is the sum of column 10 over all challan rows, and Val turns a
                ' blank cell into 0. For example, rows of 1000 and 250.5 give 1250.5, written as
                ' 1250.50.
                Dim lnSumTDSDeposit As Double
                Dim lnTotal As Integer
                lnSumTDSDeposit = 0
                For lnTotal = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                    lnSumTDSDeposit = lnSumTDSDeposit + Val(sprChallan_Sheet1.Cells(lnTotal, 10).Value)
                Next

                ' FormatNumber here uses two decimals, a leading zero, no parentheses for
                ' negatives and no digit grouping. So 0.5 becomes 0.50 and 12345 becomes 12345.00.
                ' Most amounts in the file use these same settings.
                tempstring = tempstring & FormatNumber(lnSumTDSDeposit, 2, TriState.True, TriState.False, TriState.False) & "^"

                tempstring = tempstring & "^^^"  '' Total tax deposited in respect of the statement being filed - Filler 2
                ''TDS Statement status;Panin and DD filling count; Regualr/Correction Statement; File returns received
                '' Accounting Code; TIN center for BankBranches 

                tempstring = tempstring & "N^"  '' Regular / Correction statement flag - Enter R or C
                If txtPreviousAckNo.Text <> "" Then
                    tempstring = tempstring & "Y^"
                Else

                    tempstring = tempstring & "N^" '' Do you want to File Correction Statement flag - Enter Y or N
                End If

                '''''------------------------Second Line--------rsDeduction----------------------

                tempstring = tempstring & "^"


                ''''------------------------Third Line----------------------------''''''''

                Dim strPO As String
                ' strPO keeps the encoded deductor type, so one code drives both the state field
                ' and the ministry field below.
                strPO = EncodeDeductorType(cboDeductorType.Text)

                ' The state field is filled only for codes S, E, H and N; every other code leaves
                ' it empty.
                If strPO = "S" Or strPO = "E" Or strPO = "H" Or strPO = "N" Then
                    tempstring = tempstring & EncodeState(cboState.Text) & "^" '' State of The Ministry code/Union Territory code of Parliament/State Legislature
                Else
                    tempstring = tempstring & "^" '' State of The Ministry code/Union Territory code of Parliament/State Legislature
                End If

                ' PAO and DDO codes, and the registration numbers further down, are written as
                ' typed, untrimmed, for every deductor type.
                tempstring = tempstring & txtPAOCode.Text & "^" '' PAO Code based on the Deductor Type
                tempstring = tempstring & txtDDOCode.Text & "^" '' DDO Code based on the Deductor Type

                ' Codes A, D and G always get a ministry code. E, H, L and N get one only when the
                ' ministry combo text is not empty. The value passed is the list position plus
                ' one, so the first item gives 1; with no selection SelectedIndex is -1 and 0 is
                ' passed.
                If strPO = "A" Or strPO = "D" Or strPO = "G" Then
                    tempstring = tempstring & EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^" '' Code of Ministry of Central Government/ State Specific code of State Government/ code representing Union Territory without legislature 
                Else
                    If (strPO = "E" Or strPO = "H" Or strPO = "L" Or strPO = "N") And cboMinistry.Text <> "" Then
                        tempstring = tempstring & EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^" '' Code of Ministry of Central Government/ State Specific code of State Government/ code representing Union Territory without legislature 
                    Else
                        tempstring = tempstring & "^" '' Code of Ministry of Central Government/ State Specific code of State Government/ code representing Union Territory without legislature 
                    End If

                End If

                ' A value of only spaces counts as empty; any other value is written as typed,
                ' untrimmed.
                If Trim(txtMinistryOther.Text) <> "" Then
                    tempstring = tempstring & txtMinistryOther.Text & "^" '' Name of the other Union Territory/Ministry/Department
                Else
                    tempstring = tempstring & "^" '' Name of the other Union Territory/Ministry/Department
                End If

                tempstring = tempstring & txtPRPAN.Text & "^" '' PAN of Person Responsible
                tempstring = tempstring & txtPAORegNo.Text & "^" '' PAO Registration No. 
                tempstring = tempstring & txtDDORegNo.Text & "^" '' DDO Registration No.

                tempstring = tempstring & txtAltSTD.Text & "^" '' Alternate Contact No.-STD of the deductor
                tempstring = tempstring & txtAltPhone.Text & "^" '' Alternate Contact No. of the deductor
                tempstring = tempstring & txtAltEmail.Text & "^" '' Alternate Email address of the deductor

                tempstring = tempstring & txtPRAltSTD.Text & "^" '' Alternate Contact No.-STD of the person responsible
                tempstring = tempstring & txtPRAltPhone.Text & "^" '' Alternate Contact No. of the person responsible
                tempstring = tempstring & txtPRAltEmail.Text & "^" '' Alternate Email address of the person responsible

                tempstring = tempstring & txtAIN.Text & "^" '' AIN(Application Identification Number)

                ' The GSTIN is read from frmAssesseeIndex, not from this form.
                tempstring = tempstring & frmAssesseeIndex.txtGSTIN.Text & "^"  '' GSTIN
                ' New fields for previous amount
                tempstring = tempstring & "^"  'Previous total amount paid
                tempstring = tempstring & "^"  'Previous Total Tax Deducted
                '''''------------------------Third Line----------------------------''''''''

                PrintLine(2, tempstring)

                ' The header and batch lines used numbers 1 and 2, so the first CD line gets 3.
                lnLineNumber = lnLineNumber + 1

                tempstring = ""
                ' Reset before the loop; each challan sets it again from its own count query.
                lnChallanRowCount = 0
                ' The table name embeds the fiscal-year label, so it is quoted with brackets for
                ' SQL Server and with backticks for MySQL. blnIsMySql also picks the provider for
                ' every query in the loop.
                If blnIsMySql = False Then
                    strTableName = "[TDS_NonResidentTDSTransaction_" & Me.lblFY.Text & "]"
                Else
                    strTableName = "`TDS_NonResidentTDSTransaction_" & Me.lblFY.Text & "`"
                End If
                ' Called once, before the first per-challan query.
                DataGateway.CheckDatabaseConnection()

                ' lnReturnID carries the current row's challan ID into all three queries of that
                ' challan.
                Dim lnReturnID As Long

                '' Challan Loop
                For lnChallanCounter = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                    ' Column 1 holds the challan ID that transaction rows carry in TagedChallanID.
                    ' A blank or non-numeric cell gives 0, which then matches only rows tagged 0.
                    lnReturnID = Val(sprChallan_Sheet1.Cells(lnChallanCounter, 1).Value)
                    ' The count uses the same assessee, challan and return-type filters as the
                    ' deduction query below. So the deduction count written on the CD line equals
                    ' the number of DD lines that follow it. Inside this branch the return type is
                    ' always Original.
                    strSQL = "Select Count(*) as TDSRowCount From " & strTableName & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And TagedChallanID = " & lnReturnID & " And ReturnType='" & cboReturnType.Text & "'"

                    ' The SQL Server and MySQL branches differ only in reader type and Connect
                    ' method, so a change to one has to be made to the other.
                    If blnIsMySql = False Then
                        Dim mySqlDa6 As SqlDataReader
                        mySqlDa6 = Connect.GetReader(strSQL)

                        If mySqlDa6.Read Then
                            ' IIf evaluates both arms, but only the chosen value reaches Val, and
                            ' a DBNull count becomes 0.
                            lnChallanRowCount = Val(IIf(IsDBNull(mySqlDa6.Item("TDSRowCount")), 0, mySqlDa6.Item("TDSRowCount")))
                        Else
                            lnChallanRowCount = 0
                        End If
                        mySqlDa6.Close()
                    Else
                        Dim mySqlDa7 As MySqlDataReader
                        mySqlDa7 = Connect.GetReaderMysql(strSQL)

                        If mySqlDa7.Read Then
                            lnChallanRowCount = Val(IIf(IsDBNull(mySqlDa7.Item("TDSRowCount")), 0, mySqlDa7.Item("TDSRowCount")))
                        Else
                            lnChallanRowCount = 0
                        End If
                        mySqlDa7.Close()
                    End If

                    ' A fresh string for each CD line; lnLineNumber already points at this line.
                    tempstring = ""
                    tempstring = tempstring & lnLineNumber & "^"

                    ' Challan detail record: batch 1, then the sequence number row+1. Every DD
                    ' line of this challan repeats that number so the two can be matched.
                    tempstring = tempstring & "CD" & "^" & "1" & "^"
                    tempstring = tempstring & (lnChallanCounter + 1) & "^"  '' Sequence No
                    tempstring = tempstring & lnChallanRowCount & "^"   '' No. of Deductions

                    ' A positive column 10 amount writes N; a zero, blank or negative amount
                    ' writes Y.
                    If Val(sprChallan_Sheet1.Cells(lnChallanCounter, 10).Value) > 0 Then
                        tempstring = tempstring & "N^"
                    Else
                        tempstring = tempstring & "Y^"
                    End If

                    tempstring = tempstring & "^^^^^"  ''Details of transmission of Physicial Form 3BA

                    ' Column 13 goes into the earlier slot when column 11 is blank or starts with
                    ' C, which is the same test used for government deductors above; otherwise it
                    ' goes into the later slot, so a value starting with B lands later. Each
                    ' branch writes four carets, so later field positions stay aligned.
                    If sprChallan_Sheet1.Cells(lnChallanCounter, 11).Text.Trim = "" Then
                        tempstring = tempstring & sprChallan_Sheet1.Cells(lnChallanCounter, 13).Text & "^^"
                        tempstring = tempstring & "^^"
                    Else
                        If sprChallan_Sheet1.Cells(lnChallanCounter, 11).Text.Substring(0, 1) = "C" Then
                            tempstring = tempstring & sprChallan_Sheet1.Cells(lnChallanCounter, 13).Text & "^^"
                            tempstring = tempstring & "^^"
                        Else
                            tempstring = tempstring & "^^"
                            tempstring = tempstring & sprChallan_Sheet1.Cells(lnChallanCounter, 13).Text & "^^"
                        End If
                    End If

                    ''Cheque No./DD No./ TRN No. OF CIN

                    If sprChallan_Sheet1.Cells(lnChallanCounter, 12).Text.Trim.Length > 0 Then
                        tempstring = tempstring & sprChallan_Sheet1.Cells(lnChallanCounter, 12).Text.Trim & "^^"  '' BSR Code
                    Else
                        tempstring = tempstring & sprChallan_Sheet1.Cells(lnChallanCounter, 12).Text.Trim & "^^"  '' BSR Code
                    End If

                    ' IsDate and CDate parse column 14 with the current culture. Text that does
                    ' not parse leaves the date field empty rather than failing.
                    If IsDate(sprChallan_Sheet1.Cells(lnChallanCounter, 14).Text) Then
                        tempstring = tempstring & CDate(sprChallan_Sheet1.Cells(lnChallanCounter, 14).Text).ToString("ddMMyyyy") & "^"  ''Date on which tax deposited
                    Else
                        tempstring = tempstring & "^"  ''Date on which tax deposited
                    End If

                    tempstring = tempstring & "^^"  ''Details of transmission of Physical Form - 15BA
                    tempstring = tempstring & "^"   ''Bank certificate number in respect of challan
                    ' Columns 4, 5, 6, 7, 9 and 10 are written in that order, each through Val, so
                    ' blanks become 0.00. Column 10 is the amount summed for the batch header and
                    ' tested for the Y/N flag above.
                    tempstring = tempstring & FormatNumber(Val(sprChallan_Sheet1.Cells(lnChallanCounter, 4).Value), 2, TriState.True, TriState.False, TriState.False) & "^"   ''total tax deposited by book entry
                    tempstring = tempstring & FormatNumber(Val(sprChallan_Sheet1.Cells(lnChallanCounter, 5).Value), 2, TriState.True, TriState.False, TriState.False) & "^"     ''Clearing Cheque
                    tempstring = tempstring & FormatNumber(Val(sprChallan_Sheet1.Cells(lnChallanCounter, 6).Value), 2, TriState.True, TriState.False, TriState.False) & "^"    ''Interest
                    tempstring = tempstring & FormatNumber(Val(sprChallan_Sheet1.Cells(lnChallanCounter, 7).Value), 2, TriState.True, TriState.False, TriState.False) & "^"   ''Others
                    tempstring = tempstring & FormatNumber(Val(sprChallan_Sheet1.Cells(lnChallanCounter, 9).Value), 2, TriState.True, TriState.False, TriState.False) & "^"   ''Fee under section 234E
                    tempstring = tempstring & FormatNumber(Val(sprChallan_Sheet1.Cells(lnChallanCounter, 10).Value), 2, TriState.True, TriState.False, TriState.False) & "^^"   ''TDS Amount
                    '' Consolidated file 27Q details

                    strSQL = "SELECT SUM(TDS) AS IncomeTax,Sum(Surcharge) as TotalSC,Sum(EduCess) as TotalEC, SUM(TotalTDS) AS TDSDeposited " & _
                    " From " & strTableName & " WHERE AssesseeNo = " & Val(lblAssesseeNo.Text) & " AND TagedChallanID = " & lnReturnID & " And ReturnType = '" & cboReturnType.Text & "' ;"

                    ' The second query totals the tagged rows; TDSDeposited is written first and
                    ' again fifth. A SUM over no matching rows still returns one row of nulls, and
                    ' each null turns into 0 and prints as 0.00. If no row comes back at all, the
                    ' Else branch writes the same five zeros.
                    If blnIsMySql = False Then
                        Dim mysqldr4 As SqlDataReader
                        mysqldr4 = Connect.GetReader(strSQL)

                        If mysqldr4.Read Then
                            tempstring = tempstring & FormatNumber(IIf(IsDBNull(mysqldr4.Item("TDSDeposited")), 0, mysqldr4.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                            tempstring = tempstring & FormatNumber(IIf(IsDBNull(mysqldr4.Item("IncomeTax")), 0, mysqldr4.Item("IncomeTax")), 2, TriState.True, TriState.False, TriState.False) & "^"
                            tempstring = tempstring & FormatNumber(IIf(IsDBNull(mysqldr4.Item("TotalSC")), 0, mysqldr4.Item("TotalSC")), 2, TriState.True, TriState.False, TriState.False) & "^"
                            tempstring = tempstring & FormatNumber(IIf(IsDBNull(mysqldr4.Item("TotalEC")), 0, mysqldr4.Item("TotalEC")), 2, TriState.True, TriState.False, TriState.False) & "^"
                            tempstring = tempstring & FormatNumber(IIf(IsDBNull(mysqldr4.Item("TDSDeposited")), 0, mysqldr4.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        Else
                            tempstring = tempstring & "0.00^"
                            tempstring = tempstring & "0.00^"
                            tempstring = tempstring & "0.00^"
                            tempstring = tempstring & "0.00^"
                            tempstring = tempstring & "0.00^"
                        End If
                        mysqldr4.Close()
                    Else
                        Dim mySqlDa8 As MySqlDataReader
                        mySqlDa8 = Connect.GetReaderMysql(strSQL)

                        ' Same five totals in the same order for MySQL.
                        If mySqlDa8.Read Then
                            tempstring = tempstring & FormatNumber(IIf(IsDBNull(mySqlDa8.Item("TDSDeposited")), 0, mySqlDa8.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                            tempstring = tempstring & FormatNumber(IIf(IsDBNull(mySqlDa8.Item("IncomeTax")), 0, mySqlDa8.Item("IncomeTax")), 2, TriState.True, TriState.False, TriState.False) & "^"
                            tempstring = tempstring & FormatNumber(IIf(IsDBNull(mySqlDa8.Item("TotalSC")), 0, mySqlDa8.Item("TotalSC")), 2, TriState.True, TriState.False, TriState.False) & "^"
                            tempstring = tempstring & FormatNumber(IIf(IsDBNull(mySqlDa8.Item("TotalEC")), 0, mySqlDa8.Item("TotalEC")), 2, TriState.True, TriState.False, TriState.False) & "^"
                            tempstring = tempstring & FormatNumber(IIf(IsDBNull(mySqlDa8.Item("TDSDeposited")), 0, mySqlDa8.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        Else
                            tempstring = tempstring & "0.00^"
                            tempstring = tempstring & "0.00^"
                            tempstring = tempstring & "0.00^"
                            tempstring = tempstring & "0.00^"
                            tempstring = tempstring & "0.00^"
                        End If
                        mySqlDa8.Close()
                    End If

                    ' Columns 16 and 17 follow the database totals, then one empty field.
                    tempstring = tempstring & FormatNumber(Val(sprChallan_Sheet1.Cells(lnChallanCounter, 16).Value), 2, TriState.True, TriState.False, TriState.False) & "^"     ''Interest under section 234A
                    tempstring = tempstring & FormatNumber(Val(sprChallan_Sheet1.Cells(lnChallanCounter, 17).Value), 2, TriState.True, TriState.False, TriState.False) & "^"  ''Fee under section 234E
                    tempstring = tempstring & "^"       ''Interest under section 220(2)
                    ' The indicator reads only the first character of column 11. A blank cell
                    ' gives an empty field, B gives Y, and anything else, including C, gives N.
                    If sprChallan_Sheet1.Cells(lnChallanCounter, 11).Text.Trim = "" Then
                        tempstring = tempstring & "^^"   '' Nil challan indicator
                    Else
                        If sprChallan_Sheet1.Cells(lnChallanCounter, 11).Text.Substring(0, 1) = "B" Then
                            tempstring = tempstring & "Y^^"   '' Nil challan indicator
                        Else
                            tempstring = tempstring & "N^^"   '' Nil challan indicator
                        End If
                    End If

                    ' Column 8 is the last amount taken from the grid.
                    tempstring = tempstring & FormatNumber(Val(sprChallan_Sheet1.Cells(lnChallanCounter, 8).Value), 2, TriState.True, TriState.False, TriState.False) & "^"       ''Total amount paid/credited

                    ' A non-blank column 15 is cut to its first three characters, so its text must
                    ' then have at least three characters or Substring throws.
                    If sprChallan_Sheet1.Cells(lnChallanCounter, 15).Text.Trim = "" Then
                        tempstring = tempstring & "^"  'Minor Head of Challan       
                    Else
                        tempstring = tempstring & sprChallan_Sheet1.Cells(lnChallanCounter, 15).Text.Substring(0, 3) & "^"   ''Minor Head of Challan 
                    End If


                    ' The CD line is written before its DD lines, and the counter advances so the
                    ' first deductee gets the next number.
                    PrintLine(2, tempstring)
                    lnLineNumber = lnLineNumber + 1

                    '' Deduction Loop
                    tempstring = ""
                    ' Ordering by ID fixes the deductee numbering: the row with the lowest ID
                    ' becomes deductee 1.
                    strSQL = "Select * From " & strTableName & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ReturnType='" & cboReturnType.Text & "' And TagedChallanID=" & lnReturnID & " Order by ID"

                    ' Deductee numbers restart at 1 under every challan.
                    lnDeducteeCounter = 1
                    If blnIsMySql = False Then
                        Dim mysqldr As SqlDataReader
                        mysqldr = Connect.GetReader(strSQL)
                        ' One DD line is written per returned row. A challan with no matching rows
                        ' gets a CD line with 0 deductions and no DD lines.
                        While mysqldr.Read
                            tempstring = ""
                            tempstring = tempstring & lnLineNumber & "^"
                            ' Deductee record: batch 1, the parent challan's sequence number, this
                            ' deductee's number, then fixed O.
                            tempstring = tempstring & "DD" & "^" & "1" & "^"
                            tempstring = tempstring & (lnChallanCounter + 1) & "^"
                            tempstring = tempstring & lnDeducteeCounter & "^"
                            tempstring = tempstring & "O" & "^"  '' Constant
                            tempstring = tempstring & "^" '' Whether Refund of Tax Claimed
                            ' Every column read below has DBNull replaced through IIf, by an empty
                            ' string for text or 0 for amounts, before use.
                            tempstring = tempstring & IIf(IsDBNull(mysqldr.Item("DeducteeCode")), "", mysqldr.Item("DeducteeCode")).ToString & "^^"     ''Deductee Code as 1/2

                            tempstring = tempstring & Trim(IIf(IsDBNull(mysqldr.Item("PAN")), "", mysqldr.Item("PAN"))) & "^^" ''PAN of deductee

                            ' When the PAN column holds one of the three listed words, that word
                            ' is written again into the next field. Any other PAN leaves that
                            ' field empty.
                            Dim PANNo As String
                            PANNo = Trim(IIf(IsDBNull(mysqldr.Item("PAN")), "", mysqldr.Item("PAN")))

                            If PANNo = "PANAPPLIED" OrElse PANNo = "PANINVALID" OrElse PANNo = "PANNOTAVBL" Then
                                tempstring = tempstring & Trim(IIf(IsDBNull(mysqldr.Item("PAN")), "", mysqldr.Item("PAN"))) & "^"
                            Else
                                tempstring = tempstring & "^" ''Code of reason for no PAN
                            End If

                            tempstring = tempstring & Trim(IIf(IsDBNull(mysqldr.Item("DeducteeName")), "", mysqldr.Item("DeducteeName"))) & "^" ''Name of Party
                            ' TDS, Surcharge and EduCess follow the name. TotalTDS is then written
                            ' twice, with one empty field between the two and two empty fields
                            ' after the second.
                            tempstring = tempstring & FormatNumber(Val(IIf(IsDBNull(mysqldr.Item("TDS")), 0, mysqldr.Item("TDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"   ''Income Tax
                            tempstring = tempstring & FormatNumber(Val(IIf(IsDBNull(mysqldr.Item("Surcharge")), 0, mysqldr.Item("Surcharge"))), 2, TriState.True, TriState.False, TriState.False) & "^"   ''Surcharge
                            tempstring = tempstring & FormatNumber(Val(IIf(IsDBNull(mysqldr.Item("EduCess")), 0, mysqldr.Item("EduCess"))), 2, TriState.True, TriState.False, TriState.False) & "^"    ''Education Cess
                            tempstring = tempstring & FormatNumber(Val(IIf(IsDBNull(mysqldr.Item("TotalTDS")), 0, mysqldr.Item("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^^"   ''Total Tax DEposited
                            tempstring = tempstring & FormatNumber(Val(IIf(IsDBNull(mysqldr.Item("TotalTDS")), 0, mysqldr.Item("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^^^"   ''Tax deducted


                            tempstring = tempstring & FormatNumber(Val(IIf(IsDBNull(mysqldr.Item("AmountPaid")), 0, mysqldr.Item("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^"   ''Amount Paid/Credited
                            ' A null payment date becomes an empty string, which IsDate rejects,
                            ' so the field is left empty. A valid date is written as ddMMyyyy.
                            If IsDate(IIf(IsDBNull(mysqldr.Item("PaymentDate")), "", mysqldr.Item("PaymentDate"))) Then
                                tempstring = tempstring & CDate(IIf(IsDBNull(mysqldr.Item("PaymentDate")), "", mysqldr.Item("PaymentDate"))).ToString("ddMMyyyy") & "^"  ''Date of Payment/Credit
                            Else
                                tempstring = tempstring & "^"  ''Date of Payment/Credit
                            End If

                            ' When TotalTDS is zero, null or negative, the deduction date is left
                            ' out even if one is stored.
                            If Val(IIf(IsDBNull(mysqldr.Item("TotalTDS")), 0, mysqldr.Item("TotalTDS"))) <= 0 Then
                                tempstring = tempstring & "^^"
                            Else
                                If IsDate(IIf(IsDBNull(mysqldr.Item("DeductionDate")), "", mysqldr.Item("DeductionDate"))) Then
                                    tempstring = tempstring & CDate(IIf(IsDBNull(mysqldr.Item("DeductionDate")), "", mysqldr.Item("DeductionDate"))).ToString("ddMMyyyy") & "^^"  ''Date of Deduction
                                Else
                                    tempstring = tempstring & "^^"  ''Date of Deduction
                                End If
                            End If

                            ' When AmountPaid is positive, the rate is TotalTDS divided by
                            ' AmountPaid times 100, to four decimals: 2080 on 10000 gives 20.8000.
                            ' Otherwise the stored Rate is rounded to four places and printed
                            ' without a leading zero, so 0.5 prints as .5000.
                            If Val(IIf(IsDBNull(mysqldr.Item("AmountPaid")), 0, mysqldr.Item("AmountPaid"))) > 0 Then
                                tempstring = tempstring & FormatNumber(Val(IIf(IsDBNull(mysqldr.Item("TotalTDS")), 0, mysqldr.Item("TotalTDS"))) / Val(IIf(IsDBNull(mysqldr.Item("AmountPaid")), 0, mysqldr.Item("AmountPaid"))) * 100, 4, TriState.True, TriState.False, TriState.False) & "^"   ''Tax Rate
                            Else
                                tempstring = tempstring & FormatNumber(Math.Round(Val(IIf(IsDBNull(mysqldr.Item("Rate")), 0, mysqldr.Item("Rate"))), 4), 4, TriState.False, TriState.False, TriState.False) & "^"   ''Tax Rate
                            End If

                            ' Only the first character is written for GrossingUp, and likewise for
                            ' ReasonForDeduction, RateAsPer and TaxOptOut115BAC below.
                            tempstring = tempstring & Strings.Left(Trim(IIf(IsDBNull(mysqldr.Item("GrossingUp")), "", mysqldr.Item("GrossingUp"))), 1) & "^"     ''Gross up flag
                            tempstring = tempstring & "^^"  ''Reason for no or lower deduction

                            ''Dimension: Reason for no or Lower TDS
                            If IIf(IsDBNull(mysqldr.Item("ReasonForDeduction")), "", mysqldr.Item("ReasonForDeduction")).ToString.Trim = "" Then
                                tempstring = tempstring & "^^^"  '' Reason Code
                            Else
                                ' The blank case is caught first and the trim comes before
                                ' Substring, so Substring always has a character to take.
                                tempstring = tempstring & IIf(IsDBNull(mysqldr.Item("ReasonForDeduction")), "", mysqldr.Item("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^^^" '' Reason Code
                            End If

                            ''Dimension: Return Section Code
                            If IIf(IsDBNull(mysqldr.Item("ReturnSecCode")), "", mysqldr.Item("ReturnSecCode")).ToString.Trim <> "" Then
                                ' Strings.Right keeps the last three characters; a shorter value
                                ' is written whole.
                                tempstring = tempstring & Strings.Right(IIf(IsDBNull(mysqldr.Item("ReturnSecCode")), "", mysqldr.Item("ReturnSecCode")).ToString.Trim, 3) & "^"    '' Return Section code
                            Else
                                tempstring = tempstring & "^"    '' Return Section code
                            End If

                            ' CertNo is trimmed; AckNo15CA below is written as stored.
                            tempstring = tempstring & IIf(IsDBNull(mysqldr.Item("CertNo")), "", mysqldr.Item("CertNo")).ToString.Trim & "^"  '' Certificate No. from lower deduction
                            tempstring = tempstring & Strings.Left(IIf(IsDBNull(mysqldr.Item("RateAsPer")), "", mysqldr.Item("RateAsPer")).ToString, 1) & "^" ''Rate as per DTAA Flag 

                            If IIf(IsDBNull(mysqldr.Item("NatureOfRemittance")), "", mysqldr.Item("NatureOfRemittance")).ToString = "" Then
                                tempstring = tempstring & "^"
                            Else
                                ' The value written is the part between the first and second
                                ' hyphen, so A-B gives B and A-B-C also gives B. A non-empty value
                                ' without a hyphen makes index 1 out of range. The declared array
                                ' is replaced by the result of Split.
                                Dim strNOR(2) As Object
                                strNOR = Split(IIf(IsDBNull(mysqldr.Item("NatureOfRemittance")), "", mysqldr.Item("NatureOfRemittance")).ToString, "-")
                                tempstring = tempstring & CStr(strNOR(1)) & "^"
                            End If

                            tempstring = tempstring & IIf(IsDBNull(mysqldr.Item("AckNo15CA")), "", mysqldr.Item("AckNo15CA")).ToString & "^"
                            If IIf(IsDBNull(mysqldr.Item("Country")), "", mysqldr.Item("Country")).ToString = "" Then
                                tempstring = tempstring & "^"
                            Else
                                Dim strCountry(2) As Object
                                strCountry = Split(IIf(IsDBNull(mysqldr.Item("Country")), "", mysqldr.Item("Country")).ToString, "-")
                                ' Country follows the same hyphen rule as the nature of
                                ' remittance.
                                tempstring = tempstring + strCountry(1) + "^"
                            End If

                            ' Email, contact number, address and TIN are trimmed and upper-cased.
                            tempstring = tempstring & Trim(IIf(IsDBNull(mysqldr.Item("EmailID")), "", mysqldr.Item("EmailID"))).ToUpper & "^"
                            tempstring = tempstring & Trim(IIf(IsDBNull(mysqldr.Item("ContactNo")), "", mysqldr.Item("ContactNo"))).ToUpper & "^"
                            tempstring = tempstring & Trim(IIf(IsDBNull(mysqldr.Item("Address")), "", mysqldr.Item("Address"))).ToUpper & "^"
                            tempstring = tempstring & Trim(IIf(IsDBNull(mysqldr.Item("TIN")), "", mysqldr.Item("TIN"))).ToUpper & "^"

                            ' The six section fields are filled by overlapping prefix tests. A
                            ' section starting with 194NFT passes the 194N, 194NF and 194NFT tests
                            ' and fills five fields. One starting with 194NC fills the 194N and
                            ' 194NC fields, and exactly 194N fills only the first. Other sections
                            ' leave all six empty. A null TDSSection reads as an empty string and
                            ' matches none, while a null amount prints as 0.00 through Val.
                            If mysqldr.Item("TDSSection").ToString.StartsWith("194N") Then
                                ' Format with 0.00 gives two decimals, a leading zero and no
                                ' grouping, so 0.5 prints as 0.50.
                                tempstring = tempstring & Format(Val(mysqldr.Item("AmtSec194N").ToString), "0.00").ToString & "^"
                            Else
                                tempstring = tempstring & "^"
                            End If

                            If mysqldr.Item("TDSSection").ToString.StartsWith("194NF") Then
                                tempstring = tempstring & Format(Val(mysqldr.Item("AmtSec194NF20L").ToString), "0.00").ToString & "^"
                            Else
                                tempstring = tempstring & "^"
                            End If

                            If mysqldr.Item("TDSSection").ToString.StartsWith("194NF") Then
                                tempstring = tempstring & Format(Val(mysqldr.Item("AmtSec194NF1Crore").ToString), "0.00").ToString & "^"
                            Else
                                tempstring = tempstring & "^"
                            End If

                            If mysqldr.Item("TDSSection").ToString.StartsWith("194NC") Then
                                tempstring = tempstring & Format(Val(mysqldr.Item("AmtSec194N3Crore").ToString), "0.00").ToString & "^"
                            Else
                                tempstring = tempstring & "^"
                            End If

                            If mysqldr.Item("TDSSection").ToString.StartsWith("194NFT") Then
                                tempstring = tempstring & Format(Val(mysqldr.Item("AmtSec194NF20L3Crore").ToString), "0.00").ToString & "^"
                            Else
                                tempstring = tempstring & "^"
                            End If

                            If mysqldr.Item("TDSSection").ToString.StartsWith("194NFT") Then
                                tempstring = tempstring & Format(Val(mysqldr.Item("AmtSec194NFT3Crore").ToString), "0.00").ToString & "^"
                            Else
                                tempstring = tempstring & "^"
                            End If

                            tempstring = tempstring & Strings.Left(Trim(IIf(IsDBNull(mysqldr.Item("TaxOptOut115BAC")), "", mysqldr.Item("TaxOptOut115BAC"))), 1) & "^"
                            tempstring = tempstring & "^^^^"
                            ' The line number is already in the string, so advancing the counters
                            ' before PrintLine does not change what is written.
                            lnLineNumber = lnLineNumber + 1
                            lnDeducteeCounter = lnDeducteeCounter + 1
                            PrintLine(2, tempstring)
                        End While
                        ' Closed after the last deductee of this challan, before the next
                        ' challan's count query.
                        mysqldr.Close()
                    Else
                        ' MySQL branch with the same record layout as the SQL Server branch, read
                        ' through a MySqlDataReader.
                        Dim mySqlDa9 As MySqlDataReader
                        mySqlDa9 = Connect.GetReaderMysql(strSQL)

                        ' This loop writes the same DD layout field for field, so both loops have
                        ' to stay in step when either changes.
                        While mySqlDa9.Read
                            tempstring = ""
                            tempstring = tempstring & lnLineNumber & "^"
                            tempstring = tempstring & "DD" & "^" & "1" & "^"
                            tempstring = tempstring & (lnChallanCounter + 1) & "^"
                            tempstring = tempstring & lnDeducteeCounter & "^"
                            tempstring = tempstring & "O" & "^"  '' Constant
                            tempstring = tempstring & "^" '' Whether Refund of Tax Claimed
                            tempstring = tempstring & IIf(IsDBNull(mySqlDa9.Item("DeducteeCode")), "", mySqlDa9.Item("DeducteeCode")).ToString & "^^"     ''Deductee Code as 1/2

                            tempstring = tempstring & Trim(IIf(IsDBNull(mySqlDa9.Item("PAN")), "", mySqlDa9.Item("PAN"))) & "^^" ''PAN of deductee

                            Dim PANNo As String
                            PANNo = Trim(IIf(IsDBNull(mySqlDa9.Item("PAN")), "", mySqlDa9.Item("PAN")))

                            ' Same rule for the three listed PAN words as in the SQL Server loop.
                            If PANNo = "PANAPPLIED" OrElse PANNo = "PANINVALID" OrElse PANNo = "PANNOTAVBL" Then
                                tempstring = tempstring & Trim(IIf(IsDBNull(mySqlDa9.Item("PAN")), "", mySqlDa9.Item("PAN"))) & "^"
                            Else
                                tempstring = tempstring & "^" ''Code of reason for no PAN
                            End If

                            tempstring = tempstring & Trim(IIf(IsDBNull(mySqlDa9.Item("DeducteeName")), "", mySqlDa9.Item("DeducteeName"))) & "^" ''Name of Party
                            tempstring = tempstring & FormatNumber(Val(IIf(IsDBNull(mySqlDa9.Item("TDS")), 0, mySqlDa9.Item("TDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"   ''Income Tax
                            tempstring = tempstring & FormatNumber(Val(IIf(IsDBNull(mySqlDa9.Item("Surcharge")), 0, mySqlDa9.Item("Surcharge"))), 2, TriState.True, TriState.False, TriState.False) & "^"   ''Surcharge
                            tempstring = tempstring & FormatNumber(Val(IIf(IsDBNull(mySqlDa9.Item("EduCess")), 0, mySqlDa9.Item("EduCess"))), 2, TriState.True, TriState.False, TriState.False) & "^"    ''Education Cess
                            tempstring = tempstring & FormatNumber(Val(IIf(IsDBNull(mySqlDa9.Item("TotalTDS")), 0, mySqlDa9.Item("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^^"   ''Total Tax DEposited
                            tempstring = tempstring & FormatNumber(Val(IIf(IsDBNull(mySqlDa9.Item("TotalTDS")), 0, mySqlDa9.Item("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^^^"   ''Tax deducted


                            tempstring = tempstring & FormatNumber(Val(IIf(IsDBNull(mySqlDa9.Item("AmountPaid")), 0, mySqlDa9.Item("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^"   ''Amount Paid/Credited
                            If IsDate(IIf(IsDBNull(mySqlDa9.Item("PaymentDate")), "", mySqlDa9.Item("PaymentDate"))) Then
                                tempstring = tempstring & CDate(IIf(IsDBNull(mySqlDa9.Item("PaymentDate")), "", mySqlDa9.Item("PaymentDate"))).ToString("ddMMyyyy") & "^"  ''Date of Payment/Credit
                            Else
                                tempstring = tempstring & "^"  ''Date of Payment/Credit
                            End If

                            If Val(IIf(IsDBNull(mySqlDa9.Item("TotalTDS")), 0, mySqlDa9.Item("TotalTDS"))) <= 0 Then
                                tempstring = tempstring & "^^"
                            Else
                                If IsDate(IIf(IsDBNull(mySqlDa9.Item("DeductionDate")), "", mySqlDa9.Item("DeductionDate"))) Then
                                    tempstring = tempstring & CDate(IIf(IsDBNull(mySqlDa9.Item("DeductionDate")), "", mySqlDa9.Item("DeductionDate"))).ToString("ddMMyyyy") & "^^"  ''Date of Deduction
                                Else
                                    tempstring = tempstring & "^^"  ''Date of Deduction
                                End If
                            End If

                            ' Same rate rule as above: derived from TotalTDS and AmountPaid when
                            ' AmountPaid is positive, otherwise the stored Rate.
                            If Val(IIf(IsDBNull(mySqlDa9.Item("AmountPaid")), 0, mySqlDa9.Item("AmountPaid"))) > 0 Then
                                tempstring = tempstring & FormatNumber(Val(IIf(IsDBNull(mySqlDa9.Item("TotalTDS")), 0, mySqlDa9.Item("TotalTDS"))) / Val(IIf(IsDBNull(mySqlDa9.Item("AmountPaid")), 0, mySqlDa9.Item("AmountPaid"))) * 100, 4, TriState.True, TriState.False, TriState.False) & "^"   ''Tax Rate
                            Else
                                tempstring = tempstring & FormatNumber(Math.Round(Val(IIf(IsDBNull(mySqlDa9.Item("Rate")), 0, mySqlDa9.Item("Rate"))), 4), 4, TriState.False, TriState.False, TriState.False) & "^"   ''Tax Rate
                            End If

                            tempstring = tempstring & Strings.Left(Trim(IIf(IsDBNull(mySqlDa9.Item("GrossingUp")), "", mySqlDa9.Item("GrossingUp"))), 1) & "^"     ''Gross up flag
                            tempstring = tempstring & "^^"  ''Reason for no or lower deduction

                            ''Dimension: Reason for no or Lower TDS
                            If IIf(IsDBNull(mySqlDa9.Item("ReasonForDeduction")), "", mySqlDa9.Item("ReasonForDeduction")).ToString.Trim = "" Then
                                tempstring = tempstring & "^^^"  '' Reason Code
                            Else
                                tempstring = tempstring & IIf(IsDBNull(mySqlDa9.Item("ReasonForDeduction")), "", mySqlDa9.Item("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^^^" '' Reason Code
                            End If

                            ''Dimension: Return Section Code
                            If IIf(IsDBNull(mySqlDa9.Item("ReturnSecCode")), "", mySqlDa9.Item("ReturnSecCode")).ToString.Trim <> "" Then
                                tempstring = tempstring & Strings.Right(IIf(IsDBNull(mySqlDa9.Item("ReturnSecCode")), "", mySqlDa9.Item("ReturnSecCode")).ToString.Trim, 3) & "^"    '' Return Section code
                            Else
                                tempstring = tempstring & "^"    '' Return Section code
                            End If

                            tempstring = tempstring & IIf(IsDBNull(mySqlDa9.Item("CertNo")), "", mySqlDa9.Item("CertNo")).ToString.Trim & "^"  '' Certificate No. from lower deduction
                            tempstring = tempstring & Strings.Left(IIf(IsDBNull(mySqlDa9.Item("RateAsPer")), "", mySqlDa9.Item("RateAsPer")).ToString, 1) & "^" ''Rate as per DTAA Flag 

                            If IIf(IsDBNull(mySqlDa9.Item("NatureOfRemittance")), "", mySqlDa9.Item("NatureOfRemittance")).ToString = "" Then
                                tempstring = tempstring & "^"
                            Else
                                ' The second hyphen-separated part is taken, as in the SQL Server
                                ' loop, and a value without a hyphen fails here too.
                                Dim strNOR(2) As Object
                                strNOR = Split(IIf(IsDBNull(mySqlDa9.Item("NatureOfRemittance")), "", mySqlDa9.Item("NatureOfRemittance")).ToString, "-")
                                tempstring = tempstring & CStr(strNOR(1)) & "^"
                            End If

                            tempstring = tempstring & IIf(IsDBNull(mySqlDa9.Item("AckNo15CA")), "", mySqlDa9.Item("AckNo15CA")).ToString & "^"
                            If IIf(IsDBNull(mySqlDa9.Item("Country")), "", mySqlDa9.Item("Country")).ToString = "" Then
                                tempstring = tempstring & "^"
                            Else
                                Dim strCountry(2) As Object
                                strCountry = Split(IIf(IsDBNull(mySqlDa9.Item("Country")), "", mySqlDa9.Item("Country")).ToString, "-")
                                tempstring = tempstring + strCountry(1) + "^"
                            End If

                            tempstring = tempstring & Trim(IIf(IsDBNull(mySqlDa9.Item("EmailID")), "", mySqlDa9.Item("EmailID"))).ToUpper & "^"
                            tempstring = tempstring & Trim(IIf(IsDBNull(mySqlDa9.Item("ContactNo")), "", mySqlDa9.Item("ContactNo"))).ToUpper & "^"
                            tempstring = tempstring & Trim(IIf(IsDBNull(mySqlDa9.Item("Address")), "", mySqlDa9.Item("Address"))).ToUpper & "^"
                            tempstring = tempstring & Trim(IIf(IsDBNull(mySqlDa9.Item("TIN")), "", mySqlDa9.Item("TIN"))).ToUpper & "^"

                            ' Same overlapping 194N prefix tests as in the SQL Server loop.
                            If mySqlDa9.Item("TDSSection").ToString.StartsWith("194N") Then
                                tempstring = tempstring & Format(Val(mySqlDa9.Item("AmtSec194N").ToString), "0.00").ToString & "^"
                            Else
                                tempstring = tempstring & "^"
                            End If

                            If mySqlDa9.Item("TDSSection").ToString.StartsWith("194NF") Then
                                tempstring = tempstring & Format(Val(mySqlDa9.Item("AmtSec194NF20L").ToString), "0.00").ToString & "^"
                            Else
                                tempstring = tempstring & "^"
                            End If

                            If mySqlDa9.Item("TDSSection").ToString.StartsWith("194NF") Then
                                tempstring = tempstring & Format(Val(mySqlDa9.Item("AmtSec194NF1Crore").ToString), "0.00").ToString & "^"
                            Else
                                tempstring = tempstring & "^"
                            End If

                            If mySqlDa9.Item("TDSSection").ToString.StartsWith("194NC") Then
                                tempstring = tempstring & Format(Val(mySqlDa9.Item("AmtSec194N3Crore").ToString), "0.00").ToString & "^"
                            Else
                                tempstring = tempstring & "^"
                            End If

                            If mySqlDa9.Item("TDSSection").ToString.StartsWith("194NFT") Then
                                tempstring = tempstring & Format(Val(mySqlDa9.Item("AmtSec194NF20L3Crore").ToString), "0.00").ToString & "^"
                            Else
                                tempstring = tempstring & "^"
                            End If

                            If mySqlDa9.Item("TDSSection").ToString.StartsWith("194NFT") Then
                                tempstring = tempstring & Format(Val(mySqlDa9.Item("AmtSec194NFT3Crore").ToString), "0.00").ToString & "^"
                            Else
                                tempstring = tempstring & "^"
                            End If

                            tempstring = tempstring & Strings.Left(Trim(IIf(IsDBNull(mySqlDa9.Item("TaxOptOut115BAC")), "", mySqlDa9.Item("TaxOptOut115BAC"))), 1) & "^"
                            tempstring = tempstring & "^^^^"
                            lnLineNumber = lnLineNumber + 1
                            lnDeducteeCounter = lnDeducteeCounter + 1
                            PrintLine(2, tempstring)
                        End While
                        ' Closed before the next challan's count query runs.
                        mySqlDa9.Close()
                    End If
                Next

                ' File number 2 is closed once, after every challan and its deductees have been
                ' written.
                FileClose(2)

                MsgBox("e-TDS text File has been created successfully " & vbNewLine & " Please confirm FVU File with the same name that is .FVU File created on same path where you have saved the file." & vbNewLine & _
               "If FVU File is created successfully you can submitt this file with CD along with the hard copy of Form No. 27A to NSDL", MsgBoxStyle.Information)

            End If  ''OpenSaveDialog(txtDeductorName.Text, "27" & Me.cboQuarter.Text) = False
        Else
            ' A Revised return writes no text and only settles the challan file path. File.Exists
            ' checks the same dated .csi name used above. If none exists the user is asked, and
            ' answering No leaves strCINFilePath as it was.
            If cboReturnType.Text = "Revised" Then

                If File.Exists(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Format(Date.Now, "ddMMyy") & ".csi") Then
                    strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Format(Date.Now, "ddMMyy") & ".csi"
                Else
                    If MsgBox("Do you want to give the Challan File of Challan Details of the Quarter downloaded from NSDL website. It is used for the Verification of challan details given in return and as per the NSDL records. (Mandatory)", MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                        ' ImportChallanFile is called only on a Yes answer.
                        ImportChallanFile()

                    End If
                End If
            End If
        End If

        ' Replace removes every case-sensitive occurrence of .txt, then error.txt is appended, so
        ' R1.txt becomes R1error.txt. A path holding .TXT keeps it, with the suffix still
        ' appended.
        strErrorDirPath = Replace(strErrorDirPath, ".txt", "", 1, , CompareMethod.Binary) & "error.txt"
        ' The output path swaps .txt for .fvu, and the error log swaps that .fvu for .err, so
        ' R1.txt gives R1.fvu and R1.err. The .err path has to be built after the output path is
        ' rewritten, because it starts from the rewritten value.
        strOutFilePath = Replace(strOutFilePath, ".txt", ".fvu", 1, , CompareMethod.Binary)
        strErrorLogFile = Replace(strOutFilePath, ".fvu", ".err", 1, , CompareMethod.Binary)
        ' Called with the output directory before any earlier output is removed.
        CopyNSDLCertificate(strOutDirPath)

        ' An .err file left from an earlier run is deleted before the validator starts.
        If strErrorLogFile <> "" Then
            If File.Exists(strErrorLogFile) Then
                My.Computer.FileSystem.DeleteFile(strErrorLogFile)
            End If
        End If

        ' The 27A file name joins the TAN, the quarter and the compact year formed from the first
        ' four and last two characters of lblFY, so TAN T and quarter Q3 give 27A_T_27Q_Q3_
        ' followed by that year and .pdf. str27APath is joined without a separator, so it must end
        ' with one.
        Dim str27AFilePath As String = "27A_" & frmAssesseeIndex.txtTAN.Text & "_27Q_" & Me.cboQuarter.Text & "_" & Strings.Left(Me.lblFY.Text, 4) & Strings.Right(Me.lblFY.Text, 2) & ".pdf"

        ' A 27A PDF of the same name is removed before validation.
        If File.Exists(str27APath & str27AFilePath) Then
            My.Computer.FileSystem.DeleteFile(str27APath & str27AFilePath)
        End If

        ' The whole path is upper-cased so the extension matches whatever case strOutFilePath
        ' used. The rest of the path changes case too, which file lookups on Windows ignore.
        Dim strFVUZipFilepath As String = strOutFilePath.ToUpper.Replace(".FVU", ".zip")
        If File.Exists(strFVUZipFilepath) Then
            My.Computer.FileSystem.DeleteFile(strFVUZipFilepath)
        End If

        Dim strCmdProgPath As String

        ' Both launchers pass the same arguments in the same order: input, error path, output, 0,
        ' version, 0 and the challan file. A Revised return adds the consolidated 27Q file as the
        ' last argument.
        If blnUseJarFile = True Then
            ' The jar is opened through the shell, so it runs through whatever program handles
            ' .jar files, with the argument list in Arguments.
            strCmdProgPath = Application.StartupPath & "\FVU Current\" & "TDS_FVU_STANDALONE" & strFVUVersion & ".jar"
            Dim strCmdTextFVU As String
            If cboReturnType.Text = "Revised" Then
                ' This method never assigns strInFilePath or strConsolidateFilePath27Q; they are
                ' read with the values the rest of the form left in them.
                strCmdTextFVU = """" & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ """ & strConsolidateFilePath27Q & """ "
            Else
                strCmdTextFVU = """" & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ "
            End If

            ' The modal message box comes first, so the validator starts only after the user
            ' closes it.
            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbNewLine & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", MsgBoxStyle.Information)

            Dim JavaSetup As New Process
            With JavaSetup
                .StartInfo.UseShellExecute = True
                .StartInfo.Arguments = strCmdTextFVU
                .StartInfo.FileName = strCmdProgPath
                .Start()
            End With
        Else
            ' For the exe, the program path is part of the command text itself, because Shell
            ' takes a single command line.
            strCmdProgPath = Application.StartupPath & "\FVU Current\" & "TPFVU" & strFVUVersion & ".exe"
            Dim strCmdTextFVU As String
            If cboReturnType.Text = "Revised" Then
                ' The program path leads, followed by the same arguments as the jar launch.
                strCmdTextFVU = """" & strCmdProgPath & """ """ & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ """ & strConsolidateFilePath27Q & """ "
            Else
                strCmdTextFVU = """" & strCmdProgPath & """ """ & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ "
            End If

            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbNewLine & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", MsgBoxStyle.Information)
            ' Shell returns without waiting for the validator, as Process.Start does above, so
            ' this method ends while validation may still be running.
            Shell(strCmdTextFVU, vbNormalFocus)
        End If

        ' The counter is reset before timerChallan is enabled; the handlers of both timers carry
        ' on the work after this method returns.
        lnChallanCheckingCounter = 1
        timerChallan.Enabled = True

        timFVUZip.Enabled = True


    End Sub

End Class
