' Builds a caret-delimited e-TDS text return for the non-salary form 140 and then starts the
' external FVU validator on it. For an Original return it first settles the challan verification
' (.csi) file. It then writes one FH file header and one BH batch header built from the deductor
' and responsible-person fields. After that, each non-empty row of the challan grid gets a CD
' challan record followed by DD deductee records read from the tax-year transaction table, with
' one running line number shared by all records. For a Revised return no text is written; only the
' .csi file is located or imported. Both return types then derive the .fvu, .err and error paths,
' delete stale outputs, launch the validator without waiting and enable two timers.
Imports System.IO
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Microsoft.Win32
Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every record with PrintLine to file number 2, so that file must already be open
    ''' before the first PrintLine. Both SQL Server and MySQL are handled: blnIsMySql picks the
    ''' reader type and the identifier quoting. Form-level paths such as strInFilePath,
    ''' strOutFilePath, strErrorDirPath and strCINFilePath are read and rewritten here.
    ''' </summary>
    Private Sub GenerateETDSReturn()
        Dim lnLoop As Long
        Dim lnRowCount As Long
        Dim strMessage As String
        Dim strText As String
        Dim strTotalTDS As Double
        Dim lnRow As Integer
        Dim lnTagChallan As Long
        Dim strfilename As String
        Dim ThisZipFileName As String
        Dim BatchProcessPath As String
        Dim strFVUFlag As String
        Dim strSQL As String
        Dim strReadChallanFile As String
        Dim strGenChallanFile As String
        Dim lnResultRowCount As Long
        Dim lnChallanSerialNo As Long
        ' Only an Original return produces the text file. A Revised return skips straight to
        ' locating the challan file and running the validator.
        If cboReturnType.Text = "Original" Then

            ' A False result from the dialog ends the method before anything is written, so no
            ' validator run and no timers follow.
            If Not OpenSaveDialog(txtDeductorName.Text, "140" & cboQuarter.Text, frmAssesseeIndex.txtTAN.Text) Then
                Exit Sub
            End If
            ' Every failure from here until the file is closed goes to the Catch below, which
            ' closes file 2 and rethrows. On failure the success message and the validator launch
            ' are therefore skipped.
            Try
            ' For Central or State Government deductors, the challan verification file is needed
            ' only when at least one challan row has column 11 blank or starting with "C". Every
            ' other deductor type always needs it.
            If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then
                Dim blnChallanCBExport As Boolean
                Dim lnloopCBChallan As Integer
                blnChallanCBExport = False
                ' Stops at the first qualifying row. If no row qualifies, strCINFilePath keeps
                ' whatever value it had before this method ran.
                For lnloopCBChallan = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                    If sprChallan_Sheet1.Cells(lnloopCBChallan, 11).Text.Trim = "" Then
                        blnChallanCBExport = True
                        Exit For
                    Else
                        ' This is reached only for non-blank text, so taking the first character
                        ' cannot fail on an empty string. Text that starts with a space is the one
                        ' exception.
                        If sprChallan_Sheet1.Cells(lnloopCBChallan, 11).Text.Substring(0, 1) = "C" Then
                            blnChallanCBExport = True
                            Exit For
                        End If
                    End If
                Next
                If blnChallanCBExport Then
                    ' Dir returns an empty string when the file is absent. The expected name is
                    ' the output folder, then the TAN, then today's date as six ddMMyy digits,
                    ' then .csi. A file already made today is reused instead of importing again.
                    If Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & DateTime.Now.ToString("ddMMyy") & ".csi") <> "" Then
                        strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & DateTime.Now.ToString("ddMMyy") & ".csi"
                    Else
                        ImportChallanFile()
                    End If
                End If
            Else
                ' Non-government deductors take the same reuse-or-import path, with no check of
                ' the challan rows.
                If Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & DateTime.Now.ToString("ddMMyy") & ".csi") <> "" Then
                    strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & DateTime.Now.ToString("ddMMyy") & ".csi"
                Else
                    ImportChallanFile()
                End If
            End If


            ' Runs only after the challan file path is settled, because it receives that path.
            Call CheckTANName(strCINFilePath, True)
            ' The numbering starts at 1 for the FH record and 2 for the BH record. It then rises
            ' by one for each CD and DD line across all challans, so every PrintLine below is
            ' followed by an increment.
            lnLineNumber = 1
            'File Header
            strMessage = ""
            'Line no
            strMessage = strMessage & lnLineNumber & "^"
            'record Type
            strMessage = strMessage & "FH^"
            'Form Type 
            strMessage = strMessage & "NS1^"
            'batch type
            strMessage = strMessage & "R^"
            'Creation Date DD-MM-YYYY
            strMessage = strMessage & Date.Now.ToString("ddMMyyyy") & "^"
            'quarter
            strMessage = strMessage & Val(cboQuarter.Text.Substring(1)) & "^"
            'Statement Type
            strMessage = strMessage & "D^"
            'Tan of deductor
            strMessage = strMessage & frmAssesseeIndex.txtTAN.Text & "^"
            'Modification no
            strMessage = strMessage & "1^"
            'Generator information
            strMessage = strMessage & Application.ProductName.ToString & "^^^^^^^^"

            ' The FH record is complete here. The trailing run of empty fields after the product
            ' name pads the record to its field count.
            PrintLine(2, strMessage)
            'Formwise Summary detail
            strMessage = ""
            ' The batch header takes the next line number after the file header.
            lnLineNumber = lnLineNumber + 1
            'Line no
            strMessage = strMessage & lnLineNumber & "^"
            'record Type
            strMessage = strMessage & "BH^"
            'Form No
            strMessage = strMessage & "1^"
            'Total Record Count
            strMessage = strMessage & sprChallan_Sheet1.NonEmptyRowCount & "^"
            'Form Type 
            strMessage = strMessage & "140^"


            'Tax Deductor Reference Number (TDRN)
            strMessage = strMessage & "^"
            'Tax Collector Reference Number (TCRN)
            strMessage = strMessage & "^"
            'Challan Serial Number
            strMessage = strMessage & "^"


            'Acknowledgement Number
            If txtPreviousAckNo.Text = "" Then
                ' An empty acknowledgement number still emits its separator, so the field
                ' positions after it do not shift.
                strMessage = strMessage & "^"
            Else
                strMessage = strMessage & txtPreviousAckNo.Text & "^"
            End If

            'Total amount paid
            strMessage = strMessage & "^"
            'Total amount paid
            strMessage = strMessage & "^"
            'Deductor's Tax Registration Number
            strMessage = strMessage & "^"
            ' The TAN follows the empty tax-registration field directly.
            strMessage = strMessage & frmAssesseeIndex.txtTAN.Text & "^"

            'Compilation Tool of Third Party
            strMessage = strMessage & "^"
            'CDT PAN
            strMessage = strMessage & txtPAN.Text & "^"
            'Financial Year TO
            strMessage = strMessage & Microsoft.VisualBasic.Right(lblFY.Text, 4) & (Val(Microsoft.VisualBasic.Right(lblFY.Text, 2)) + 1).ToString & "^"
            'Financial Year FROM
            strMessage = strMessage & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "^"
            'Quarter
            strMessage = strMessage & cboQuarter.Text & "^"
            'Name of the Person Responsible for Deduction
            strMessage = strMessage & txtDeductorName.Text.Trim.ToUpper & "^"
            'Branch / Division of the Person Responsible for Deduction
            strMessage = strMessage & Trim(txtBranch.Text) & "^"
            'Address Flat / Door / Block No
            strMessage = strMessage & Trim(txtFlatNo.Text) & "^"
            'Address Name of  Premise / Building / Village
            strMessage = strMessage & Trim(txtPremise.Text) & "^"
            'Address Road / Street / Lane / Post Office
            strMessage = strMessage & Trim(txtRoad.Text) & "^"
            'Address Area / Location
            strMessage = strMessage & Trim(txtArea.Text) & "^"
            'Address Town / City / District
            strMessage = strMessage & Trim(txtCity.Text) & "^"

            'Address State
            strMessage = strMessage & GalreRen_TDS.StateNameToCode(cboState.Text) & "^"
            'Address Pin Code
            strMessage = strMessage & Trim(txtPIN.Text) & "^"
            'Email id of the Person Responsible for Deduction
            strMessage = strMessage & Trim(txtEmail.Text) & "^"
            'STD Code of the Person Responsible for Deduction
            strMessage = strMessage & Trim(txtSTD.Text) & "^"
            'Telephone Number of the Person Responsible for Deduction
            strMessage = strMessage & Trim(txtPhone.Text) & "^"
            'Mobile Number of the Person Responsible for Deduction
            strMessage = strMessage & "^"
            'Type of Deductor 
            strMessage = strMessage & GalreRen_TDS.EncodeDeductorType(cboDeductorType.Text) & "^"
            'Name of the person Authorised to file the TDS/TCS Statement(PRAN)
            strMessage = strMessage & Trim(txtPRName.Text) & "^"
            'Designation of the person Authorised to file the TDS/TCS Statement(PRAN)
            strMessage = strMessage & Trim(txtPRDesignation.Text) & "^"
            'Address Flat / Door / Block No
            strMessage = strMessage & Trim(txtPRFlat.Text) & "^"
            'Address Name of  Premise / Building / Village
            strMessage = strMessage & Trim(txtPRPremise.Text) & "^"
            'Address Road / Street / Lane / Post Office
            strMessage = strMessage & Trim(txtPRRoad.Text) & "^"
            'Address Area / Location
            strMessage = strMessage & Trim(txtPRArea.Text) & "^"
            'Address Town / City / District
            strMessage = strMessage & Trim(txtPRTown.Text) & "^"
            'Address State
            strMessage = strMessage & GalreRen_TDS.StateNameToCode(cboPRState.Text) & "^"
            'Address Pin Code
            strMessage = strMessage & Trim(txtPRPIN.Text) & "^"
            'Email id of the person authorised to file the TDS/TCS statement (PRAN)
            strMessage = strMessage & Trim(txtPREmail.Text) & "^"
            'Address country
            strMessage = strMessage & Trim(txtPRCountry.Text) & "^"
            'STD Code of the Person Authorised to file the TDS/TCS Statement(PRAN)
            strMessage = strMessage & Trim(txtPRSTD.Text) & "^"
            'Telephone Number of the Person Authorised to file the TDS/TCS Statement(PRAN
            strMessage = strMessage & Trim(txtPRPhone.Text) & "^"
            'Mobile Number of the Person Authorised to file the TDS/TCS Statement(PRAN)
            strMessage = strMessage & "^"
            ' Sums column 10 over all non-empty challan rows. Val turns blank cells into 0, so
            ' rows of 500 and 250.5 give 750.5, written below as "750.50".
            strTotalTDS = 0
            For lnRow = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                strTotalTDS = strTotalTDS + Val(sprChallan_Sheet1.Cells(lnRow, 10).Value)
            Next
            'Total total tax deduction
            strMessage = strMessage & FormatNumber(strTotalTDS, 2, TriState.True, TriState.False, TriState.False) & "^"
            'Total total tax deducted at source
            strMessage = strMessage & "^"
            'Total tax deposited by Book Entry in respect of this statement
            strMessage = strMessage & "^"
            'Total number of annexures attached
            strMessage = strMessage & "^"
            'Total number of Form No.27A attached
            strMessage = strMessage & "^"
            'Already filed original Statement
            If txtPreviousAckNo.Text <> "" Then
                ' A previous acknowledgement number is the only thing that marks the statement as
                ' already filed.
                strMessage = strMessage & "Y^"
            Else
                strMessage = strMessage & "N^"
            End If
            'Remarks
            strMessage = strMessage & "^"
            'State
            strText = GalreRen_TDS.EncodeDeductorType(cboDeductorType.Text)
            ' Only the encoded types S, E, H and N carry a state code from EncodeState. All other
            ' types leave the field empty.
            If strText = "S" Or strText = "E" Or strText = "H" Or strText = "N" Then
                strMessage = strMessage & GalreRen_TDS.EncodeState(cboState.Text) & "^"
            Else
                strMessage = strMessage & "^"
            End If
            'Office PR
            strMessage = strMessage & "^"
            'PR PAO Code
            strMessage = strMessage & "^"
            ' Types A, D and G always emit a ministry code. SelectedIndex is zero-based, so the
            ' first entry is passed as 1, and an unselected combo (index -1) is passed as 0.
            If strText = "A" Or strText = "D" Or strText = "G" Then
                strMessage = strMessage & GalreRen_TDS.EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^"
            Else
                ' Types E, H, L and N emit a ministry code only when a ministry has been chosen.
                ' Every other type leaves the field empty.
                If (strText = "E" Or strText = "H" Or strText = "L" Or strText = "N") And cboMinistry.Text <> "" Then
                    strMessage = strMessage & GalreRen_TDS.EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^"
                Else
                    strMessage = strMessage & "^"
                End If

            End If


            ' The free-text ministry is written untrimmed. Trimming is used here only to decide
            ' whether it is blank.
            If Microsoft.VisualBasic.Strings.Trim(txtMinistryOther.Text) <> "" Then
                strMessage = strMessage & txtMinistryOther.Text & "^"
            Else
                strMessage = strMessage & "^"
            End If
            ' The responsible person's PAN is written as typed, without trimming.
            strMessage = strMessage & txtPRPAN.Text & "^"

            'Tax collection Account No
            strMessage = strMessage & "^"
            'Drawing And Disbursing Officer Tan
            strMessage = strMessage & "^"
            'Tax Collector Reference Number
            strMessage = strMessage & "^"
            'Tax Collection Account Number Other Bank account
            strMessage = strMessage & "^"
            'Drawing And Disbursing Officer other Bnk Acc No
            strMessage = strMessage & "^"
            'Tax Collector Reference Number(Others)
            strMessage = strMessage & "^"
            'PAN of Office PR
            strMessage = strMessage & "^"
            'PAO Code Office PR
            strMessage = strMessage & "^"
            ' AIN and GSTIN close the useful part of the BH record. Two empty fields follow.
            strMessage = strMessage & txtAIN.Text & "^"
            strMessage = strMessage & frmAssesseeIndex.txtGSTIN.Text & "^"
            strMessage = strMessage & "^"
            strMessage = strMessage & "^"
            PrintLine(2, strMessage)
            lnLineNumber = lnLineNumber + 1
            strMessage = ""
            lnChallanSerialNo = 0
            ' The transaction table name includes the tax year. It is quoted with square brackets
            ' for SQL Server or backticks for MySQL, so both kinds of server accept the same
            ' queries.
            If Not blnIsMySql Then
                strReadChallanFile = "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
            Else
                strReadChallanFile = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
            End If
            ' Called once, before the per-challan queries start.
            CheckDatabaseConnection()

            ' Each non-empty challan row gives one CD line and then its DD lines, so the output is
            ' grouped by challan in grid order.
            For lnLoop = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1

                ' Column 1 holds the challan's tag. The queries below match it against
                ' TagedChallanID to find this challan's transactions.
                lnTagChallan = Val(sprChallan_Sheet1.Cells(lnLoop, 1).Value)

                ' AssesseeNo and the tag pass through Val, so only numbers reach the SQL. The
                ' return type has its single quotes doubled inside the literal.
                strGenChallanFile = "Select Count(*) as TDSRowCount From " & strReadChallanFile & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' And TagedChallanID = " & lnTagChallan & ""

                If Not blnIsMySql Then
                    Dim rdTdsRowCount As SqlDataReader
                    rdTdsRowCount = GetReader(strGenChallanFile)
                    ' Count(*) returns one row, so the Else path and the null check give 0 only as
                    ' a fallback.
                    If rdTdsRowCount.Read Then
                        lnResultRowCount = Val(IIf(IsDBNull(rdTdsRowCount("TDSRowCount")), 0, rdTdsRowCount("TDSRowCount")))
                    Else
                        lnResultRowCount = 0
                    End If
                    ' The count reader is closed before the next reader for the same challan is
                    ' opened.
                    rdTdsRowCount.Close()
                Else
                    Dim rdTdsRowCountMy As MySqlDataReader
                    rdTdsRowCountMy = GetReaderMysql(strGenChallanFile)
                    If rdTdsRowCountMy.Read Then
                        lnResultRowCount = Val(IIf(IsDBNull(rdTdsRowCountMy("TDSRowCount")), 0, rdTdsRowCountMy("TDSRowCount")))
                    Else
                        lnResultRowCount = 0
                    End If
                    rdTdsRowCountMy.Close()
                End If
                'Line no
                strMessage = ""
                strMessage = strMessage & lnLineNumber & "^"
                'record Type
                strMessage = strMessage & "CD^"
                'Form No
                strMessage = strMessage & "1^"
                'Challan Sr no
                strMessage = strMessage & lnLoop + 1 & "^"
                'No of records linked with challan
                strMessage = strMessage & lnResultRowCount & "^"
                'Matching Statues
                If Val(sprChallan_Sheet1.Cells(lnLoop, 10).Value) > 0 Then
                    strMessage = strMessage & "N^"
                Else
                    strMessage = strMessage & "Y^"
                End If
                'Cheque/DD Number
                strMessage = strMessage & "^"
                'Challan amount per schedule
                strMessage = strMessage & FormatNumber(Val(sprChallan_Sheet1.Cells(lnLoop, 4).Value) + Val(sprChallan_Sheet1.Cells(lnLoop, 5).Value) + Val(sprChallan_Sheet1.Cells(lnLoop, 6).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                'Total Amount Credited
                strMessage = strMessage & FormatNumber(Val(sprChallan_Sheet1.Cells(lnLoop, 7).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                'Interest
                strMessage = strMessage & FormatNumber(Val(sprChallan_Sheet1.Cells(lnLoop, 8).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                'Late Filing Fee Section 234E
                strMessage = strMessage & FormatNumber(Val(sprChallan_Sheet1.Cells(lnLoop, 9).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                'Penalty Section 271H(indicate if part/full)
                strMessage = strMessage & FormatNumber(Val(sprChallan_Sheet1.Cells(lnLoop, 10).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                'Late Filing Indicator
                If sprChallan_Sheet1.Cells(lnLoop, 11).Text.Trim = "" Then
                    strMessage = strMessage & "^"
                Else
                    If sprChallan_Sheet1.Cells(lnLoop, 11).Text.Substring(0, 1) = "B" Then
                        strMessage = strMessage & "B^"
                    Else
                        strMessage = strMessage & "C^"
                    End If
                End If

                'Mode of payment
                strMessage = strMessage & "^"
                'Total Tax deduction
                If sprChallan_Sheet1.Cells(lnLoop, 12).Text.Trim.Length > 0 Then
                    strMessage = strMessage & sprChallan_Sheet1.Cells(lnLoop, 12).Text.Trim & "^"
                Else
                    strMessage = strMessage & "^"
                End If

                'Reason for delayed payment
                strMessage = strMessage & "^"
                'Certificate Number
                If sprChallan_Sheet1.Cells(lnLoop, 13).Text.Trim = "" Then
                    strMessage = strMessage & "^"
                Else
                    strMessage = strMessage & sprChallan_Sheet1.Cells(lnLoop, 13).Text & "^"
                End If
                'Deduction Date
                strMessage = strMessage & "^"
                ' Only text that IsDate accepts is reformatted to ddMMyyyy. Anything else leaves
                ' the field empty.
                If IsDate(sprChallan_Sheet1.Cells(lnLoop, 14).Text) Then
                    strMessage = strMessage & CDate(sprChallan_Sheet1.Cells(lnLoop, 14).Text).ToString("ddMMyyyy") & "^"
                Else
                    strMessage = strMessage & "^"
                End If
                'Deduction relates to which quarter
                strMessage = strMessage & "^"
                'Total amount of Tax Deducted
                strSQL = "SELECT SUM(TDS) AS IncomeTax,SUM(TotalTDS) AS TDSDeposited  From " & strReadChallanFile & " WHERE AssesseeNo = " & Val(lblAssesseeNo.Text) & " AND TagedChallanID = " & lnTagChallan & " And ReturnType = '" & Replace(cboReturnType.Text, "'", "''") & "' ;"
                If Not blnIsMySql Then
                    Dim rdCurrentTax As SqlDataReader

                    rdCurrentTax = GetReader(strSQL)
                    ' The TDSDeposited sum fills two consecutive fields, and IncomeTax is not
                    ' read.
                    If rdCurrentTax.Read Then
                        strMessage = strMessage & FormatNumber(IIf(IsDBNull(rdCurrentTax("TDSDeposited")), 0, rdCurrentTax("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strMessage = strMessage & FormatNumber(IIf(IsDBNull(rdCurrentTax("TDSDeposited")), 0, rdCurrentTax("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                    Else
                        strMessage = strMessage & "0.00^"
                        strMessage = strMessage & "0.00^"
                    End If
                    rdCurrentTax.Close()
                Else
                    Dim rdCurrentTaxMy As MySqlDataReader

                    rdCurrentTaxMy = GetReaderMysql(strSQL)
                    If rdCurrentTaxMy.Read Then
                        strMessage = strMessage & FormatNumber(IIf(IsDBNull(rdCurrentTaxMy("TDSDeposited")), 0, rdCurrentTaxMy("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strMessage = strMessage & FormatNumber(IIf(IsDBNull(rdCurrentTaxMy("TDSDeposited")), 0, rdCurrentTaxMy("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                    Else
                        strMessage = strMessage & "0.00^"
                        strMessage = strMessage & "0.00^"
                    End If
                    rdCurrentTaxMy.Close()
                End If
                'Total amount of Tax deposited
                'Interest
                'Total amount of Interest
                'Late Filing Fee (section 234E)
                If sprChallan_Sheet1.Cells(lnLoop, 15).Text.Trim = "" Then
                    strMessage = strMessage & "^"
                Else
                    strMessage = strMessage & sprChallan_Sheet1.Cells(lnLoop, 15).Text.Substring(0, 3) & "^"
                End If
                'Late Filing Fee Deposited
                strMessage = strMessage & FormatNumber(Val(sprChallan_Sheet1.Cells(lnLoop, 16).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                'Total Late Filing Fee Deposited
                strMessage = strMessage & FormatNumber(Val(sprChallan_Sheet1.Cells(lnLoop, 17).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                'Penalty Section 271H(indicate if part/full)
                'Penalty Deposited
                'Total Penalty Deposited
                strMessage = strMessage & "^^^^"
                ' The CD record must be written before its DD records, and the line number
                ' advances so the first DD continues the sequence.
                PrintLine(2, strMessage)
                lnLineNumber = lnLineNumber + 1
                strMessage = ""

                ' Ordering by ID keeps deductee numbering in stored order. lnRowCount restarts at
                ' 1 for each challan, so deductee numbers are per challan.
                strGenChallanFile = "Select * From " & strReadChallanFile & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' And TagedChallanID=" & lnTagChallan & " Order by ID"
                lnRowCount = 1

                If Not blnIsMySql Then
                    Dim rdChallan As SqlDataReader

                    rdChallan = GetReader(strGenChallanFile)
                    ' The Finally block closes the reader even when a row fails, before the outer
                    ' Catch closes the file.
                    Try

                    Do While rdChallan.Read

                        strMessage = ""
                        'Line no
                        strMessage = strMessage & lnLineNumber & "^"
                        'record Type
                        strMessage = strMessage & "DD^"
                        'Form No
                        strMessage = strMessage & "1^"

                        'Deductee Row Number
                        strMessage = strMessage & lnRowCount & "^"
                        'linked challan Id
                        strMessage = strMessage & lnLoop + 1 & "^"
                        'Payment Nature
                        strMessage = strMessage & "O^"
                        'specified Flag
                        strMessage = strMessage & "^"
                        'Deductee Pan
                        strMessage = strMessage & Trim(IIf(IsDBNull(rdChallan("PAN")), "", rdChallan("PAN"))) & "^"
                        'Name of received/payment
                        strMessage = strMessage & Trim(IIf(IsDBNull(rdChallan("DeducteeName")), "", rdChallan("DeducteeName"))) & "^"
                        'Name of received/payment
                        strMessage = strMessage & "^"
                        'Aadhaar Reference no
                        strMessage = strMessage & "^"
                        'Residential Status
                        strMessage = strMessage & "^"
                        strMessage = strMessage & "^"

                        'Amount Paid / Credited
                        'Tax Rate
                        strMessage = strMessage & "^"
                        'Deduction Date
                        'Certificate Number
                        'Section Under which payment made
                        If IIf(IsDBNull(rdChallan("ReturnSecCode")), "", rdChallan("ReturnSecCode")).ToString.Trim <> "" Then
                            strMessage = strMessage & Microsoft.VisualBasic.Right(IIf(IsDBNull(rdChallan("ReturnSecCode")), "", rdChallan("ReturnSecCode")).ToString.Trim, 4) & "^"
                        Else
                            strMessage = strMessage & "^"
                        End If
                        'Dividend Amount
                        'Total amount of tax deducted
                        strMessage = strMessage & "^"
                        'Tax deducted at the time of deduction
                        'Reason for Lower Deduction
                        'Remarks
                        'Is Higher rate applied
                        strMessage = strMessage & "^"
                        'TDS Flag
                        strMessage = strMessage & IIf(IsDBNull(rdChallan("TDSYesNo")), "", rdChallan("TDSYesNo")).ToString & "^"
                        ' A null or unparseable payment date leaves the field empty instead of
                        ' raising an error.
                        If IsDate(IIf(IsDBNull(rdChallan("PaymentDate")), "", rdChallan("PaymentDate"))) Then
                            strMessage = strMessage & CDate(IIf(IsDBNull(rdChallan("PaymentDate")), "", rdChallan("PaymentDate"))).ToString("ddMMyyyy") & "^"
                        Else
                            strMessage = strMessage & "^"
                        End If

                        'Amount Paid/credited
                        strMessage = strMessage & FormatNumber(Val(IIf(IsDBNull(rdChallan("AmountPaid")), 0, rdChallan("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        'Service tax
                        strMessage = strMessage & "^"
                        'Higher deduction on non filer / Non deduction arising from Sec 206AB
                        If IIf(IsDBNull(rdChallan("TDSSection")), "", rdChallan("TDSSection")).ToString.StartsWith("1065") Then
                            If Val(IIf(IsDBNull(rdChallan("AmtSec194N")), 0, rdChallan("AmtSec194N"))) > 0 Then
                                ' Here the column is read directly without the null check. This is
                                ' reached only after Val of the null-checked value was positive.
                                strMessage = strMessage & Format(Val(rdChallan("AmtSec194N").ToString), "0.00").ToString & "^"
                                strMessage = strMessage & "^"
                            Else
                                strMessage = strMessage & "0.00^"
                                strMessage = strMessage & "^"
                            End If
                        Else
                            If IIf(IsDBNull(rdChallan("TDSSection")), "", rdChallan("TDSSection")).ToString.StartsWith("1064") Then
                                If Val(IIf(IsDBNull(rdChallan("AmtSec194NF20L")), 0, rdChallan("AmtSec194NF20L"))) > 0 Then
                                    strMessage = strMessage & "^"
                                    strMessage = strMessage & Format(Val(rdChallan("AmtSec194NF20L").ToString), "0.00").ToString & "^"
                                Else
                                    strMessage = strMessage & "^"
                                    strMessage = strMessage & "0.00^"
                                End If
                            Else
                                strMessage = strMessage & "^"
                                strMessage = strMessage & "^"
                            End If
                        End If

                        ' The same TotalTDS figure fills two adjacent fields.
                        strMessage = strMessage & FormatNumber(Val(IIf(IsDBNull(rdChallan("TotalTDS")), 0, rdChallan("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"

                        strMessage = strMessage & FormatNumber(Val(IIf(IsDBNull(rdChallan("TotalTDS")), 0, rdChallan("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        'Tax Component
                        'Sub Total
                        strMessage = strMessage & "^"
                        If IsDate(IIf(IsDBNull(rdChallan("DeductionDate")), "", rdChallan("DeductionDate"))) Then
                            strMessage = strMessage & CDate(IIf(IsDBNull(rdChallan("DeductionDate")), "", rdChallan("DeductionDate"))).ToString("ddMMyyyy") & "^"
                        Else
                            strMessage = strMessage & "^"
                        End If

                        ' 'Tax Rate
                        ' 'Certificate Number
                        If Val(IIf(IsDBNull(rdChallan("AmountPaid")), 0, rdChallan("AmountPaid"))) > 0 Then
                            strMessage = strMessage & FormatNumber(Val(IIf(IsDBNull(rdChallan("TotalTDS")), 0, rdChallan("TotalTDS"))) / Val(IIf(IsDBNull(rdChallan("AmountPaid")), 0, rdChallan("AmountPaid"))) * 100, 4, TriState.True, TriState.False, TriState.False) & "^"
                        Else
                            strMessage = strMessage & FormatNumber(Math.Round(Val(IIf(IsDBNull(rdChallan("Rate")), 0, rdChallan("Rate"))), 4), 4, TriState.False, TriState.False, TriState.False) & "^"
                        End If
                        'Not Specified
                        'Not Deducted
                        strMessage = strMessage & "^^"
                        'unique transaction Reference no
                        strMessage = strMessage & IIf(IsDBNull(rdChallan("UIDNo")), "", rdChallan("UIDNo")).ToString.Trim & "^"
                        'Reason for not deduction
                        If IIf(IsDBNull(rdChallan("ReasonForDeduction")), "", rdChallan("ReasonForDeduction")).ToString.Trim = "" Then
                            strMessage = strMessage & "^"
                        Else
                            strMessage = strMessage & IIf(IsDBNull(rdChallan("ReasonForDeduction")), "", rdChallan("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^"
                        End If

                        strMessage = strMessage & IIf(IsDBNull(rdChallan("CertNo")), "", rdChallan("CertNo")).ToString.Trim & "^"
                        'Certificate Number
                        strMessage = strMessage & "^"
                        'Lower Deduction Rate
                        strMessage = strMessage & "^"
                        'Shortfall reason code
                        strMessage = strMessage & "^"
                        'Concessional Rate
                        strMessage = strMessage & "^"
                        'Reason for Lower Deduction 
                        strMessage = strMessage & "^"
                        'Total TCS Deposited
                        strMessage = strMessage & "^"
                        'Non Filer
                        strMessage = strMessage & "^"
                        'UIDNumber
                        strMessage = strMessage & "^"
                        'Rate Key
                        strMessage = strMessage & "^"
                        strMessage = strMessage & "^"
                        strMessage = strMessage & "^"

                        ' Each deductee line advances both the shared line number and the
                        ' per-challan deductee number.
                        PrintLine(2, strMessage)
                        lnLineNumber = lnLineNumber + 1
                        lnRowCount = lnRowCount + 1
                    Loop
                    Finally
                    rdChallan.Close()
                    End Try
                Else
                    Dim rdChallanMy As MySqlDataReader

                    rdChallanMy = GetReaderMysql(strGenChallanFile)
                    Try

                    ' This MySQL loop writes the same field layout as the SQL Server loop above.
                    ' Only some empty fields are appended as combined separator runs.
                    Do While rdChallanMy.Read
                        strMessage = ""
                        'Line no
                        strMessage = strMessage & lnLineNumber & "^"
                        'record Type
                        strMessage = strMessage & "DD^"
                        'Form No
                        strMessage = strMessage & "1^"

                        'Deductee Row Number
                        strMessage = strMessage & lnRowCount & "^"
                        'linked challan Id
                        strMessage = strMessage & lnLoop + 1 & "^"
                        'Payment Nature
                        strMessage = strMessage & "O^"
                        'specified Flag
                        strMessage = strMessage & "^"
                        'Deductee Pan
                        strMessage = strMessage & Trim(IIf(IsDBNull(rdChallanMy("PAN")), "", rdChallanMy("PAN"))) & "^"
                        'Name of received/payment
                        strMessage = strMessage & Trim(IIf(IsDBNull(rdChallanMy("DeducteeName")), "", rdChallanMy("DeducteeName"))) & "^"
                        'Name of received/payment
                        strMessage = strMessage & "^"
                        'Aadhaar Reference no
                        strMessage = strMessage & "^"
                        'Residential Status
                        strMessage = strMessage & "^^^"
                        'Section Under which payment made
                        If IIf(IsDBNull(rdChallanMy("ReturnSecCode")), "", rdChallanMy("ReturnSecCode")).ToString.Trim <> "" Then
                            ' In this branch the section field takes the last four characters of
                            ' ReturnSecCode.
                            strMessage = strMessage & Microsoft.VisualBasic.Right(IIf(IsDBNull(rdChallanMy("ReturnSecCode")), "", rdChallanMy("ReturnSecCode")).ToString.Trim, 4) & "^"
                        Else
                            strMessage = strMessage & "^"
                        End If
                        ' Two empty fields between the section code and the TDS flag, matching the
                        ' SQL Server layout.
                        strMessage = strMessage & "^^"
                        'TDS Flag
                        strMessage = strMessage & IIf(IsDBNull(rdChallanMy("TDSYesNo")), "", rdChallanMy("TDSYesNo")).ToString & "^"
                        'AMount Paid
                        If IsDate(IIf(IsDBNull(rdChallanMy("PaymentDate")), "", rdChallanMy("PaymentDate"))) Then
                            strMessage = strMessage & CDate(IIf(IsDBNull(rdChallanMy("PaymentDate")), "", rdChallanMy("PaymentDate"))).ToString("ddMMyyyy") & "^"
                        Else
                            strMessage = strMessage & "^"
                        End If
                        strMessage = strMessage & FormatNumber(Val(IIf(IsDBNull(rdChallanMy("AmountPaid")), 0, rdChallanMy("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        'Service Tax
                        strMessage = strMessage & "^"
                        'Higher deduction on non filer / Non deduction arising from Sec 206AB
                        If IIf(IsDBNull(rdChallanMy("TDSSection")), "", rdChallanMy("TDSSection")).ToString.StartsWith("1065") Then
                            If Val(IIf(IsDBNull(rdChallanMy("AmtSec194N")), 0, rdChallanMy("AmtSec194N"))) > 0 Then
                                strMessage = strMessage & Format(Val(rdChallanMy("AmtSec194N").ToString), "0.00").ToString & "^"
                                strMessage = strMessage & "^"
                            Else
                                strMessage = strMessage & "0.00^"
                                strMessage = strMessage & "^"
                            End If
                        ElseIf IIf(IsDBNull(rdChallanMy("TDSSection")), "", rdChallanMy("TDSSection")).ToString.StartsWith("1064") Then
                            If Val(IIf(IsDBNull(rdChallanMy("AmtSec194NF20L")), 0, rdChallanMy("AmtSec194NF20L"))) > 0 Then
                                strMessage = strMessage & "^"
                                strMessage = strMessage & Format(Val(rdChallanMy("AmtSec194NF20L").ToString), "0.00").ToString & "^"
                            Else
                                strMessage = strMessage & "^"
                                strMessage = strMessage & "0.00^"
                            End If
                        Else
                            strMessage = strMessage & "^^"
                        End If
                        strMessage = strMessage & FormatNumber(Val(IIf(IsDBNull(rdChallanMy("TotalTDS")), 0, rdChallanMy("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strMessage = strMessage & FormatNumber(Val(IIf(IsDBNull(rdChallanMy("TotalTDS")), 0, rdChallanMy("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        'Tax Component
                        'Sub Total
                        strMessage = strMessage & "^"
                        If IsDate(IIf(IsDBNull(rdChallanMy("DeductionDate")), "", rdChallanMy("DeductionDate"))) Then
                            strMessage = strMessage & CDate(IIf(IsDBNull(rdChallanMy("DeductionDate")), "", rdChallanMy("DeductionDate"))).ToString("ddMMyyyy") & "^"
                        Else
                            strMessage = strMessage & "^"
                        End If

                        ' 'Tax Rate
                        ' 'Certificate Number
                        If Val(IIf(IsDBNull(rdChallanMy("AmountPaid")), 0, rdChallanMy("AmountPaid"))) > 0 Then
                            strMessage = strMessage & FormatNumber(Val(IIf(IsDBNull(rdChallanMy("TotalTDS")), 0, rdChallanMy("TotalTDS"))) / Val(IIf(IsDBNull(rdChallanMy("AmountPaid")), 0, rdChallanMy("AmountPaid"))) * 100, 4, TriState.True, TriState.False, TriState.False) & "^"
                        Else
                            strMessage = strMessage & FormatNumber(Math.Round(Val(IIf(IsDBNull(rdChallanMy("Rate")), 0, rdChallanMy("Rate"))), 4), 4, TriState.False, TriState.False, TriState.False) & "^"
                        End If
                        'Not Specified
                        'Not Deducted
                        strMessage = strMessage & "^^"
                        'unique transaction Reference no
                        strMessage = strMessage & IIf(IsDBNull(rdChallanMy("UIDNo")), "", rdChallanMy("UIDNo")).ToString.Trim & "^"
                        'Reason for not deduction
                        If IIf(IsDBNull(rdChallanMy("ReasonForDeduction")), "", rdChallanMy("ReasonForDeduction")).ToString.Trim = "" Then
                            strMessage = strMessage & "^"
                        Else
                            strMessage = strMessage & IIf(IsDBNull(rdChallanMy("ReasonForDeduction")), "", rdChallanMy("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^"
                        End If

                        strMessage = strMessage & IIf(IsDBNull(rdChallanMy("CertNo")), "", rdChallanMy("CertNo")).ToString.Trim & "^"
                        'Certificate Number
                        strMessage = strMessage & "^"
                        'Lower Deduction Rate
                        strMessage = strMessage & "^"
                        'Shortfall reason code
                        strMessage = strMessage & "^"
                        'Concessional Rate
                        strMessage = strMessage & "^"
                        'Reason for Lower Deduction 
                        strMessage = strMessage & "^"
                        'Total TCS Deposited
                        strMessage = strMessage & "^"
                        'Non Filer
                        strMessage = strMessage & "^"
                        'UIDNumber
                        strMessage = strMessage & "^"
                        'Rate Key
                        strMessage = strMessage & "^"
                        strMessage = strMessage & "^"
                        strMessage = strMessage & "^"
                        ' Each MySQL deductee line also advances both counters.
                        PrintLine(2, strMessage)
                        lnLineNumber = lnLineNumber + 1
                        lnRowCount = lnRowCount + 1
                    Loop
                    Finally
                    rdChallanMy.Close()
                    End Try
                End If
            Next
            ' Closing file 2 here ends the text file before the validator reads it.
            FileClose(2)
            Catch
                FileClose(2)
                Throw
            End Try

            MsgBox(("e-TDS text File has been created successfully " & vbCrLf & " Please confirm FVU File with the same name that is .FVU File created on same path where you have saved the file." & vbCrLf & "If FVU File is created successfully you can submitt this file with CD along with the hard copy of Form No. 27A to NSDL"), MsgBoxStyle.Information)

        ElseIf cboReturnType.Text = "Revised" Then

            ' File.Exists checks the same dated .csi name as the Original branch. If the user
            ' declines the prompt, strCINFilePath keeps its previous value.
            If File.Exists(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & DateTime.Now.ToString("ddMMyy") & ".csi") Then
                strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & DateTime.Now.ToString("ddMMyy") & ".csi"
            Else
                If MsgBox("Do you want to give the Challan File of Challan Details of the Quarter downloaded from NSDL website. It is used for the Verification of challan details given in return and as per the NSDL records. (Mandatory)", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ImportChallanFile()
                End If
            End If
        End If

        ' Removes every ".txt" from the error path and appends "error.txt" to what remains.
        strErrorDirPath = Replace(strErrorDirPath, ".txt", "", 1, -1)
        strErrorDirPath = strErrorDirPath & "error.txt"
        ' The output path goes from .txt to .fvu, and the error log takes the same name with .err.
        ' For example, R.txt becomes R.fvu and R.err.
        strOutFilePath = Replace(strOutFilePath, ".txt", ".fvu")
        strErrorLogFile = Replace(strOutFilePath, ".fvu", ".err")
        Call CopyNSDLCertificate(strOutDirPath)

        ' Any .err file from an earlier run is removed, so one present after validation can only
        ' come from this run.
        If strErrorLogFile <> "" Then
            If File.Exists(strErrorLogFile) Then
                My.Computer.FileSystem.DeleteFile(strErrorLogFile)
            End If
        End If


        '***************************************************27AFile
        strfilename = frmAssesseeIndex.txtTAN.Text & "_140_" & cboQuarter.Text & "_" & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & ".pdf"

        ' An existing PDF of that name in str27APath is deleted before validation.
        If File.Exists(str27APath & strfilename) Then
            My.Computer.FileSystem.DeleteFile(str27APath & strfilename)
        End If
        '*********************************************************
        ThisZipFileName = strOutFilePath.ToUpper.Replace(".FVU", ".zip")
        If File.Exists(ThisZipFileName) Then
            My.Computer.FileSystem.DeleteFile(ThisZipFileName)
        End If
        '***************************************************
        If blnUseJarFile Then
            BatchProcessPath = Application.StartupPath & "\FVU Current26\TDS_FVU_STANDALONE" & strFVUVersion & ".jar"
            If cboReturnType.Text = "Revised" Then
                ' Arguments in order are input, error, output, "0", version, "0" and challan file,
                ' each quoted. Revised returns add the consolidated file path as one more
                ' argument.
                strFVUFlag = """" & strInFilePath & """ """ & strErrorDirPath & """ """ _
                & strOutFilePath & """ """ & "0" & """ """ & strFVUVersion & """ """ & "0" & """ """ & strCINFilePath & """ """ & strConsolidateFilePath26Q & """ "
            Else
                strFVUFlag = """" & strInFilePath & """ """ & strErrorDirPath & """ """ _
                & strOutFilePath & """ """ & "0" & """ """ & strFVUVersion & """ """ & "0" & """ """ & strCINFilePath & """ "
            End If

            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbCrLf & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", MsgBoxStyle.Information)

            Dim p As New Process
            With p
                ' Shell execution lets Windows open the jar through its file association, so the
                ' jar path itself is the program started.
                .StartInfo.UseShellExecute = True
                .StartInfo.Arguments = strFVUFlag
                .StartInfo.FileName = BatchProcessPath
                .Start()
            End With
        Else
            BatchProcessPath = Application.StartupPath & "\FVU Current26\TPFVU" & strFVUVersion & ".exe"
            If cboReturnType.Text = "Revised" Then
                ' For Shell the executable path is the first quoted token, followed by the same
                ' arguments as the jar call.
                strFVUFlag = """" & BatchProcessPath & """ """ & strInFilePath & """ """ & strErrorDirPath & """ """ _
                & strOutFilePath & """ """ & "0" & """ """ & strFVUVersion & """ """ & "0" & """ """ & strCINFilePath & """ """ & strConsolidateFilePath26Q & """ "
            Else
                strFVUFlag = """" & BatchProcessPath & """ """ & strInFilePath & """ """ & strErrorDirPath & """ """ _
                & strOutFilePath & """ """ & "0" & """ """ & strFVUVersion & """ """ & "0" & """ """ & strCINFilePath & """ "
            End If

            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbCrLf & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", MsgBoxStyle.Information)

            ' Wait is False, so the method continues at once while the validator is still running.
            Shell(strFVUFlag, AppWinStyle.NormalFocus, False)
        End If

        '***************************************************
        lnChallanCheckingCounter = 1
        timerChallan.Enabled = True
        timFVUZip.Enabled = True
    End Sub


End Class
