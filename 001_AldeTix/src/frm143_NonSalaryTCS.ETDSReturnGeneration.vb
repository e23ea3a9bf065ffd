Imports System.IO
Imports MySql.Data.MySqlClient
Imports AldeTix.TaxPro_TDS
Imports AldeTix.DataGateway
Imports System.Data.SqlClient
Imports TPITTDSTools
Imports RestSharp
Imports CISPLLicense
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Newtonsoft.Json
Imports System.Web
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Security.Cryptography
Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes the return text only for an Original return, using file number 2. That file is
    ''' written and closed here but never opened here, so it must already be open for output when
    ''' OpenSaveDialog returns True. A Revised return only locates the challan file. Both paths then
    ''' derive the output file names, clear stale results and start the validation utility without
    ''' waiting for it to finish.
    ''' </summary>
    Private Sub GenerateETDSReturn()

        Dim sSQL As String
        Dim strExecArg As String

        If cboReturnType.Text = "Original" Then
            If OpenSaveDialog(txtDeductorName.Text, "143" & cboQuarter.Text, frmAssesseeIndex.txtTAN.Text) = False Then
                Exit Sub
            End If
            ' For central or state government deductors the challan file is needed only when some
            ' challan row has an empty column 11 or one starting with C. The loop stops at the
            ' first such row. All other deductor types always look for the file.
            If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then
                Dim blnFlag As Boolean = False
                Dim I As Integer
                For I = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                    If (sprChallan_Sheet1.Cells(I, 11).Text.Trim = "") Then
                        blnFlag = True
                        Exit For
                    Else
                        If sprChallan_Sheet1.Cells(I, 11).Text.Substring(0, 1) = "C" Then
                            blnFlag = True
                            Exit For
                        End If
                    End If
                Next
                If blnFlag = True Then
                    ' The challan file name is the TAN followed by today's date as ddMMyy and
                    ' .csi. A file imported earlier the same day is reused; otherwise
                    ' ImportChallanFile runs. A file from an earlier day does not match this name.
                    If Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi", vbNormal) <> "" Then
                        strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
                    Else
                        ImportChallanFile()
                    End If
                End If
            Else
                If Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi", vbNormal) <> "" Then
                    strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
                Else
                    ImportChallanFile()
                End If
            End If

            CheckTANName(strCINFilePath, True)
            'We do not have CSI File Check hence CSI File Path is directly checked
            lnLineNumber = 1
            Dim strLinebuf As String = ""

            strLinebuf = strLinebuf & lnLineNumber & "^"

            strLinebuf = strLinebuf & "FH^" 'RecordType = "FH"
            strLinebuf = strLinebuf & "TC1^" 'FormType = "TC1"
            strLinebuf = strLinebuf & "R^" 'StatementType = "R"
            strLinebuf = strLinebuf & Date.Now.ToString("ddMMyyyy") & "^" 'Date

            ' Quarter text such as Q3 yields 3 after the first character is dropped.
            strLinebuf = strLinebuf & Val(cboQuarter.Text.Substring(1)) & "^" 'quarter --returns 1 for Q1 to 4 for Q4 for Type D
            strLinebuf = strLinebuf & "D^" ' statement type D, upload of CS file is not allowed
            strLinebuf = strLinebuf & frmAssesseeIndex.txtTAN.Text & "^" 'TAN

            strLinebuf = strLinebuf & "1^" 'PrentageSameDeductee Always sent 1 That is If  PAN  found deductee table in previous return then set PAN for the subsequent transation to Y otherwise set 1.

            ' The product name is closed and the remaining FH fields are left empty by the
            ' trailing delimiters.
            strLinebuf = strLinebuf & Application.ProductName.ToString & "^^^^^^^^" '

            PrintLine(2, strLinebuf)
            strLinebuf = ""

            lnLineNumber = lnLineNumber + 1
            strLinebuf = strLinebuf & lnLineNumber & "^" 'LineNumber = "2"

            strLinebuf = strLinebuf & "BH^" 'RecordType = "BH"
            strLinebuf = strLinebuf & "1^" 'BatchNo = "1"
            ' This counts challan rows, which matches the number of CD records written below.
            strLinebuf = strLinebuf & sprChallan_Sheet1.NonEmptyRowCount & "^" 'NoOfDeductee = Nooftransactions 

            strLinebuf = strLinebuf & "143^" 'Form No 


            strLinebuf = strLinebuf & "^" 'Change in personal details of employer ->EmployerReplacement = " " Always Blank .
            strLinebuf = strLinebuf & "^" 'Change in deductor status ->ChkRepresentativeAssesee = " " Always Blank 
            strLinebuf = strLinebuf & "^" 'Letter No. ->ChkLetterNo = " " Always Blank
            If txtPreviousAckNo.Text <> "" Then 'Ack No Of Origianl Return ->PreToken = "xxxxxxxxxxxxxxx"
                strLinebuf = strLinebuf & txtPreviousAckNo.Text & "^"

            Else
                strLinebuf = strLinebuf & "^"
            End If


            strLinebuf = strLinebuf & "^" 'Regular statement after updation of data at CPC = "" ALWAYS BLANK
            strLinebuf = strLinebuf & "^" 'TAN of Previous Assesee = "" ALWAYS BLANK  sPreviousTAN
            strLinebuf = strLinebuf & "^" 'Token No. of original statement (applicable in case of correction statement) = "" ALWAYS BLANK sPreviousToken
            strLinebuf = strLinebuf & frmAssesseeIndex.txtTAN.Text & "^" 'TAN of Assessee
            strLinebuf = strLinebuf & "^" 'TIN
            strLinebuf = strLinebuf & txtPAN.Text & "^" 'PAN

            ' For a label such as 2024-2025, Right(...,4) gives 2025 and the last two digits plus
            ' one give 26, so the assessment year is 202526. The label must end in a four-digit
            ' year for this to come out right.
            strLinebuf = strLinebuf & Microsoft.VisualBasic.Right(lblFY.Text, 4) & (Val(Microsoft.VisualBasic.Right(lblFY.Text, 2)) + 1).ToString & "^" 'AssessmentYear
            ' The same label gives 2024 and 25, so the financial year is 202425.
            strLinebuf = strLinebuf & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "^" 'FinancialYear

            strLinebuf = strLinebuf & cboQuarter.Text & "^" 'Quarter

            strLinebuf = strLinebuf & txtDeductorName.Text.Trim.ToUpper & "^"  ' Deductor Name 
            strLinebuf = strLinebuf & Trim(txtBranch.Text) & "^" 'Branch /Division 
            strLinebuf = strLinebuf & Trim(txtFlatNo.Text) & "^" 'Flat /Door/ Block # 
            strLinebuf = strLinebuf & Trim(txtPremise.Text) & "^" 'Name of Premises/Building/Village
            strLinebuf = strLinebuf & Trim(txtRoad.Text) & "^" 'Road /Street/Lane/Post Office #
            strLinebuf = strLinebuf & Trim(txtArea.Text) & "^" 'Area /Location #
            strLinebuf = strLinebuf & Trim(txtCity.Text) & "^" 'Town City
            strLinebuf = strLinebuf & StateNameToCode(cboState.Text) & "^" ' State #
            strLinebuf = strLinebuf & Trim(txtPIN.Text) & "^" ' pin #
            strLinebuf = strLinebuf & Trim(txtEmail.Text) & "^" 'Employer mail id
            strLinebuf = strLinebuf & Trim(txtSTD.Text) & "^" ' STD Code #
            strLinebuf = strLinebuf & Trim(txtPhone.Text) & "^" 'Phone no.
            strLinebuf = strLinebuf & "" & "^" 'FAX num = "" 
            strLinebuf = strLinebuf & EncodeDeductorType(cboDeductorType.Text) & "^" '#Type of Deductor

            strLinebuf = strLinebuf & Trim(txtPRName.Text) & "^" '#Name of the person responsible
            strLinebuf = strLinebuf & Trim(txtPRDesignation.Text) & "^" '##Designation of the person responsible
            strLinebuf = strLinebuf & Trim(txtPRFlat.Text) & "^"  'PR Name of the person responsible-Flat /Door/Block no
            strLinebuf = strLinebuf & Trim(txtPRPremise.Text) & "^" ' PR Name of the person responsible-Premises / Building
            strLinebuf = strLinebuf & Trim(txtPRRoad.Text) & "^" ' PR Name of the person responsible-Road / Street
            strLinebuf = strLinebuf & Trim(txtPRArea.Text) & "^" ' PR Name of the person responsible-Area / Location
            strLinebuf = strLinebuf & Trim(txtPRTown.Text) & "^" ' PR Name of the person responsible-Town / City
            strLinebuf = strLinebuf & StateNameToCode(cboPRState.Text) & "^" ' PR Name of the person responsible-State
            strLinebuf = strLinebuf & Trim(txtPRPIN.Text) & "^" 'PR Name of the person responsible-Pin
            strLinebuf = strLinebuf & Trim(txtPREmail.Text) & "^" ' PR Email 
            strLinebuf = strLinebuf & Trim(txtPRCountry.Text) & "^" ' PR Country
            strLinebuf = strLinebuf & Trim(txtPRSTD.Text) & "^" ' PR STD Code #
            strLinebuf = strLinebuf & Trim(txtPRPhone.Text) & "^" 'PR Phone no.
            strLinebuf = strLinebuf & "^" ' PR Fax 

            Dim dAmount As Double
            Dim intRowCount As Integer

            dAmount = 0
            ' The header total sums column 10 of every challan row. Val turns a blank or
            ' non-numeric cell into 0.
            For intRowCount = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                dAmount = dAmount + Val(sprChallan_Sheet1.Cells(intRowCount, 10).Value)
            Next

            ' Two decimals with a leading zero and no grouping, so a total of 12345.6 becomes
            ' 12345.60 rather than 12,345.60.
            strLinebuf = strLinebuf & FormatNumber(dAmount, 2, TriState.True, TriState.False, TriState.False) & "^" 'Total Amount#
            strLinebuf = strLinebuf & "^" 'SuccessiveDefaultInFiling (OPTIONAL FIELD)

            strLinebuf = strLinebuf & "^" 'DefaulterSince (OPTIONAL FIELD)
            strLinebuf = strLinebuf & "^" 'DefaultAmount (OPTIONAL FIELD)
            strLinebuf = strLinebuf & "^" 'DividendPayable
            ' Y exactly when a previous acknowledgement number is entered, the same condition that
            ' fills the earlier token field.
            If txtPreviousAckNo.Text <> "" Then
                strLinebuf = strLinebuf & "Y^" '<Revision of an Earlier Statement> Set "Y" if "Regular Statement" section is filled, otherwise "N"
            Else
                strLinebuf = strLinebuf & "N^"
            End If
            strLinebuf = strLinebuf & "^" '<Revision updated at CPC: = "" ALWAYS BLANK


            'REM09
            Dim eDeductorType As String = ""
            eDeductorType = EncodeDeductorType(cboDeductorType.Text)
            ' The state code is written only for deductor types S, E, H and N; all others leave it
            ' empty.
            If eDeductorType = "S" Or eDeductorType = "E" Or eDeductorType = "H" Or eDeductorType = "N" Then 'State govt
                strLinebuf = strLinebuf & EncodeState(cboMinistryState.Text) & "^" 'StateCode
            Else
                strLinebuf = strLinebuf & "^" 'StateCode
            End If
            strLinebuf = strLinebuf & "^" ' OrganisationType 

            'REM09
            strLinebuf = strLinebuf & "^" 'IfBlank = "" In case of Union/State/Center Govt. this is a Dropdown list. EmployerCategory
            'REM09

            If eDeductorType = "A" Or eDeductorType = "D" Or eDeductorType = "G" Then 'Central Govt
                ' For types A, D and G the ministry code is always written. SelectedIndex + 1
                ' turns the 0-based list position into a 1-based code, so with nothing selected
                ' this passes 0.
                strLinebuf = strLinebuf & EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^" '153-Holdout
            Else
                ' For E, H, L and N a ministry code is written only when a ministry is chosen;
                ' otherwise the field stays empty.
                If (eDeductorType = "E" Or eDeductorType = "H" Or eDeductorType = "L" Or eDeductorType = "N") And cboMinistry.Text <> "" Then
                    strLinebuf = strLinebuf & EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^" '153-Holdout

                Else
                    strLinebuf = strLinebuf & "^" ' MMAD2 OtherMinistryType 
                End If
            End If
            If Trim(txtMinistryOther.Text) <> "" Then
                strLinebuf = strLinebuf & txtMinistryOther.Text & "^" 'MMAD
            Else
                strLinebuf = strLinebuf & "^"
            End If
            strLinebuf = strLinebuf & txtPRPAN.Text & "^"    'PR PAN of the person responsible for deduction and deposit of tax
            strLinebuf = strLinebuf & "^"    'PR Aadhaar
            strLinebuf = strLinebuf & "^"    'PR Passport
            strLinebuf = strLinebuf & "^"    'PR DIN 
            strLinebuf = strLinebuf & "^"    'PR National Passport No.
            strLinebuf = strLinebuf & "^"    'PR National Non Resident ID
            strLinebuf = strLinebuf & "^"    'PR Resident ID Code
            strLinebuf = strLinebuf & "^"    'PR Resident ID Number
            strLinebuf = strLinebuf & "^"    'PR Other ID
            strLinebuf = strLinebuf & txtAIN.Text & "^"    'Deductor Account Id Number
            strLinebuf = strLinebuf & frmAssesseeIndex.txtGSTIN.Text & "^"     'GSTIN ->Set GSTIN details entered on Company info screen(TDSUser)
            strLinebuf = strLinebuf & "^"    'Do you wish to opt out of Taxpayer Payment System? ->Set "Y" If dropdown is selected as "Yes" else"N"
            strLinebuf = strLinebuf & "^"    '
            PrintLine(2, strLinebuf)
            lnLineNumber = lnLineNumber + 1
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''make   CD - Batch Header '''''''''''''''''''''''''''''''

            strLinebuf = ""
            Dim rsTDS As SqlDataReader
            Dim rsSum As SqlDataReader
            Dim longIndex As Long

            ' Table names carry the tax year. Square brackets quote the name for SQL Server and
            ' backticks quote it for MySQL.
            Dim strTable As String 'for error "Column 'ReturnType' is ambiguous."
            If blnIsMySql = False Then
                strTable = "[TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "]"
            Else
                strTable = "`TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "`"
            End If
            ' The connection is checked once, before any reader in the challan loop is opened.
            Call CheckDatabaseConnection()
            Dim lngChallanID1 As Long
            Dim lngDeducteeRowCount As Long
            For longIndex = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                ' Column 1 holds the challan ID matched against TagedChallanID. Val makes a blank
                ' cell 0, which matches only rows tagged 0.
                lngChallanID1 = Val(sprChallan_Sheet1.Cells(longIndex, 1).Value)

                sSQL = "Select Count(*) as TDSRowCount From " & strTable & "  Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And TagedChallanID = " & lngChallanID1 & " And ReturnType='" & cboReturnType.Text & "'"
                If blnIsMySql = False Then
                    rsSum = Connect.GetReader(sSQL)
                    If rsSum.Read Then
                        ' A NULL count becomes 0. The count is written as the number of collectees
                        ' for this challan.
                        lngDeducteeRowCount = Val(IIf(IsDBNull(rsSum.Item("TDSRowCount")), 0, rsSum.Item("TDSRowCount")))
                    Else
                        lngDeducteeRowCount = 0
                    End If
                    rsSum.Close()
                Else
                    Dim rsSumMysql As MySqlDataReader
                    rsSumMysql = Connect.GetReaderMysql(sSQL)
                    If rsSumMysql.Read Then
                        lngDeducteeRowCount = Val(IIf(IsDBNull(rsSumMysql.Item("TDSRowCount")), 0, rsSumMysql.Item("TDSRowCount")))
                    Else
                        lngDeducteeRowCount = 0
                    End If
                    rsSumMysql.Close()
                End If

                strLinebuf = ""
                strLinebuf = strLinebuf & lnLineNumber & "^" ' Sr. No 1
                strLinebuf = strLinebuf & "CD^" 'RecordType = "CD" 2
                strLinebuf = strLinebuf & "1^" 'BatchNo = "1" 3
                ' The challan number is the 1-based grid position, not the stored challan ID. Each
                ' DD record repeats it in its fifth field to tie it to this CD record.
                strLinebuf = strLinebuf & (longIndex + 1) & "^" 'ChallanNo 4
                strLinebuf = strLinebuf & lngDeducteeRowCount & "^" 'NoOfDeductee 5 is same for every entry in DeducteeDetails for same lChallanid

                ''' PayableOnOtherDates 6
                If Val(sprChallan_Sheet1.Cells(longIndex, 10).Value) > 0 Then
                    strLinebuf = strLinebuf & "N^" 'PayableOnOtherDates
                Else
                    strLinebuf = strLinebuf & "Y^" 'PayableOnOtherDates
                End If


                strLinebuf = strLinebuf & "^" '7 BSR Code
                ' The total is the sum of columns 4, 5 and 6: 1000, 50 and 20 give 1070.00.
                strLinebuf = strLinebuf & FormatNumber(Val(sprChallan_Sheet1.Cells(longIndex, 4).Value) + Val(sprChallan_Sheet1.Cells(longIndex, 5).Value) + Val(sprChallan_Sheet1.Cells(longIndex, 6).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'TotalAmount 8



                strLinebuf = strLinebuf & FormatNumber(Val(sprChallan_Sheet1.Cells(longIndex, 7).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'Interest 9
                strLinebuf = strLinebuf & FormatNumber(Val(sprChallan_Sheet1.Cells(longIndex, 8).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'OtherAmount  10
                strLinebuf = strLinebuf & FormatNumber(Val(sprChallan_Sheet1.Cells(longIndex, 9).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'BookEntry 11
                strLinebuf = strLinebuf & FormatNumber(Val(sprChallan_Sheet1.Cells(longIndex, 10).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'TotalTDSDeposited 12
                'the default value will be "B" for Book entry and "C" for the transfer voucher from dropdown
                'REM19 Books
                ' Book/ Voucher Challan Details 14
                ' Book/Voucher No. 15
                ' Book/Voucher Date 16 

                If sprChallan_Sheet1.Cells(longIndex, 11).Text.Substring(0, 1) = "B" Then
                    strLinebuf = strLinebuf & "B^" 'REM19 IsBookBatch
                Else
                    If (sprChallan_Sheet1.Cells(longIndex, 11).Text).Substring(0, 1) = "C" Then
                        strLinebuf = strLinebuf & "C^" 'REM19 IsBookBatch
                    Else
                        strLinebuf = strLinebuf & "^" 'biBookBatch
                    End If
                End If

                strLinebuf = strLinebuf & "^" ' Bank 14

                If sprChallan_Sheet1.Cells(longIndex, 12).Text.Trim.Length > 0 Then
                    strLinebuf = strLinebuf & sprChallan_Sheet1.Cells(longIndex, 12).Text.Trim & "^" 'BookEntryNo/VoucherNo 16
                Else
                    strLinebuf = strLinebuf & "^"
                End If
                strLinebuf = strLinebuf & "^" ' Bank BSR Code


                If sprChallan_Sheet1.Cells(longIndex, 13).Text.Trim.Length > 0 Then
                    strLinebuf = strLinebuf & sprChallan_Sheet1.Cells(longIndex, 13).Text.Trim & "^" 'BookEntryDate/VoucherDate 13 
                Else
                    strLinebuf = strLinebuf & "^" ' Voucher No.
                End If

                strLinebuf = strLinebuf & "^" 'NilChallanCertificateNo 14

                ' A value in column 14 that does not parse as a date leaves the field blank
                ' instead of stopping the file.
                If IsDate(sprChallan_Sheet1.Cells(longIndex, 14).Text) Then
                    strLinebuf = strLinebuf & CDate(sprChallan_Sheet1.Cells(longIndex, 14).Text).ToString("ddMMyyyy") & "^" 'BookEntryDate/VoucherDate 13 
                Else
                    strLinebuf = strLinebuf & "^"
                End If

                strLinebuf = strLinebuf & "^" 'InvestmentReferenceCode 12 NA for TDS Returns else Actual Investment Reference Number of the Challan which is towards Employer's Unique Token No with a Code indicating that it is towards Form 15CA
                ' The same TotalTDS sum fills both fields. SUM over no matching rows still returns
                ' one row holding NULL, so Read succeeds and the IsDBNull test yields 0.00. The
                ' Else branch covers a reader that returns no row at all.
                sSQL = "SELECT SUM(TDS) AS IncomeTax,Sum(Surcharge) as TotalSC,Sum(EduCess) as TotalEC, SUM(TotalTDS) AS TDSDeposited  From " & strTable & " WHERE AssesseeNo = " & Val(lblAssesseeNo.Text) & " AND TagedChallanID = " & lngChallanID1 & " And ReturnType = '" & cboReturnType.Text & "' ;"

                If blnIsMySql = False Then
                    rsTDS = Connect.GetReader(sSQL)
                    If rsTDS.Read Then

                        strLinebuf = strLinebuf & FormatNumber(IIf(IsDBNull(rsTDS.Item("TDSDeposited")), 0, rsTDS.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^" '14
                        strLinebuf = strLinebuf & FormatNumber(IIf(IsDBNull(rsTDS.Item("TDSDeposited")), 0, rsTDS.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^" '30

                    Else
                        strLinebuf = strLinebuf & "0.00^" '14
                        strLinebuf = strLinebuf & "0.00^" '30
                    End If
                    rsTDS.Close()
                Else
                    Dim rsTDSMysql As MySqlDataReader
                    rsTDSMysql = Connect.GetReaderMysql(sSQL)
                    If rsTDSMysql.Read Then

                        strLinebuf = strLinebuf & FormatNumber(IIf(IsDBNull(rsTDSMysql.Item("TDSDeposited")), 0, rsTDSMysql.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^" '14
                        strLinebuf = strLinebuf & FormatNumber(IIf(IsDBNull(rsTDSMysql.Item("TDSDeposited")), 0, rsTDSMysql.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^" '30


                    Else
                        strLinebuf = strLinebuf & "0.00^" '14
                        strLinebuf = strLinebuf & "0.00^" '30
                    End If
                    rsTDSMysql.Close()
                End If



                'REM 01
                If sprChallan_Sheet1.Cells(longIndex, 15).Text.Trim = "" Then
                    strLinebuf = strLinebuf & "^" '21
                Else
                    strLinebuf = strLinebuf & sprChallan_Sheet1.Cells(longIndex, 15).Text.Substring(0, 3) & "^" '21
                End If

                'REM 01
                strLinebuf = strLinebuf & FormatNumber(Val(sprChallan_Sheet1.Cells(longIndex, 16).Value), 2, TriState.True, TriState.False, TriState.False) & "^" '22
                strLinebuf = strLinebuf & FormatNumber(Val(sprChallan_Sheet1.Cells(longIndex, 17).Value), 2, TriState.True, TriState.False, TriState.False) & "^" '24


                ' Four trailing empty fields keep the CD record at its fixed field count.
                strLinebuf = strLinebuf & "^^^^" ' 'OtherMoreThanFifty25 30
                PrintLine(2, strLinebuf)
                lnLineNumber = lnLineNumber + 1

                strLinebuf = ""
                sSQL = "Select * From " & strTable & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ReturnType='" & cboReturnType.Text & "' And TagedChallanID=" & lngChallanID1 & " Order by ID"
                ' Collectee serial numbers restart at 1 for each challan. Ordering by ID in the
                ' query keeps them the same from one run to the next.
                Dim longRowIndex As Long = 1
                If blnIsMySql = False Then
                    Dim rsTCS As SqlDataReader
                    rsTCS = Connect.GetReader(sSQL)
                    ' This SQL Server loop and the MySQL loop below build the same DD layout field
                    ' for field. A field added, removed or moved in one must be changed the same
                    ' way in the other, or the file will differ by database.
                    Do While rsTCS.Read


                        strLinebuf = ""
                        strLinebuf = strLinebuf & lnLineNumber & "^" 'LineNumber = "17" 1
                        strLinebuf = strLinebuf & "DD^" 'RecordType = "DD" 2
                        strLinebuf = strLinebuf & "1^" 'BatchNo = "1"  3
                        strLinebuf = strLinebuf & longRowIndex & "^" 'ChallanSerialNo 4
                        strLinebuf = strLinebuf & longIndex + 1 & "^" 'ChallanSerialNo 5
                        strLinebuf = strLinebuf & "O^" 'RecordType     6
                        strLinebuf = strLinebuf & "^" 'TokenNumber = ""   as per oct 2023 File is blank 7

                        'REM08

                        strLinebuf = strLinebuf & Trim(IIf(IsDBNull(rsTCS.Item("PAN")), "", rsTCS.Item("PAN"))) & "^" 'PAN 8
                        'REM08
                        strLinebuf = strLinebuf & Trim(IIf(IsDBNull(rsTCS.Item("DeducteeName")), "", rsTCS.Item("DeducteeName"))) & "^" 'Name = ""  same as IT Workroom Ack case if NRI



                        'REM18
                        strLinebuf = strLinebuf & "^" ' NonPanName 10
                        'REM18
                        If IIf(IsDBNull(rsTCS.Item("ResStatus")), "", rsTCS.Item("ResStatus")).ToString.Trim <> "Non-Resident" Then 'REM18 Residential Status chnaged to ResidentialStatus
                            strLinebuf = strLinebuf & "N^" 'ResidentialStatus" 9
                        Else
                            strLinebuf = strLinebuf & "Y^" 'ResidentialStatus" 9
                        End If

                        'REM18 EmpRefNo as BSR code has figured in the Worksheet for Non Salary TDS
                        strLinebuf = strLinebuf & IIf(IsDBNull(rsTCS.Item("DeducteeCode")), "", rsTCS.Item("DeducteeCode")).ToString & "^" '11 DeducteeCode(91 Individual/80 HUF/Ministry Code/Company code etc)

                        'REM18

                        If IIf(IsDBNull(rsTCS.Item("ResStatus")), "", rsTCS.Item("ResStatus")).ToString.Trim <> "Non-Resident" Then
                            strLinebuf = strLinebuf & "^" '11 DeducteeCode(91 Individual/80 HUF/Ministry Code/Company code etc)
                        Else
                            ' For non-residents only the first character of IsPermanentEstIndia is
                            ' written.
                            strLinebuf = strLinebuf & IIf(IsDBNull(rsTCS.Item("IsPermanentEstIndia")), "", rsTCS.Item("IsPermanentEstIndia")).ToString.Trim.Substring(0, 1) & "^" 'IsPermanentEstinIndia (y/n)
                        End If
                        If IIf(IsDBNull(rsTCS.Item("ResStatus")), "", rsTCS.Item("ResStatus")).ToString.Trim <> "Non-Resident" Then 'REM18
                            ' A NULL opt-out value gives an empty field here, while the MySQL
                            ' branch writes N for the same case.
                            strLinebuf = strLinebuf & IIf(IsDBNull(rsTCS.Item("TaxOptOut115BAC")), "", rsTCS.Item("TaxOptOut115BAC")).ToString.Trim & "^" '12 Is deduction at lower/no rate
                        Else
                            strLinebuf = strLinebuf & "^" '12 Is deduction at lower/no rate
                        End If

                        ' If Ministry code then section code as IT Department
                        If IIf(IsDBNull(rsTCS.Item("ReturnSecCode")), "", rsTCS.Item("ReturnSecCode")).ToString.Trim <> "" Then 'REM09
                            strLinebuf = strLinebuf & IIf(IsDBNull(rsTCS.Item("ReturnSecCode")), "", rsTCS.Item("ReturnSecCode")).ToString.Trim & "^" '13 Section Code from tdscodem
                        Else
                            strLinebuf = strLinebuf & "^" '13 Section Code from tdscodem
                        End If

                        strLinebuf = strLinebuf & "^" '14 PANDueDate
                        strLinebuf = strLinebuf & "^" '15 Aadhaar
                        strLinebuf = strLinebuf & IIf(IsDBNull(rsTCS.Item("TDSYesNo")), "", rsTCS.Item("TDSYesNo")).ToString & "^" 'TDS or No TDS
                        'REM08
                        If IsDate(IIf(IsDBNull(rsTCS.Item("PaymentDate")), "", rsTCS.Item("PaymentDate"))) Then
                            ' A payment date that does not parse, or a NULL, leaves the field
                            ' blank; valid dates are written as ddMMyyyy.
                            strLinebuf = strLinebuf & CDate(IIf(IsDBNull(rsTCS.Item("PaymentDate")), "", rsTCS.Item("PaymentDate"))).ToString("ddMMyyyy") & "^" 'AmountPaidDate
                        Else
                            strLinebuf = strLinebuf & "^" '17 Paymentdate
                        End If
                        strLinebuf = strLinebuf & FormatNumber(Val(IIf(IsDBNull(rsTCS.Item("AmountPaid")), 0, rsTCS.Item("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'Deductee Amount before Tax 18
                        'REM05
                        strLinebuf = strLinebuf & "^" 'CollectionNature 19
                        'REM05
                        strLinebuf = strLinebuf & "^" '19
                        strLinebuf = strLinebuf & "^" ' OldTCSRate 20

                        'REM05
                        strLinebuf = strLinebuf & FormatNumber(Val(IIf(IsDBNull(rsTCS.Item("TotalTDS")), 0, rsTCS.Item("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'DeducteeTDS 21
                        strLinebuf = strLinebuf & FormatNumber(Val(IIf(IsDBNull(rsTCS.Item("TotalTDS")), 0, rsTCS.Item("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'TotalTCS 22

                        strLinebuf = strLinebuf & "^" ' BookEntryNo/VoucherNo 23
                        'REM05
                        If IsDate(IIf(IsDBNull(rsTCS.Item("DeductionDate")), "", rsTCS.Item("DeductionDate"))) Then
                            strLinebuf = strLinebuf & CDate(IIf(IsDBNull(rsTCS.Item("DeductionDate")), "", rsTCS.Item("DeductionDate"))).ToString("ddMMyyyy") & "^" 'DeductionDate 23
                        Else
                            strLinebuf = strLinebuf & "^"
                        End If
                        ' The rate is derived from the amounts: TotalTDS 1000 on AmountPaid 100000
                        ' gives 1.0000. The AmountPaid > 0 test guards the division. With no
                        ' amount the stored Rate is used, rounded to four places, and because the
                        ' leading-digit flag is False here, 0.5 is written as .5000.
                        If Val(IIf(IsDBNull(rsTCS.Item("AmountPaid")), 0, rsTCS.Item("AmountPaid"))) > 0 Then
                            strLinebuf = strLinebuf & FormatNumber(Val(IIf(IsDBNull(rsTCS.Item("TotalTDS")), 0, rsTCS.Item("TotalTDS"))) / Val(IIf(IsDBNull(rsTCS.Item("AmountPaid")), 0, rsTCS.Item("AmountPaid"))) * 100, 4, TriState.True, TriState.False, TriState.False) & "^" 'RateofCollection 
                        Else
                            strLinebuf = strLinebuf & FormatNumber(Math.Round(Val(IIf(IsDBNull(rsTCS.Item("Rate")), 0, rsTCS.Item("Rate"))), 4), 4, TriState.False, TriState.False, TriState.False) & "^" 'RemittancesubjectTCS 
                        End If
                        strLinebuf = strLinebuf & "^" ' Purchasevalue 24

                        strLinebuf = strLinebuf & "^" 'AccountNumber 25
                        strLinebuf = strLinebuf & "^" 'Reserved 26

                        'REM05
                        If IIf(IsDBNull(rsTCS.Item("ReasonForDeduction")), "", rsTCS.Item("ReasonForDeduction")).ToString.Trim <> "" Then
                            ' Only the first character of ReasonForDeduction is written.
                            strLinebuf = strLinebuf & IIf(IsDBNull(rsTCS.Item("ReasonForDeduction")), "", rsTCS.Item("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^" 'NatureofCollection 
                        Else
                            strLinebuf = strLinebuf & "^" 'NatureofCollection 
                        End If
                        'REM05
                        strLinebuf = strLinebuf & IIf(IsDBNull(rsTCS.Item("CertNo")), "", rsTCS.Item("CertNo")).ToString.Trim & "^" 'NatureofCollection 


                        ' Reason codes starting with F or G carry three extra values: the Y/N
                        ' flag, the payment challan and its date, with a blank flag written as N.
                        ' Every path appends exactly three fields, so the record keeps its fixed
                        ' field count. DBNull.ToString returns an empty string, so a NULL flag
                        ' also gives N.
                        If rsTCS.Item("ReasonForDeduction").ToString.StartsWith("F") Or rsTCS.Item("ReasonForDeduction").ToString.StartsWith("G") Then
                            strLinebuf = strLinebuf & IIf(Trim(rsTCS.Item("CentGovtPayYN").ToString) = "", "N^", Trim(rsTCS.Item("CentGovtPayYN").ToString) & "^") ' CentGovtPayYN 30
                            If Trim(rsTCS.Item("CentGovtPayChallan").ToString) <> "" Then
                                strLinebuf = strLinebuf & Trim(rsTCS.Item("CentGovtPayChallan").ToString) & "^" ' CentGovtPayChallan 30
                                strLinebuf = strLinebuf & If(IsDate(rsTCS.Item("CentGovtPayDate")), CDate(rsTCS.Item("CentGovtPayDate")).ToString("ddMMyyyy"), "") & "^" ' CentGovtPayDate 30
                            Else
                                strLinebuf = strLinebuf & "^" ' OtherMoreThanFifty25 30
                                strLinebuf = strLinebuf & "^" ' OtherMoreThanFifty25 30
                            End If
                        Else
                            strLinebuf = strLinebuf & "^" ' OtherMoreThanFifty25 30
                            strLinebuf = strLinebuf & "^" ' OtherMoreThanFifty25 30
                            strLinebuf = strLinebuf & "^" ' OtherMoreThanFifty25 30
                        End If

                        strLinebuf = strLinebuf & "^" 'IfBlank = "" In case of Union/State/Center Govt. this is a Dropdown list. EmployerCategory

                        strLinebuf = strLinebuf & "^" 'PropertyType
                        strLinebuf = strLinebuf & "^" 'REM09 MajorHead
                        strLinebuf = strLinebuf & "^" 'REM09 Minorhead

                        strLinebuf = strLinebuf & "^" ' PRINDECODE
                        strLinebuf = strLinebuf & "^" ' 'PRINDESTATUS
                        strLinebuf = strLinebuf & "^" ' ' '33

                        strLinebuf = strLinebuf & "^" 'IfBlank = "" In case of Union/State/Center Govt. this is a Dropdown list. EmployerCategory
                        'PRINDEDOB
                        'PRINDEEMPREFNO

                        lnLineNumber = lnLineNumber + 1
                        longRowIndex = longRowIndex + 1

                        PrintLine(2, strLinebuf)

                    Loop
                    rsTCS.Close()
                Else
                    Dim rsTCSMysql As MySqlDataReader
                    rsTCSMysql = Connect.GetReaderMysql(sSQL)
                    Do While rsTCSMysql.Read


                        strLinebuf = ""
                        strLinebuf = strLinebuf & lnLineNumber & "^" 'LineNumber = "17" 1
                        strLinebuf = strLinebuf & "DD^" 'RecordType = "DD" 2
                        strLinebuf = strLinebuf & "1^" 'BatchNo = "1"  3
                        strLinebuf = strLinebuf & longRowIndex & "^" 'ChallanSerialNo 4
                        strLinebuf = strLinebuf & longIndex + 1 & "^" 'ChallanSerialNo 5
                        strLinebuf = strLinebuf & "O^" 'RecordType     6
                        strLinebuf = strLinebuf & "^" 'TokenNumber = ""   as per oct 2023 File is blank 7
                        strLinebuf = strLinebuf & Trim(IIf(IsDBNull(rsTCSMysql.Item("PAN")), "", rsTCSMysql.Item("PAN"))) & "^" 'PAN 8
                        strLinebuf = strLinebuf & Trim(IIf(IsDBNull(rsTCSMysql.Item("DeducteeName")), "", rsTCSMysql.Item("DeducteeName"))) & "^" 'Name = ""  same as IT Workroom Ack case if NRI
                        'REM18
                        strLinebuf = strLinebuf & "^" ' NonPanName 10
                        'REM18
                        If IIf(IsDBNull(rsTCSMysql.Item("ResStatus")), "", rsTCSMysql.Item("ResStatus")).ToString.Trim <> "Non-Resident" Then 'REM18 Residential Status chnaged to ResidentialStatus
                            strLinebuf = strLinebuf & "N^" 'ResidentialStatus" 9
                        Else
                            strLinebuf = strLinebuf & "Y^" 'ResidentialStatus" 9
                        End If
                        'REM18 EmpRefNo as BSR code has figured in the Worksheet for Non Salary TDS
                        strLinebuf = strLinebuf & IIf(IsDBNull(rsTCSMysql.Item("DeducteeCode")), "", rsTCSMysql.Item("DeducteeCode")).ToString & "^" '11 DeducteeCode(91 Individual/80 HUF/Ministry Code/Company code etc)
                        'REM18
                        If IIf(IsDBNull(rsTCSMysql.Item("ResStatus")), "", rsTCSMysql.Item("ResStatus")).ToString.Trim <> "Non-Resident" Then
                            strLinebuf = strLinebuf & "^" '11 DeducteeCode(91 Individual/80 HUF/Ministry Code/Company code etc)
                        Else
                            strLinebuf = strLinebuf & IIf(IsDBNull(rsTCSMysql.Item("IsPermanentEstIndia")), "", rsTCSMysql.Item("IsPermanentEstIndia")).ToString.Trim.Substring(0, 1) & "^" 'IsPermanentEstinIndia (y/n)
                        End If
                        'REM18
                        If IIf(IsDBNull(rsTCSMysql.Item("ResStatus")), "", rsTCSMysql.Item("ResStatus")).ToString.Trim <> "Non-Resident" Then
                            strLinebuf = strLinebuf & IIf(IsDBNull(rsTCSMysql.Item("TaxOptOut115BAC")), "N", rsTCSMysql.Item("TaxOptOut115BAC")).ToString.Trim & "^" '12 Is deduction at lower/no rate
                        Else
                            strLinebuf = strLinebuf & "^" '12 Is deduction at lower/no rate
                        End If
                        ' If Ministry code then section code as IT Department
                        If IIf(IsDBNull(rsTCSMysql.Item("ReturnSecCode")), "", rsTCSMysql.Item("ReturnSecCode")).ToString.Trim <> "" Then 'REM09
                            strLinebuf = strLinebuf & IIf(IsDBNull(rsTCSMysql.Item("ReturnSecCode")), "", rsTCSMysql.Item("ReturnSecCode")).ToString.Trim & "^" '13 Section Code from tdscodem
                        Else
                            strLinebuf = strLinebuf & "^" '13 Section Code from tdscodem
                        End If
                        'REM09
                        'RemitanceCharged     13
                        strLinebuf = strLinebuf & "^" '14 PANDueDate
                        strLinebuf = strLinebuf & "^" '15 Aadhaar
                        strLinebuf = strLinebuf & IIf(IsDBNull(rsTCSMysql.Item("TDSYesNo")), "", rsTCSMysql.Item("TDSYesNo")).ToString & "^" 'TDS or No TDS
                        'REM08
                        If IsDate(IIf(IsDBNull(rsTCSMysql.Item("PaymentDate")), "", rsTCSMysql.Item("PaymentDate"))) Then
                            strLinebuf = strLinebuf & CDate(IIf(IsDBNull(rsTCSMysql.Item("PaymentDate")), "", rsTCSMysql.Item("PaymentDate"))).ToString("ddMMyyyy") & "^" 'AmountPaidDate
                        Else
                            strLinebuf = strLinebuf & "^" '17 Paymentdate
                        End If

                        strLinebuf = strLinebuf & FormatNumber(Val(IIf(IsDBNull(rsTCSMysql.Item("AmountPaid")), 0, rsTCSMysql.Item("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'Deductee Amount before Tax 18
                        'REM05
                        strLinebuf = strLinebuf & "^" 'CollectionNature 19
                        'REM05
                        strLinebuf = strLinebuf & "^" '19
                        strLinebuf = strLinebuf & "^" ' OldTCSRate 20
                        'REM05
                        strLinebuf = strLinebuf & FormatNumber(Val(IIf(IsDBNull(rsTCSMysql.Item("TotalTDS")), 0, rsTCSMysql.Item("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'DeducteeTDS 21
                        strLinebuf = strLinebuf & FormatNumber(Val(IIf(IsDBNull(rsTCSMysql.Item("TotalTDS")), 0, rsTCSMysql.Item("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'TotalTCS 22

                        strLinebuf = strLinebuf & "^" ' BookEntryNo/VoucherNo 23
                        'REM05
                        If IsDate(IIf(IsDBNull(rsTCSMysql.Item("DeductionDate")), "", rsTCSMysql.Item("DeductionDate"))) Then
                            strLinebuf = strLinebuf & CDate(IIf(IsDBNull(rsTCSMysql.Item("DeductionDate")), "", rsTCSMysql.Item("DeductionDate"))).ToString("ddMMyyyy") & "^" 'DeductionDate 23
                        Else
                            strLinebuf = strLinebuf & "^"
                        End If
                        If Val(IIf(IsDBNull(rsTCSMysql.Item("AmountPaid")), 0, rsTCSMysql.Item("AmountPaid"))) > 0 Then
                            strLinebuf = strLinebuf & FormatNumber(Val(IIf(IsDBNull(rsTCSMysql.Item("TotalTDS")), 0, rsTCSMysql.Item("TotalTDS"))) / Val(IIf(IsDBNull(rsTCSMysql.Item("AmountPaid")), 0, rsTCSMysql.Item("AmountPaid"))) * 100, 4, TriState.True, TriState.False, TriState.False) & "^" 'RateofCollection 
                        Else
                            strLinebuf = strLinebuf & FormatNumber(Math.Round(Val(IIf(IsDBNull(rsTCSMysql.Item("Rate")), 0, rsTCSMysql.Item("Rate"))), 4), 4, TriState.False, TriState.False, TriState.False) & "^" 'RemittancesubjectTCS 
                        End If
                        strLinebuf = strLinebuf & "^" ' Purchasevalue 24

                        strLinebuf = strLinebuf & "^" 'AccountNumber 25
                        strLinebuf = strLinebuf & "^" 'Reserved 26

                        'REM05
                        If IIf(IsDBNull(rsTCSMysql.Item("ReasonForDeduction")), "", rsTCSMysql.Item("ReasonForDeduction")).ToString.Trim <> "" Then
                            strLinebuf = strLinebuf & IIf(IsDBNull(rsTCSMysql.Item("ReasonForDeduction")), "", rsTCSMysql.Item("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^" 'NatureofCollection 
                        Else
                            strLinebuf = strLinebuf & "^" 'NatureofCollection 
                        End If
                        'REM05
                        strLinebuf = strLinebuf & IIf(IsDBNull(rsTCSMysql.Item("CertNo")), "", rsTCSMysql.Item("CertNo")).ToString.Trim & "^" 'NatureofCollection 

                        If rsTCSMysql.Item("ReasonForDeduction").ToString.StartsWith("F") Or rsTCSMysql.Item("ReasonForDeduction").ToString.StartsWith("G") Then
                            strLinebuf = strLinebuf & IIf(Trim(rsTCSMysql.Item("CentGovtPayYN").ToString) = "", "N^", Trim(rsTCSMysql.Item("CentGovtPayYN").ToString) & "^") ' CentGovtPayYN 30
                            If Trim(rsTCSMysql.Item("CentGovtPayChallan").ToString) <> "" Then
                                strLinebuf = strLinebuf & Trim(rsTCSMysql.Item("CentGovtPayChallan").ToString) & "^" ' CentGovtPayChallan 30
                                strLinebuf = strLinebuf & If(IsDate(rsTCSMysql.Item("CentGovtPayDate")), CDate(rsTCSMysql.Item("CentGovtPayDate")).ToString("ddMMyyyy"), "") & "^" ' CentGovtPayDate 30
                            Else
                                strLinebuf = strLinebuf & "^" ' OtherMoreThanFifty25 30
                                strLinebuf = strLinebuf & "^" ' OtherMoreThanFifty25 30
                            End If
                        Else
                            strLinebuf = strLinebuf & "^" ' OtherMoreThanFifty25 30
                            strLinebuf = strLinebuf & "^" ' OtherMoreThanFifty25 30
                            strLinebuf = strLinebuf & "^" ' OtherMoreThanFifty25 30
                        End If
                        strLinebuf = strLinebuf & "^" 'IfBlank = "" In case of Union/State/Center Govt. this is a Dropdown list. EmployerCategory
                        strLinebuf = strLinebuf & "^" 'PropertyType
                        strLinebuf = strLinebuf & "^" 'REM09 MajorHead
                        strLinebuf = strLinebuf & "^" 'REM09 Minorhead
                        strLinebuf = strLinebuf & "^" ' PRINDECODE
                        strLinebuf = strLinebuf & "^" ' 'PRINDESTATUS
                        strLinebuf = strLinebuf & "^" ' ' '33
                        strLinebuf = strLinebuf & "^" 'IfBlank = "" In case of Union/State/Center Govt. this is a Dropdown list. EmployerCategory
                        'PRINDEDOB
                        'PRINDEEMPREFNO

                        lnLineNumber = lnLineNumber + 1
                        longRowIndex = longRowIndex + 1

                        PrintLine(2, strLinebuf)

                    Loop
                    rsTCSMysql.Close()
                End If

            Next

            ' The text file must be closed so its content is flushed before the validation utility
            ' reads it.
            FileClose(2)
            MsgBox("e-TDS text File has been created successfully " & vbCrLf & " Please confirm FVU File with the same name that is .FVU File created on same path where you have saved the file." & vbCrLf & "If FVU File is created successfully you can submitt this file with CD along with the hard copy of Form No. 27A to NSDL", vbInformation)

        ElseIf cboReturnType.Text = "Revised" Then

            ' A Revised return writes no text here. If today's challan file is missing and the
            ' user answers No, strCINFilePath keeps whatever value it already had.
            If IO.File.Exists(strOutDirPath + "\" + frmAssesseeIndex.txtTAN.Text + Date.Now.ToString("ddMMyy") & ".csi") Then
                strCINFilePath = strOutDirPath + "\" + frmAssesseeIndex.txtTAN.Text + Date.Now.ToString("ddMMyy") & ".csi"
            Else
                If MsgBox("Do you want to give the Challan File of Challan Details of the Quarter downloaded from NSDL website. It is used for the Verification of challan details given in return and as per the NSDL records. (Mandatory)", vbInformation + vbYesNo) = vbYes Then

                    ImportChallanFile()

                End If
            End If


        End If

        ' Replace compares binary, so only a lowercase .txt is dropped; error.txt is then
        ' appended, so ret.txt becomes reterror.txt.
        strErrorDirPath = Replace(strErrorDirPath, ".txt", "", 1, , CompareMethod.Binary) & "error.txt"

        ' The .err path is derived from the .fvu path, so this line must run first: ret.txt
        ' becomes ret.fvu, then ret.err.
        strOutFilePath = Replace(strOutFilePath, ".txt", ".fvu")
        strErrorLogFile = Replace(strOutFilePath, ".fvu", ".err")

        ' Copy Acknowledgement Certificate if Revised Return of Current Finanical Year 

        CopyNSDLCertificate(strOutDirPath)

        ' The earlier .err file is deleted so a result from a previous run is not mistaken for
        ' this run's.
        If strErrorLogFile <> "" Then
            If IO.File.Exists(strErrorLogFile) Then
                My.Computer.FileSystem.DeleteFile(strErrorLogFile)
            End If
        End If

        ''''''''''''
        Dim strPDFFilePath As String
        Dim strZipFilePath As String

        ' The PDF name is TAN_143_quarter_financial year, for example TAN_143_Q2_202425.pdf. An
        ' older copy in str27APath is deleted first.
        strPDFFilePath = frmAssesseeIndex.txtTAN.Text & "_" & "143" & "_" & cboQuarter.Text & "_"
        strPDFFilePath = strPDFFilePath & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & ".pdf"

        'Compare If file exists
        If IO.File.Exists(str27APath & strPDFFilePath) Then
            'If file Exist then delete it.
            My.Computer.FileSystem.DeleteFile(str27APath & strPDFFilePath)
        End If

        ' Uppercasing lets .FVU match whatever its case, so ret.fvu becomes RET.zip. The rest of
        ' the path is uppercased too, which Windows paths ignore.
        strZipFilePath = strOutFilePath.ToUpper.Replace(".FVU", ".zip")

        'Compare If file exists
        If IO.File.Exists(strZipFilePath) Then
            'If file Exist then delete it.
            My.Computer.FileSystem.DeleteFile(strZipFilePath)
        End If

        Dim strExecPath As String
        Dim strExecPath1 As String

        Dim TpProc As New Process()
        If blnUseJarFile = True Then
            ' The jar is started through shell execute, so the program associated with .jar files
            ' runs it. strFVUVersion picks the file name.
            strExecPath1 = Application.StartupPath & "\FVU Current26\TDS_FVU_STANDALONE" & strFVUVersion & ".jar"

            If cboReturnType.Text = "Revised" Then
                ' Argument order: input text, error file, output .fvu, "0", version, "0", challan
                ' file. A Revised return adds the consolidated file. Each is quoted so paths with
                ' spaces stay single arguments.
                strExecArg = Chr(34) & strInFilePath & Chr(34) & " " & Chr(34) & strErrorDirPath & Chr(34) & " " & Chr(34) & strOutFilePath & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strFVUVersion & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strCINFilePath & Chr(34) & " " & Chr(34) & strConsolidateFilePath27EQ & Chr(34) & " "
            Else
                strExecArg = Chr(34) & strInFilePath & Chr(34) & " " & Chr(34) & strErrorDirPath & Chr(34) & " " & Chr(34) & strOutFilePath & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strFVUVersion & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strCINFilePath & Chr(34) & " "
            End If

            ' The message box is modal, so validation starts only after the user closes it.
            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbCrLf & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", vbInformation)

            With TpProc
                .StartInfo.UseShellExecute = True
                .StartInfo.Arguments = strExecArg
                .StartInfo.FileName = (strExecPath1)
                .Start()
            End With
        Else
            strExecPath = Application.StartupPath & "\FVU Current26\TPFVU" & strFVUVersion & ".exe"

            If cboReturnType.Text = "Revised" Then
                ' Here the executable path is the first token of the command line handed to Shell.
                strExecArg = Chr(34) & strExecPath & Chr(34) & " " & Chr(34) & strInFilePath & Chr(34) & " " & Chr(34) & strErrorDirPath & Chr(34) & " " & Chr(34) & strOutFilePath & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strFVUVersion & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strCINFilePath & Chr(34) & " " & Chr(34) & strConsolidateFilePath27EQ & Chr(34) & " "
            Else
                strExecArg = Chr(34) & strExecPath & Chr(34) & " " & Chr(34) & strInFilePath & Chr(34) & " " & Chr(34) & strErrorDirPath & Chr(34) & " " & Chr(34) & strOutFilePath & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strFVUVersion & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strCINFilePath & Chr(34) & " "
            End If

            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbCrLf & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", vbInformation)
            ' With Wait False, Shell returns at once and the timeout is ignored, so the utility is
            ' still running when this method ends.
            Shell(strExecArg, AppWinStyle.NormalFocus, False, -1)
        End If

        ' The counter is reset before the timers start. They are enabled right after validation is
        ' launched, not after it finishes.
        lnChallanCheckingCounter = 1
        timerChallan.Enabled = True
        timFVUZip.Enabled = True

        '''''''''''''''''''''


    End Sub

End Class
