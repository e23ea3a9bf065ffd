' Writes a quarterly e-TDS return text file for non-resident deductees under form 144, then passes
' it to an external file validation utility. For an Original return, the one method first locates
' or imports the challan file. It then writes a caret-delimited file header and a batch header
' built from the form's deductor fields. After that, for each challan row of the grid, it writes
' one challan record followed by one record per stored deduction tagged to that challan. Line
' numbers come from the shared counter lnLineNumber, and records go to file number 2, which must
' already be open when writing starts and is closed after the last challan. For any return type it
' then derives the validator's error, output and log paths, deletes stale outputs, launches the
' validator without waiting, and enables two timers.
#Region "Imports"

Imports System.IO
Imports AldeTix.CRFunctions
Imports AldeTix.EtdsCommonFunctions
Imports AldeTix.frmMainForm
Imports AldeTix.GalreRen_TDS
Imports AldeTix.ValidateInputs

#End Region

Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

#Region "Generate e-TDS File KL"
    ''' <summary>
    ''' Both return types share the tail of this method. Only Original writes a text file, while
    ''' Revised only settles strCINFilePath before validation. Return type text that is neither
    ''' Original nor Revised skips straight to the path derivation and validator launch.
    ''' </summary>
    Private Sub GenerateETDSReturn()
        If Me.cboReturnType.Text = "Original" Then
            ' The file name prefix joins the form number with the quarter text, for example 144Q3
            ' for quarter Q3. When the dialog returns False, the method exits before any record,
            ' path or validator step runs.
            If OpenSaveDialog(txtDeductorName.Text, "144" & cboQuarter.Text, frmAssesseeIndex.txtTAN.Text) = False Then
                Exit Sub
            End If

            ' Government deductors need the challan file only when at least one challan row has a
            ' blank mode in column 11 or a mode starting with C. Rows whose mode starts with
            ' anything else, such as B, do not call for it. Every other deductor type always goes
            ' through the lookup in the Else branch.
            If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then
                Dim blnCIN As Boolean = False
                ' The scan stops at the first row that calls for the challan file, so later rows
                ' are not examined.
                For r = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                    If sprChallan_Sheet1.Cells(r, 11).Text.Trim = "" Then
                        blnCIN = True
                        Exit For
                    ElseIf sprChallan_Sheet1.Cells(r, 11).Text.Substring(0, 1) = "C" Then
                        blnCIN = True
                        Exit For
                    End If
                Next

                ' When blnCIN stays False, strCINFilePath keeps whatever value it already had, and
                ' that value is still passed to CheckTANName and to the validator.
                If blnCIN = True Then
                    ' The challan file is looked for under strOutDirPath as the TAN plus today's
                    ' date as ddMMyy plus .csi. Because of this, only a file saved on the current
                    ' day is reused; otherwise the import is run instead.
                    If Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi") <> "" Then
                        strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
                    Else
                        ImportChallanFile()
                    End If
                End If
            Else
                ' This is the same lookup as in the government branch, applied unconditionally for
                ' all other deductor types.
                If Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi") <> "" Then
                    strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
                Else
                    ImportChallanFile()
                End If
            End If

            ''-----CheckTAN Name instring with Assessee Name----
            CheckTANName(strCINFilePath, True)

            ' The counter restarts at 1, and each record takes the current value before it is
            ' advanced, so numbers run without gaps. With two challans holding two deductions and
            ' one deduction, the records are numbered FH 1, BH 2, CD 3, DD 4, DD 5, CD 6, DD 7.
            lnLineNumber = 1
            Dim strOutput As String

            ''----File Header-----""
            strOutput = ""
            ' Every field, including the last, is followed by a caret, so an empty field is
            ' written as a lone caret and field positions are fixed by counting carets. Adding or
            ' removing a line in any record shifts every later field of that record.
            strOutput = strOutput & lnLineNumber & "^"
            strOutput = strOutput & "FH" & "^"
            strOutput = strOutput & "NS1" & "^"
            strOutput = strOutput & "R" & "^"
            ' The creation date is taken from the system clock in ddMMyyyy form.
            strOutput = strOutput & Date.Now.ToString("ddMMyyyy") & "^"
            ' The quarter number is the text after the first character, so Q3 gives 3; Val returns
            ' 0 if that text is not numeric.
            strOutput = strOutput & Val(cboQuarter.Text.Substring(1)) & "^"
            strOutput = strOutput & "D" & "^"
            strOutput = strOutput & frmAssesseeIndex.txtTAN.Text & "^"

            strOutput = strOutput & "1" & "^"
            ' This field holds the product name of the running application.
            strOutput = strOutput & Application.ProductName.ToString & "^"
            ' These trailing empty fields keep the header at its full field count.
            strOutput = strOutput & "^"
            strOutput = strOutput & "^"
            strOutput = strOutput & "^"
            strOutput = strOutput & "^"
            strOutput = strOutput & "^"
            strOutput = strOutput & "^"
            strOutput = strOutput & "^"

            ' PrintLine appends a line break after the record, so each record occupies exactly one
            ' line.
            PrintLine(2, strOutput)

            ''----BH-----""
            strOutput = ""
            lnLineNumber = lnLineNumber + 1
            strOutput = strOutput & lnLineNumber & "^"
            strOutput = strOutput & "BH" & "^"
            ' The batch number is fixed at 1 because only one batch is written.
            strOutput = strOutput & "1" & "^"
            ' The challan count uses the same NonEmptyRowCount as the challan loop below, so it
            ' matches the number of CD records written.
            strOutput = strOutput & sprChallan_Sheet1.NonEmptyRowCount & "^"

            strOutput = strOutput & "144" & "^"
            ' Three empty fields precede the optional previous acknowledgement number.
            strOutput = strOutput & "" & "^"
            strOutput = strOutput & "" & "^"
            strOutput = strOutput & "" & "^"
            ' The previous acknowledgement number is optional; when it is blank, a lone caret
            ' keeps its position.
            If txtPreviousAckNo.Text <> "" Then
                strOutput = strOutput & txtPreviousAckNo.Text & "^"
            Else
                strOutput = strOutput & "^"
            End If
            strOutput = strOutput & "^"
            strOutput = strOutput & "^"
            strOutput = strOutput & "^"
            ' The TAN is repeated here from the assessee index form.
            strOutput = strOutput & frmAssesseeIndex.txtTAN.Text & "^"
            strOutput = strOutput & "^"
            strOutput = strOutput & txtPAN.Text & "^"
            ' Two year fields are cut from lblFY. The first joins the last four characters with
            ' the last two digits plus one; the second joins the first four characters with the
            ' last two digits. For a label of the form YYYY-ZZNN they become ZZNN followed by
            ' NN+1, and YYYY followed by NN.
            strOutput = strOutput & Strings.Right(lblFY.Text, 4) & (Val(Strings.Right(lblFY.Text, 2)) + 1).ToString & "^"
            strOutput = strOutput & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & "^"
            strOutput = strOutput & cboQuarter.Text & "^"
            ' The deductor name is trimmed and upper-cased, while the address fields after it are
            ' only trimmed.
            strOutput = strOutput & txtDeductorName.Text.Trim.ToUpper & "^"
            strOutput = strOutput & Trim(txtBranch.Text) & "^"
            strOutput = strOutput & Trim(txtFlatNo.Text) & "^"
            strOutput = strOutput & Trim(txtPremise.Text) & "^"
            strOutput = strOutput & Trim(txtRoad.Text) & "^"
            strOutput = strOutput & Trim(txtArea.Text) & "^"
            strOutput = strOutput & Trim(txtCity.Text) & "^"
            ' StateNameToCode turns the chosen state name into the code written in the file; the
            ' responsible person's state further down goes through the same conversion.
            strOutput = strOutput & StateNameToCode(cboState.Text) & "^"
            strOutput = strOutput & Trim(txtPIN.Text) & "^"
            strOutput = strOutput & Trim(txtEmail.Text) & "^"
            strOutput = strOutput & Trim(txtSTD.Text) & "^"
            strOutput = strOutput & Trim(txtPhone.Text) & "^"
            strOutput = strOutput & "^"
            ' The deductor type code written here is computed again below and decides the state
            ' and ministry fields.
            strOutput = strOutput & EncodeDeductorType(cboDeductorType.Text) & "^"
            strOutput = strOutput & Trim(txtPRName.Text) & "^"
            strOutput = strOutput & Trim(txtPRDesignation.Text) & "^"
            strOutput = strOutput & Trim(txtPRFlat.Text) & "^"
            strOutput = strOutput & Trim(txtPRPremise.Text) & "^"
            strOutput = strOutput & Trim(txtPRRoad.Text) & "^"
            strOutput = strOutput & Trim(txtPRArea.Text) & "^"
            strOutput = strOutput & Trim(txtPRTown.Text) & "^"
            strOutput = strOutput & StateNameToCode(cboPRState.Text) & "^"
            strOutput = strOutput & Trim(txtPRPIN.Text) & "^"
            strOutput = strOutput & Trim(txtPREmail.Text) & "^"
            strOutput = strOutput & Trim(txtPRCountry.Text) & "^"
            strOutput = strOutput & Trim(txtPRSTD.Text) & "^"
            strOutput = strOutput & Trim(txtPRPhone.Text) & "^"
            strOutput = strOutput & "^" '//Data Processing Mode
            ' The total tax deposited sums column 10, the per-challan total also written in each
            ' CD record, over all challan rows. Val turns empty or non-numeric cells into 0.
            Dim lnTaxDeposited As Double = 0
            For i = 0 To Me.sprChallan_Sheet1.NonEmptyRowCount - 1
                lnTaxDeposited = lnTaxDeposited + Val(sprChallan_Sheet1.Cells(i, 10).Value)
            Next
            ' FormatNumber uses two decimals, a leading zero, no parentheses and no digit
            ' grouping, so 12345.5 becomes 12345.50 and 0.5 becomes 0.50.
            strOutput = strOutput & FormatNumber(lnTaxDeposited, 2, TriState.True, TriState.False, TriState.False) & "^" ''Total Tax Deposited
            strOutput = strOutput & "^" '// Total Interest Paid
            strOutput = strOutput & "^" '// Total Fees Paid
            strOutput = strOutput & "^" '// Total Others Paid
            strOutput = strOutput & "^" '// Total Amount
            ' This Y/N flag mirrors whether a previous acknowledgement number was entered.
            If txtPreviousAckNo.Text <> "" Then
                strOutput = strOutput & "Y" & "^"
            Else
                strOutput = strOutput & "N" & "^"
            End If
            strOutput = strOutput & "^" '// fl2 not applicable
            Dim strCode As String = EncodeDeductorType(cboDeductorType.Text)
            ' The state code is written only for deductor codes S, E, H and N; all other codes
            ' leave the field empty.
            If strCode = "S" Or strCode = "E" Or strCode = "H" Or strCode = "N" Then
                strOutput = strOutput & EncodeState(cboState.Text) & "^"
            Else
                strOutput = strOutput & "^"
            End If
            strOutput = strOutput & "^"
            strOutput = strOutput & "^"
            ' For codes A, D and G the ministry is always written, using the combo's 1-based
            ' position, so an unselected combo passes 0 to EncodeMinistryName. For E, H, L and N
            ' it is written only when a ministry is chosen. Every other code leaves the field
            ' empty.
            If strCode = "A" Or strCode = "D" Or strCode = "G" Then
                strOutput = strOutput & EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^"
            Else
                If (strCode = "E" Or strCode = "H" Or strCode = "L" Or strCode = "N") And (cboMinistry.Text <> "") Then
                    strOutput = strOutput & EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^"
                Else
                    strOutput = strOutput & "^"
                End If
            End If

            ' The free-text ministry name is written as typed, untrimmed, whenever it contains any
            ' non-space character.
            If Trim(txtMinistryOther.Text) <> "" Then
                strOutput = strOutput & txtMinistryOther.Text & "^"
            Else
                strOutput = strOutput & "^"
            End If
            ' This field holds the responsible person's PAN as typed.
            strOutput = strOutput & txtPRPAN.Text & "^"
            strOutput = strOutput & "^" '//PAN Status Code                 
            strOutput = strOutput & "^" '// Rank Name  
            strOutput = strOutput & "^" '// Major Head Name 
            strOutput = strOutput & "^" '//old Tan available PAN available
            strOutput = strOutput & "^" '//old PAN available
            strOutput = strOutput & "^" '//Name available
            strOutput = strOutput & "^" '//Filing Mode
            strOutput = strOutput & "^" '//Change of Address Flag
            ' The AIN and GSTIN are written exactly as typed.
            strOutput = strOutput & txtAIN.Text & "^"
            strOutput = strOutput & frmAssesseeIndex.txtGSTIN.Text & "^"
            strOutput = strOutput & "^" '// AO Approval No. Part A, Part B, Part C
            strOutput = strOutput & "^" '// Approval Mode        
            ' The batch header is complete here, so it is written before any challan record.
            PrintLine(2, strOutput)

            ''-----CD-----""
            lnLineNumber = lnLineNumber + 1
            strOutput = ""
            ' Every pass of the loop sets lnTDSRowCount from the count query, using 0 when no row
            ' comes back.
            Dim lnTDSRowCount As Long = 0
            Dim strSQL As String
            Dim strTDS27Q As String
            Dim lnChallanID As Long
            Dim lnChallanLoopCounter As Long
            Dim lnTDSLoopCounter As Long

            ' The transaction table name carries the tax year as a suffix. It is quoted for the
            ' active database: brackets for SQL Server, backticks for MySQL. Every query below
            ' uses this name.
            If blnIsMySql = False Then
                strTDS27Q = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
            Else
                strTDS27Q = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
            End If

            ' The connection is checked once before the challan loop, and every reader opened
            ' below depends on it.
            Call CheckDatabaseConnection()

            ' There is one pass per challan row. The row index plus one becomes the challan serial
            ' shared by the CD record and its DD records.
            For lnChallanLoopCounter = 0 To Me.sprChallan_Sheet1.NonEmptyRowCount - 1

                ' Column 1 holds the challan ID that links stored deductions through
                ' TagedChallanID; Val gives 0 for a blank cell.
                lnChallanID = Val(sprChallan_Sheet1.Cells(lnChallanLoopCounter, 1).Value)

                ' This counts the deductions tagged to this challan for this assessee and return
                ' type. The count fills the CD record's deductee-count field.
                strSQL = "Select Count(*) as TDSRowCount From " & strTDS27Q & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' And TagedChallanID = " & lnChallanID & ""

                ' The SQL Server and MySQL branches here and below are identical apart from the
                ' reader type. Any field change in one must be copied to the other.
                If blnIsMySql = False Then
                    ''-------InstantiateIn the DataReader-----""
                    Dim MyDataReader As SqlClient.SqlDataReader
                    MyDataReader = GetReader(strSQL)

                    If MyDataReader.Read Then
                        ' A NULL count is read as 0.
                        lnTDSRowCount = Val(IIf(IsDBNull(MyDataReader.Item("TDSRowCount")), 0, MyDataReader.Item("TDSRowCount")))
                    Else
                        lnTDSRowCount = 0
                    End If
                    ' Each reader is closed before the next query on this challan opens another.
                    MyDataReader.Close()
                Else
                    ''-------InstantiateIn the DataReader-----""
                    Dim MyDataReader As MySql.Data.MySqlClient.MySqlDataReader
                    MyDataReader = GetReaderMysql(strSQL)

                    If MyDataReader.Read Then
                        lnTDSRowCount = Val(IIf(IsDBNull(MyDataReader.Item("TDSRowCount")), 0, MyDataReader.Item("TDSRowCount")))
                    Else
                        lnTDSRowCount = 0
                    End If
                    MyDataReader.Close()
                End If


                strOutput = ""
                strOutput = strOutput & lnLineNumber & "^"
                strOutput = strOutput & "CD" & "^"
                strOutput = strOutput & "1" & "^"
                ' The challan serial starts at 1 and matches the value written into each DD record
                ' of this challan.
                strOutput = strOutput & (lnChallanLoopCounter + 1) & "^"
                strOutput = strOutput & lnTDSRowCount & "^"

                ' The nil-challan flag is Y when the column 10 total is zero or less, and N when
                ' it is positive. The amounts that follow are the sum of columns 4, 5 and 6 as
                ' tax, then columns 7, 8, 9 and 10 each on their own. All are formatted like the
                ' header total.
                If Val(sprChallan_Sheet1.Cells(lnChallanLoopCounter, 10).Value) > 0 Then
                    strOutput = strOutput & "N" & "^"
                Else
                    strOutput = strOutput & "Y" & "^"
                End If

                'cooperative
                strOutput = strOutput & "" & "^"
                'other than Co-Op Bank Tax Deposited
                strOutput = strOutput & FormatNumber(Val(Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 4).Value) + Val(Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 5).Value) + Val(Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 6).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                'Total Interest Paid
                strOutput = strOutput & FormatNumber(Val(Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 7).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                'Total Fees Paid
                strOutput = strOutput & FormatNumber(Val(Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 8).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                'Total Others Paid
                strOutput = strOutput & FormatNumber(Val(Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 9).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                'Total Amount
                strOutput = strOutput & FormatNumber(Val(Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 10).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                'Check Details Mode
                If Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 11).Text.Trim = "" Then
                    ' A blank mode column gives an empty field.
                    strOutput = strOutput & "^"
                Else
                    ' The mode is written as B when column 11 starts with B, and as C for any
                    ' other first character.
                    If Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 11).Text.Substring(0, 1) = "B" Then
                        strOutput = strOutput & "B" & "^"
                    Else
                        strOutput = strOutput & "C" & "^"
                    End If
                End If
                'Challan Sr No
                strOutput = strOutput & "^"
                'Challan Bank Name
                If Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 12).Text.Trim.Length > 0 Then
                    ' The bank name in column 12, and the cheque or draft number in column 13
                    ' below, are written trimmed and left empty when blank.
                    strOutput = strOutput & Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 12).Text.Trim & "^"
                Else
                    strOutput = strOutput & "^"
                End If
                'Challan Branch Name
                strOutput = strOutput & "^"
                'Challan Dd/CheckNo
                If Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 13).Text.Trim.Length > 0 Then
                    strOutput = strOutput & Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 13).Text.Trim & "^"
                Else
                    strOutput = strOutput & "^"
                End If
                'Challan Dd/CheckDate
                strOutput = strOutput & "^"

                ' Column 14 is written as ddMMyyyy only if it parses as a date; otherwise the
                ' field is empty.
                If IsDate(Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 14).Text) Then
                    strOutput = strOutput & CDate(Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 14).Text).ToString("ddMMyyyy") & "^"
                Else
                    strOutput = strOutput & "^"
                End If

                ''tax collection centre number
                strOutput = strOutput & "^"

                ' This sums the stored deductions for this challan. The TDSDeposited sum fills
                ' both of the following amount fields, and a NULL sum, as with no matching rows,
                ' becomes 0.00.
                strSQL = "SELECT SUM(TDS) AS IncomeTax, SUM(TotalTDS) AS TDSDeposited  From " & strTDS27Q & " WHERE AssesseeNo = " & lblAssesseeNo.Text & " AND TagedChallanID = " & lnChallanID & " And ReturnType = '" & cboReturnType.Text & "' ;"

                If blnIsMySql = False Then
                    ''-------InstantiateIn the DataReader-----""
                    Dim MyDataReader As SqlClient.SqlDataReader
                    MyDataReader = GetReader(strSQL)

                    If MyDataReader.Read Then
                        strOutput = strOutput & FormatNumber(IIf(IsDBNull(MyDataReader.Item("TDSDeposited")), 0, MyDataReader.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strOutput = strOutput & FormatNumber(IIf(IsDBNull(MyDataReader.Item("TDSDeposited")), 0, MyDataReader.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                    Else
                        ' If the query returns no row at all, both fields are written as 0.00.
                        strOutput = strOutput & "0.00" & "^"
                        strOutput = strOutput & "0.00" & "^"
                    End If
                    MyDataReader.Close()
                Else

                    ''-------InstantiateIn the DataReader-----""
                    Dim MyDataReader As MySql.Data.MySqlClient.MySqlDataReader
                    MyDataReader = GetReaderMysql(strSQL)

                    If MyDataReader.Read Then
                        strOutput = strOutput & FormatNumber(IIf(IsDBNull(MyDataReader.Item("TDSDeposited")), 0, MyDataReader.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strOutput = strOutput & FormatNumber(IIf(IsDBNull(MyDataReader.Item("TDSDeposited")), 0, MyDataReader.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                    Else
                        strOutput = strOutput & "0.00" & "^"
                        strOutput = strOutput & "0.00" & "^"
                    End If
                    MyDataReader.Close()
                End If


                'Major Head Code
                If Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 15).Text.Trim = "" Then
                    strOutput = strOutput & "^"
                Else
                    ' The first three characters of column 15 are written as the major head code.
                    strOutput = strOutput & Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 15).Text.Substring(0, 3) & "^"
                End If

                'Interest
                strOutput = strOutput & FormatNumber(Val(Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 7).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                'Others
                strOutput = strOutput & FormatNumber(Val(Me.sprChallan_Sheet1.Cells(lnChallanLoopCounter, 7).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                ''Late Filing Fee
                strOutput = strOutput & "^"
                ''Penalty under section
                strOutput = strOutput & "^"
                ''Total Fees Paid
                strOutput = strOutput & "^"
                ''Other Head
                strOutput = strOutput & "^"

                ' The challan record is written before its deductee records, so each group of DD
                ' lines follows its own CD line.
                PrintLine(2, strOutput)

                ''----DD-----""

                lnLineNumber = lnLineNumber + 1
                strOutput = ""
                ' Deductions are read in ID order, which fixes the order of DD serials within the
                ' challan.
                strSQL = "Select * From " & strTDS27Q & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TagedChallanID=" & lnChallanID & " Order by ID"
                ' The deductee serial restarts at 1 for every challan.
                lnTDSLoopCounter = 1

                If blnIsMySql = False Then
                    ''-------InstantiateIn the DataReader-----""
                    Dim MyDataReader As SqlClient.SqlDataReader
                    MyDataReader = GetReader(strSQL)

                    'While the data has been read from the database:
                    Do While MyDataReader.Read
                        ' The record begins with the line number, DD, batch 1, the deductee serial
                        ' and the challan serial, followed by the deductee fields.
                        strOutput = ""
                        strOutput = strOutput & lnLineNumber & "^"
                        strOutput = strOutput & "DD" & "^"
                        strOutput = strOutput & "1" & "^"
                        strOutput = strOutput & lnTDSLoopCounter & "^"
                        strOutput = strOutput & (lnChallanLoopCounter + 1) & "^"
                        strOutput = strOutput & "O" & "^" '' Option for Transfer Voucher OT Booking, Tranfers Voucher Number / AIN (TVAN)
                        strOutput = strOutput & "^" '' Transfers Voucher Number / AIN (TVAN)
                        ' Text columns go through IIf with IsDBNull, so a NULL becomes an empty
                        ' string before Trim or ToString.
                        strOutput = strOutput & Trim(IIf(IsDBNull(MyDataReader.Item("PAN")), "", MyDataReader.Item("PAN"))) & "^"
                        strOutput = strOutput & Trim(IIf(IsDBNull(MyDataReader.Item("DeducteeName")), "", MyDataReader.Item("DeducteeName"))) & "^"
                        strOutput = strOutput & "^" '' FL2 not applicable
                        strOutput = strOutput & "^" '' Country Name
                        strOutput = strOutput & IIf(IsDBNull(MyDataReader.Item("DeducteeCode")), "", MyDataReader.Item("DeducteeCode")).ToString & "^"
                        strOutput = strOutput & "^" '' State Code
                        ' Only the first character of the stored opt-out value is written.
                        strOutput = strOutput & Strings.Left(Trim(IIf(IsDBNull(MyDataReader.Item("TaxOptOut115BAC")), "", MyDataReader.Item("TaxOptOut115BAC"))), 1) & "^"
                        ' The section code is trimmed and cut to its first four characters.
                        If IIf(IsDBNull(MyDataReader.Item("ReturnSecCode")), "", MyDataReader.Item("ReturnSecCode")).ToString.Trim <> "" Then
                            strOutput = strOutput & Strings.Left(IIf(IsDBNull(MyDataReader.Item("ReturnSecCode")), "", MyDataReader.Item("ReturnSecCode")).ToString.Trim, 4) & "^"
                        Else
                            strOutput = strOutput & "^"
                        End If
                        If IIf(IsDBNull(MyDataReader.Item("NatureOfRemittance")), "", MyDataReader.Item("NatureOfRemittance")).ToString.Trim <> "" Then
                            ' The nature of remittance keeps the text before the first hyphen, so
                            ' a stored 16-OTHER writes 16. Text without a hyphen is written whole.
                            strOutput = strOutput & IIf(IsDBNull(MyDataReader.Item("NatureOfRemittance")), "", MyDataReader.Item("NatureOfRemittance").ToString.Split("-")(0)) & "^"
                        Else
                            strOutput = strOutput & "^"
                        End If
                        If IIf(IsDBNull(MyDataReader.Item("Country")), "", MyDataReader.Item("Country")).ToString.Trim <> "" Then
                            ' The country keeps the piece after the first hyphen, so 12-XYZ writes
                            ' XYZ and A-B-C writes B.
                            strOutput = strOutput & IIf(IsDBNull(MyDataReader.Item("Country")), "", MyDataReader.Item("Country").ToString.Split("-")(1)) & "^"
                        Else
                            strOutput = strOutput & "^"
                        End If
                        strOutput = strOutput & Trim(IIf(IsDBNull(MyDataReader.Item("TDSYesNo")), "", MyDataReader.Item("TDSYesNo"))) & "^"
                        ' The payment date is formatted ddMMyyyy when it parses. A NULL becomes an
                        ' empty string, which is not a date, so the field is left empty.
                        If IsDate(IIf(IsDBNull(MyDataReader.Item("PaymentDate")), "", MyDataReader.Item("PaymentDate"))) Then
                            strOutput = strOutput & CDate(IIf(IsDBNull(MyDataReader.Item("PaymentDate")), "", MyDataReader.Item("PaymentDate"))).ToString("ddMMyyyy") & "^"
                        Else
                            strOutput = strOutput & "^"
                        End If
                        ' The amount paid is written with two decimals; NULL or non-numeric values
                        ' become 0.00.
                        strOutput = strOutput & FormatNumber(Val(IIf(IsDBNull(MyDataReader.Item("AmountPaid")), 0, MyDataReader.Item("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        ' Only the first character of the grossing-up value is written.
                        strOutput = strOutput & Strings.Left(Trim(IIf(IsDBNull(MyDataReader.Item("GrossingUp")), "", MyDataReader.Item("GrossingUp"))), 1) & "^"
                        ' Each section-specific amount is written only when TDSSection starts with
                        ' its prefix. A NULL section converts to an empty string, which matches
                        ' neither prefix. Format with 0.00 gives two decimals without grouping,
                        ' and Val of an empty value gives 0.00.
                        If MyDataReader("TDSSection").ToString.StartsWith("1064") Then
                            strOutput = strOutput & Format(Val(MyDataReader("AmtSec194N").ToString), "0.00").ToString & "^" ''Amount-173-174-5(1) (Section 194N)
                        Else
                            strOutput = strOutput & "^" ''Amount-173-174-5(1) (Section 194N)
                        End If
                        If MyDataReader("TDSSection").ToString.StartsWith("1065") Then
                            strOutput = strOutput & Format(Val(MyDataReader("AmtSec194NF20L").ToString), "0.00").ToString & "^" ''Amount-202-203-1(f) (Section 194N)
                        Else
                            strOutput = strOutput & "^" ''Amount-202-203-1(f) (Section 194N)
                        End If
                        ' TotalTDS fills two consecutive amount fields.
                        strOutput = strOutput & FormatNumber(Val(IIf(IsDBNull(MyDataReader.Item("TotalTDS")), 0, MyDataReader.Item("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strOutput = strOutput & FormatNumber(Val(IIf(IsDBNull(MyDataReader.Item("TotalTDS")), 0, MyDataReader.Item("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strOutput = strOutput & "^" ''Category of Deductee -not applicable
                        ' The deduction date is left empty when TotalTDS is zero or less;
                        ' otherwise it is written only if it parses as a date.
                        If Val(IIf(IsDBNull(MyDataReader.Item("TotalTDS")), 0, MyDataReader.Item("TotalTDS"))) <= 0 Then
                            strOutput = strOutput & "^" ''Date on which tax deducted**
                        Else
                            If IsDate(IIf(IsDBNull(MyDataReader.Item("DeductionDate")), "", MyDataReader.Item("DeductionDate"))) Then
                                strOutput = strOutput & CDate(IIf(IsDBNull(MyDataReader.Item("DeductionDate")), "", MyDataReader.Item("DeductionDate"))).ToString("ddMMyyyy") & "^" ''Date on which tax deducted**
                            Else
                                strOutput = strOutput & "^" ''Date on which tax deducted**
                            End If
                        End If
                        ' When the amount paid is positive, the rate is derived as TotalTDS /
                        ' AmountPaid × 100 to four decimals, so 1500 on 10000 gives 15.0000. The
                        ' check also avoids dividing by zero.
                        If Val(IIf(IsDBNull(MyDataReader.Item("AmountPaid")), 0, MyDataReader.Item("AmountPaid"))) > 0 Then
                            strOutput = strOutput & FormatNumber(Val(IIf(IsDBNull(MyDataReader.Item("TotalTDS")), 0, MyDataReader.Item("TotalTDS"))) / Val(IIf(IsDBNull(MyDataReader.Item("AmountPaid")), 0, MyDataReader.Item("AmountPaid"))) * 100, 4, TriState.True, TriState.False, TriState.False) & "^" ''Rate at which tax has been deducted
                        Else
                            ' The fallback uses the stored Rate rounded to four places, with the
                            ' leading zero omitted, so 0.5 is written as .5000, unlike the
                            ' computed rate.
                            strOutput = strOutput & FormatNumber(Math.Round(Val(IIf(IsDBNull(MyDataReader.Item("Rate")), 0, MyDataReader.Item("Rate"))), 4), 4, TriState.False, TriState.False, TriState.False) & "^" ''Rate at which tax has been deducted
                        End If
                        strOutput = strOutput & "^" ''Rate as per
                        ' Only the upper-cased first character of RateAsPer is written.
                        strOutput = strOutput & Strings.Left(IIf(IsDBNull(MyDataReader.Item("RateAsPer")), "", MyDataReader.Item("RateAsPer")).ToString, 1).ToUpper & "^" ''Rate as per
                        strOutput = strOutput & IIf(IsDBNull(MyDataReader.Item("AckNo15CA")), "", MyDataReader.Item("AckNo15CA")).ToString & "^" ''Acknowledgement Number of 15CA
                        ' The reason for deduction is reduced to its first character after
                        ' trimming, and is left empty when blank.
                        If IIf(IsDBNull(MyDataReader.Item("ReasonForDeduction")), "", MyDataReader.Item("ReasonForDeduction")).ToString.Trim = "" Then
                            strOutput = strOutput & "^"
                        Else
                            strOutput = strOutput & IIf(IsDBNull(MyDataReader.Item("ReasonForDeduction")), "", MyDataReader.Item("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^"
                        End If
                        strOutput = strOutput & IIf(IsDBNull(MyDataReader.Item("CertNo")), "", MyDataReader.Item("CertNo")).ToString.Trim & "^"
                        strOutput = strOutput & "^"
                        strOutput = strOutput & "^"
                        strOutput = strOutput & "^"
                        ' The address and e-mail are trimmed and upper-cased.
                        strOutput = strOutput & Trim(IIf(IsDBNull(MyDataReader.Item("Address")), "", MyDataReader.Item("Address"))).ToUpper & "^"
                        strOutput = strOutput & Trim(IIf(IsDBNull(MyDataReader.Item("EmailID")), "", MyDataReader.Item("EmailID"))).ToUpper & "^"
                        If Not IsDBNull(MyDataReader.Item("ContactNo").ToString) Then
                            ' The contact number goes into the telephone field, and the mobile
                            ' field stays empty.
                            strOutput = strOutput & Trim(IIf(IsDBNull(MyDataReader.Item("ContactNo")), "", MyDataReader.Item("ContactNo"))) & "^"
                            strOutput = strOutput & "^" ''Mobile No
                        Else
                            strOutput = strOutput & "^" ''Telephone No
                            strOutput = strOutput & "^" ''Mobile No
                        End If
                        ' The TIN is upper-cased, and the three foreign-address fields that follow
                        ' are left empty.
                        strOutput = strOutput & Trim(IIf(IsDBNull(MyDataReader.Item("TIN")), "", MyDataReader.Item("TIN"))).ToUpper & "^" ''TIN
                        strOutput = strOutput & "^" ''Address in foreign county line1
                        strOutput = strOutput & "^" ''Address in foreign county line2
                        strOutput = strOutput & "^" ''Address in foreign county line3

                        ' The line number and deductee serial are advanced after the record text
                        ' is built, so the next record gets the next numbers.
                        lnLineNumber = lnLineNumber + 1
                        lnTDSLoopCounter = lnTDSLoopCounter + 1
                        PrintLine(2, strOutput)
                    Loop

                    ' The reader is closed once all rows are written, before the next challan's
                    ' count query runs.
                    MyDataReader.Close()
                Else

                    ''-------InstantiateIn the DataReader-----""
                    Dim MyDataReader As MySql.Data.MySqlClient.MySqlDataReader
                    MyDataReader = GetReaderMysql(strSQL)

                    'While the data has been read from the database:
                    Do While MyDataReader.Read
                        ' This mirrors the SQL Server loop above field by field, with the same
                        ' line-number and serial handling; keep the two loops identical.
                        strOutput = ""
                        strOutput = strOutput & lnLineNumber & "^"
                        strOutput = strOutput & "DD" & "^"
                        strOutput = strOutput & "1" & "^"
                        strOutput = strOutput & lnTDSLoopCounter & "^"
                        strOutput = strOutput & (lnChallanLoopCounter + 1) & "^"
                        strOutput = strOutput & "O" & "^" '' Option for Transfer Voucher OT Booking, Tranfers Voucher Number / AIN (TVAN)
                        strOutput = strOutput & "^" '' Transfers Voucher Number / AIN (TVAN)
                        strOutput = strOutput & Trim(IIf(IsDBNull(MyDataReader.Item("PAN")), "", MyDataReader.Item("PAN"))) & "^"
                        strOutput = strOutput & Trim(IIf(IsDBNull(MyDataReader.Item("DeducteeName")), "", MyDataReader.Item("DeducteeName"))) & "^"
                        strOutput = strOutput & "^" '' FL2 not applicable
                        strOutput = strOutput & "^" '' Country Name
                        strOutput = strOutput & IIf(IsDBNull(MyDataReader.Item("DeducteeCode")), "", MyDataReader.Item("DeducteeCode")).ToString & "^"
                        strOutput = strOutput & "^" '' State Code
                        strOutput = strOutput & Strings.Left(Trim(IIf(IsDBNull(MyDataReader.Item("TaxOptOut115BAC")), "", MyDataReader.Item("TaxOptOut115BAC"))), 1) & "^"
                        If IIf(IsDBNull(MyDataReader.Item("ReturnSecCode")), "", MyDataReader.Item("ReturnSecCode")).ToString.Trim <> "" Then
                            strOutput = strOutput & Strings.Left(IIf(IsDBNull(MyDataReader.Item("ReturnSecCode")), "", MyDataReader.Item("ReturnSecCode")).ToString.Trim, 4) & "^"
                        Else
                            strOutput = strOutput & "^"
                        End If
                        If IIf(IsDBNull(MyDataReader.Item("NatureOfRemittance")), "", MyDataReader.Item("NatureOfRemittance")).ToString.Trim <> "" Then
                            strOutput = strOutput & IIf(IsDBNull(MyDataReader.Item("NatureOfRemittance")), "", MyDataReader.Item("NatureOfRemittance").ToString.Split("-")(0)) & "^"
                        Else
                            strOutput = strOutput & "^"
                        End If
                        If IIf(IsDBNull(MyDataReader.Item("Country")), "", MyDataReader.Item("Country")).ToString.Trim <> "" Then
                            strOutput = strOutput & IIf(IsDBNull(MyDataReader.Item("Country")), "", MyDataReader.Item("Country").ToString.Split("-")(1)) & "^"
                        Else
                            strOutput = strOutput & "^"
                        End If
                        strOutput = strOutput & Trim(IIf(IsDBNull(MyDataReader.Item("TDSYesNo")), "", MyDataReader.Item("TDSYesNo"))) & "^"
                        If IsDate(IIf(IsDBNull(MyDataReader.Item("PaymentDate")), "", MyDataReader.Item("PaymentDate"))) Then
                            strOutput = strOutput & CDate(IIf(IsDBNull(MyDataReader.Item("PaymentDate")), "", MyDataReader.Item("PaymentDate"))).ToString("ddMMyyyy") & "^"
                        Else
                            strOutput = strOutput & "^"
                        End If
                        strOutput = strOutput & FormatNumber(Val(IIf(IsDBNull(MyDataReader.Item("AmountPaid")), 0, MyDataReader.Item("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strOutput = strOutput & Strings.Left(Trim(IIf(IsDBNull(MyDataReader.Item("GrossingUp")), "", MyDataReader.Item("GrossingUp"))), 1) & "^"
                        If MyDataReader("TDSSection").ToString.StartsWith("1064") Then
                            strOutput = strOutput & Format(Val(MyDataReader("AmtSec194N").ToString), "0.00").ToString & "^" ''Amount-173-174-5(1) (Section 194N)
                        Else
                            strOutput = strOutput & "^" ''Amount-173-174-5(1) (Section 194N)
                        End If
                        If MyDataReader("TDSSection").ToString.StartsWith("1065") Then
                            strOutput = strOutput & Format(Val(MyDataReader("AmtSec194NF20L").ToString), "0.00").ToString & "^" ''Amount-202-203-1(f) (Section 194N)
                        Else
                            strOutput = strOutput & "^" ''Amount-202-203-1(f) (Section 194N)
                        End If
                        strOutput = strOutput & FormatNumber(Val(IIf(IsDBNull(MyDataReader.Item("TotalTDS")), 0, MyDataReader.Item("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strOutput = strOutput & FormatNumber(Val(IIf(IsDBNull(MyDataReader.Item("TotalTDS")), 0, MyDataReader.Item("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strOutput = strOutput & "^" ''Category of Deductee -not applicable
                        If Val(IIf(IsDBNull(MyDataReader.Item("TotalTDS")), 0, MyDataReader.Item("TotalTDS"))) <= 0 Then
                            strOutput = strOutput & "^" ''Date on which tax deducted**
                        Else
                            If IsDate(IIf(IsDBNull(MyDataReader.Item("DeductionDate")), "", MyDataReader.Item("DeductionDate"))) Then
                                strOutput = strOutput & CDate(IIf(IsDBNull(MyDataReader.Item("DeductionDate")), "", MyDataReader.Item("DeductionDate"))).ToString("ddMMyyyy") & "^" ''Date on which tax deducted**
                            Else
                                strOutput = strOutput & "^" ''Date on which tax deducted**
                            End If
                        End If
                        If Val(IIf(IsDBNull(MyDataReader.Item("AmountPaid")), 0, MyDataReader.Item("AmountPaid"))) > 0 Then
                            strOutput = strOutput & FormatNumber(Val(IIf(IsDBNull(MyDataReader.Item("TotalTDS")), 0, MyDataReader.Item("TotalTDS"))) / Val(IIf(IsDBNull(MyDataReader.Item("AmountPaid")), 0, MyDataReader.Item("AmountPaid"))) * 100, 4, TriState.True, TriState.False, TriState.False) & "^" ''Rate at which tax has been deducted
                        Else
                            strOutput = strOutput & FormatNumber(Math.Round(Val(IIf(IsDBNull(MyDataReader.Item("Rate")), 0, MyDataReader.Item("Rate"))), 4), 4, TriState.False, TriState.False, TriState.False) & "^" ''Rate at which tax has been deducted
                        End If
                        strOutput = strOutput & "^" ''Rate as per
                        strOutput = strOutput & Strings.Left(IIf(IsDBNull(MyDataReader.Item("RateAsPer")), "", MyDataReader.Item("RateAsPer")).ToString, 1).ToUpper & "^" ''Rate as per
                        strOutput = strOutput & IIf(IsDBNull(MyDataReader.Item("AckNo15CA")), "", MyDataReader.Item("AckNo15CA")).ToString & "^" ''Acknowledgement Number of 15CA
                        If IIf(IsDBNull(MyDataReader.Item("ReasonForDeduction")), "", MyDataReader.Item("ReasonForDeduction")).ToString.Trim = "" Then
                            strOutput = strOutput & "^"
                        Else
                            strOutput = strOutput & IIf(IsDBNull(MyDataReader.Item("ReasonForDeduction")), "", MyDataReader.Item("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^"
                        End If
                        strOutput = strOutput & IIf(IsDBNull(MyDataReader.Item("CertNo")), "", MyDataReader.Item("CertNo")).ToString.Trim & "^"
                        strOutput = strOutput & "^"
                        strOutput = strOutput & "^"
                        strOutput = strOutput & "^"
                        strOutput = strOutput & Trim(IIf(IsDBNull(MyDataReader.Item("Address")), "", MyDataReader.Item("Address"))).ToUpper & "^"
                        strOutput = strOutput & Trim(IIf(IsDBNull(MyDataReader.Item("EmailID")), "", MyDataReader.Item("EmailID"))).ToUpper & "^"
                        If Not IsDBNull(MyDataReader.Item("ContactNo").ToString) Then
                            strOutput = strOutput & Trim(IIf(IsDBNull(MyDataReader.Item("ContactNo")), "", MyDataReader.Item("ContactNo"))) & "^"
                            strOutput = strOutput & "^" ''Mobile No
                        Else
                            strOutput = strOutput & "^" ''Telephone No
                            strOutput = strOutput & "^" ''Mobile No
                        End If
                        strOutput = strOutput & Trim(IIf(IsDBNull(MyDataReader.Item("TIN")), "", MyDataReader.Item("TIN"))).ToUpper & "^" ''TIN
                        strOutput = strOutput & "^" ''Address in foreign county line1
                        strOutput = strOutput & "^" ''Address in foreign county line2
                        strOutput = strOutput & "^" ''Address in foreign county line3

                        lnLineNumber = lnLineNumber + 1
                        lnTDSLoopCounter = lnTDSLoopCounter + 1
                        ' As in the other branch, the counters are advanced before the write, and
                        ' the line already holds the old values.
                        PrintLine(2, strOutput)
                    Loop

                    MyDataReader.Close()
                End If

            Next

            ' File number 2 is closed only on the Original path, after the last challan's deductee
            ' records.
            FileClose(2)

            MsgBox("e-TDS text File has been created successfully " & vbCrLf &
                       " Please confirm FVU File with the same name that is .FVU File created on same path where you have saved the file." & vbCrLf &
                       "If FVU File is created successfully you can submitt this file with CD along with the hard copy of Form No. 27A to NSDL",
                       MsgBoxStyle.Information)

        ElseIf Me.cboReturnType.Text = "Revised" Then

            ' A Revised return writes no text file here; it only settles strCINFilePath. It reuses
            ' today's .csi file if present, or imports one if the user answers Yes. On No,
            ' strCINFilePath keeps its previous value.
            If File.Exists(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi") = True Then

                strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
            Else

                If MsgBox("Do you want to give the Challan File of Challan Details of the Quarter downloaded from NSDL website." &
                          " It is used for the Verification of challan details given in return and as per the NSDL records. (Mandatory)",
                          MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ImportChallanFile()
                End If

            End If
        End If

        ' Path derivation runs for every return type. All occurrences of .txt are removed with a
        ' case-sensitive binary compare, and error.txt is appended, so ret.txt becomes
        ' reterror.txt.
        strErrorDirPath = Replace(strErrorDirPath, ".txt", "", 1, -1, CompareMethod.Binary) & "error.txt"
        ' The output path changes .txt to .fvu, and the log path is derived from that result as
        ' .err, so these two steps must stay in this order: ret.txt becomes ret.fvu, which becomes
        ' ret.err.
        strOutFilePath = Replace(strOutFilePath, ".txt", ".fvu", 1, -1, CompareMethod.Binary)
        strErrorLogFile = Replace(strOutFilePath, ".fvu", ".err", 1, -1, CompareMethod.Binary)

        ''----21 Jan 2019 -----""
        CopyNSDLCertificate(strOutDirPath)

        ' The earlier .err log, form 27A PDF and zip file are removed before the validator starts.
        ' Any such file present afterwards was therefore produced after this point.
        If strErrorLogFile <> "" Then
            If File.Exists(strErrorLogFile) Then
                My.Computer.FileSystem.DeleteFile(strErrorLogFile)
            End If
        End If

        Dim strFileName27ACT As String
        ' The PDF name joins the TAN, _144_, the quarter text, then the first four and last two
        ' characters of lblFY. Q3 with a label of the form YYYY-ZZNN gives TAN_144_Q3_YYYYNN.pdf.
        ' str27APath is joined without a separator, so it must already end with one.
        strFileName27ACT = frmAssesseeIndex.txtTAN.Text & "_144_" & cboQuarter.Text & "_" & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & ".pdf"

        If File.Exists(str27APath & strFileName27ACT) Then
            My.Computer.FileSystem.DeleteFile(str27APath & strFileName27ACT)
        End If

        Dim strFileName As String

        ' The whole path is upper-cased so the .FVU replacement matches whatever the original
        ' case, while the new extension stays lower-case: ret.fvu becomes RET.zip.
        strFileName = strOutFilePath.ToUpper.Replace(".FVU", ".zip")

        If File.Exists(strFileName) Then
            My.Computer.FileSystem.DeleteFile(strFileName)
        End If

        ' blnUseJarFile chooses between the jar and exe forms of the validator. Both live under
        ' the FVU Current26 folder of the application directory, with strFVUVersion in the file
        ' name.
        If blnUseJarFile = True Then
            Dim strJarAppPath As String = Application.StartupPath & "\FVU Current26\TDS_FVU_STANDALONE" & strFVUVersion & ".jar"

            Dim strArguments As String

            If cboReturnType.Text = "Revised" Then
                ' The arguments are the input file, the error path, the output .fvu, 0, the
                ' version, 0 and the challan file; a Revised return adds the consolidated file
                ' path. Each is wrapped in double quotes so paths with spaces stay single
                ' arguments.
                strArguments = """" & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ """ & strConsolidateFilePath27Q & """ "
            Else
                strArguments = """" & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ "
            End If

            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbCrLf & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", MsgBoxStyle.Information)

            Dim prsstartinfo As New Process

            With prsstartinfo

                ' Shell execute opens the jar through the program associated with .jar files.
                ' Start returns without waiting for validation to finish.
                .StartInfo.UseShellExecute = True

                .StartInfo.Arguments = strArguments

                .StartInfo.FileName = strJarAppPath

                .Start()

            End With

        Else
            Dim strFVUApplicationPath As String

            strFVUApplicationPath = Application.StartupPath & "\FVU Current26\TPFVU" & strFVUVersion & ".exe"
            Dim strArguments As String

            If cboReturnType.Text = "Revised" Then
                ' Here the executable path is the first quoted token of the command line passed to
                ' Shell; the remaining tokens match the jar arguments.
                strArguments = """" & strFVUApplicationPath & """ """ & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ """ & strConsolidateFilePath27Q & """ "
            Else
                strArguments = """" & strFVUApplicationPath & """ """ & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ "
            End If

            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbCrLf & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", MsgBoxStyle.Information)
            ' Shell also returns immediately, so the validator runs while the form stays
            ' responsive.
            Call Shell(strArguments, AppWinStyle.NormalFocus)
        End If

        ' Because both launches return immediately, the follow-up work is left to timerChallan and
        ' timFVUZip. The challan checking counter is reset to 1 before they start.
        lnChallanCheckingCounter = 1
        timerChallan.Enabled = True
        timFVUZip.Enabled = True

    End Sub
#End Region

End Class
