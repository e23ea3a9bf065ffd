' Builds a quarterly 26Q e-TDS text return and then starts the FVU validator on it. The return is
' built from the deductor fields on the form, the challan grid, and the deductee rows tagged to
' each challan in that year's transaction table. For an Original return, the routine first finds
' or imports the challan .csi file. It then writes, to file number 2, one FH row, one BH row, and
' for each filled challan grid row a CD row followed by its DD rows. Every row is numbered from
' the shared counter lnLineNumber. A Revised return only finds or imports the .csi file and writes
' no rows. After either branch, the routine derives the .fvu, .err, error and .zip paths, deletes
' stale outputs, launches the validator and enables timerChallan and timFVUZip, but any runtime
' error ends the routine before that launch.
Imports System.Data.SqlClient
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no parameters and returns nothing. It reads the form controls, frmAssesseeIndex and
    ''' module-level paths such as strOutDirPath, strInFilePath, strOutFilePath, strErrorDirPath,
    ''' strCINFilePath and strFVUVersion, and it leaves its results in files and in some of those
    ''' same fields.
    ''' </summary>
    Private Sub GenerateETDSReturn()
        ' Active for the whole routine. Any failure, whether a query, a Substring on short text or
        ' a write, jumps to ErrHandler, which resumes at Exit_line. That path closes file 2 and
        ' leaves without launching the validator.
        On Error GoTo ErrHandler
        Dim strChallanRow As String, lngChallanCount As Long, lngTDSCount As Long

        Dim intChallanID As Long, strChallanCommandText As String
        Dim strSQL As String, strFileRow As String
        Dim lngIndex As Long, lngCounter As Long
        Dim oDataSetReader As SqlDataReader
        Dim oDataSetMysqlDR As MySqlDataReader
        Dim x As Double
        Dim j As Integer

        Dim strDeducteeType As String
        Dim lngYesX As Integer, blnChallanError As Boolean

        ' Only the exact texts Original and Revised pick a branch. Any other return type writes
        ' nothing and goes straight to the path handling and validator launch below.
        If cboReturnType.Text = "Original" Then
            ' A False result from the save dialog ends the routine before any .csi lookup, row or
            ' launch. The second argument joins 26 with the quarter text, so Q2 gives 26Q2.
            If OpenSaveDialog(txtDeductorName.Text, "26" & cboQuarter.Text, frmAssesseeIndex.txtTAN.Text) = False Then Exit Sub

            ' Government deductor types look for a .csi file only when at least one challan row
            ' fails the column 11 test below. Every other deductor type always looks for one.
            If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then

                blnChallanError = False
                ' Stops at the first filled row whose column 11 is blank or starts with C. For
                ' example, rows whose column 11 starts with B and then C stop on the second row
                ' with blnChallanError set.
                For lngYesX = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                    If sprChallan_Sheet1.Cells(lngYesX, 11).Text.Trim = "" Then
                        blnChallanError = True
                        Exit For
                    ElseIf (sprChallan_Sheet1.Cells(lngYesX, 11).Text.Substring(0, 1) = "C") Then
                        blnChallanError = True
                        Exit For
                    End If
                Next lngYesX
                ' When every column 11 value is filled and starts with a letter other than C, no
                ' lookup happens. strCINFilePath then keeps whatever path it already held, and
                ' that path goes to the validator later.
                If blnChallanError = True Then
                    ' The expected file is the frmAssesseeIndex TAN followed by today's date as
                    ' ddMMyy plus .csi, inside strOutDirPath. An existing file of that name is
                    ' reused; otherwise ImportChallanFile is called to supply one.
                    If Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi", FileAttribute.Normal) <> "" Then
                        strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
                    Else
                        ImportChallanFile()
                    End If
                End If
            Else
                ' The same lookup as above, run unconditionally for non-government deductor types.
                If Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi", FileAttribute.Normal) <> "" Then
                    strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
                Else
                    ImportChallanFile()
                End If
            End If

     
            ' Runs on whichever .csi path was chosen above, before any row is written.
            CheckTANName(strCINFilePath, True)

            ' lnLineNumber is the record number that opens every row. FH is 1, BH is 2, and each
            ' CD and DD row takes the next value in file order.
            lnLineNumber = 1
            strFileRow = ""
            ' Every field ends with a caret, so a row's field count equals its caret count and an
            ' empty field is a lone caret. Adding or dropping one caret shifts every later field
            ' in the row.
            strFileRow = strFileRow & lnLineNumber & "^"
            strFileRow = strFileRow & "FH" & "^"
            strFileRow = strFileRow & "NS1" & "^"
            strFileRow = strFileRow & "R" & "^"
            strFileRow = strFileRow & Date.Now.ToString("ddMMyyyy") & "^"
            ' The quarter number is the text after the first character, so Q3 gives 3.
            strFileRow = strFileRow & Val(cboQuarter.Text.Substring(1)) & "^"
            strFileRow = strFileRow & "D" & "^"
            strFileRow = strFileRow & frmAssesseeIndex.txtTAN.Text & "^"
            strFileRow = strFileRow & "1" & "^"

            ' The application's product name is written into the header, so it changes with the
            ' assembly's product name.
            strFileRow = strFileRow & Application.ProductName.ToString & "^"
            ' Seven empty fields close the FH row.
            strFileRow = strFileRow & "^"
            strFileRow = strFileRow & "^"
            strFileRow = strFileRow & "^"
            strFileRow = strFileRow & "^"
            strFileRow = strFileRow & "^"
            strFileRow = strFileRow & "^"
            strFileRow = strFileRow & "^"

            ' PrintLine writes to file number 2, which must already be open for output here. It is
            ' released by FileClose(2) after the challan loop, or at Exit_line after an error.
            PrintLine(2, strFileRow)

            'Deductor details
            strFileRow = ""
            lnLineNumber = lnLineNumber + 1
            strFileRow = strFileRow & lnLineNumber & "^"
            strFileRow = strFileRow & "BH" & "^"
            strFileRow = strFileRow & "1" & "^"
            ' The challan count is the number of filled grid rows, the same count the CD loop
            ' below walks. It therefore equals the number of CD rows written.
            strFileRow = strFileRow & sprChallan_Sheet1.NonEmptyRowCount & "^"
            strFileRow = strFileRow & "26Q" & "^"
            strFileRow = strFileRow & "" & "^"
            strFileRow = strFileRow & "" & "^"
            strFileRow = strFileRow & "" & "^"

            'TokeN No of TaN that was assigned previously
            If (txtPreviousAckNo.Text <> "") Then
                strFileRow = strFileRow & txtPreviousAckNo.Text & "^"
            Else
                strFileRow = strFileRow & "^"
            End If

            strFileRow = strFileRow & "^"
            strFileRow = strFileRow & "^"
            strFileRow = strFileRow & "^"
            ' The TAN is taken from frmAssesseeIndex, not from this form.
            strFileRow = strFileRow & frmAssesseeIndex.txtTAN.Text & "^"
            strFileRow = strFileRow & "^"
            strFileRow = strFileRow & txtPAN.Text & "^"
            ' Both year fields are six characters. With lblFY 2023-2024, Right(4) gives 2024 and
            ' Val(Right(2)) + 1 gives 25. Because + binds before &, the first field is 202425. The
            ' next field joins 2023 with 24, giving 202324.
            strFileRow = strFileRow & Microsoft.VisualBasic.Right(lblFY.Text, 4) & Val(Microsoft.VisualBasic.Right(lblFY.Text, 2)) + 1 & "^"
            strFileRow = strFileRow & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "^"
            strFileRow = strFileRow & cboQuarter.Text & "^"
            ' Only the deductor name is upper-cased. The other text fields keep their case.
            strFileRow = strFileRow & txtDeductorName.Text.Trim.ToUpper & "^"
            strFileRow = strFileRow & Trim(txtBranch.Text) & "^"

            strFileRow = strFileRow & Trim(txtFlatNo.Text) & "^"
            strFileRow = strFileRow & Trim(txtPremise.Text) & "^"
            strFileRow = strFileRow & Trim(txtRoad.Text) & "^"
            strFileRow = strFileRow & Trim(txtArea.Text) & "^"
            strFileRow = strFileRow & Trim(txtCity.Text) & "^"
            ' State names go through StateNameToCode here and for the responsible person's state.
            ' The separate state-code field further down uses EncodeState instead.
            strFileRow = strFileRow & GalreRen_TDS.StateNameToCode(cboState.Text) & "^"
            strFileRow = strFileRow & Trim(txtPIN.Text) & "^"
            strFileRow = strFileRow & Trim(txtEmail.Text) & "^"
            strFileRow = strFileRow & Trim(txtSTD.Text) & "^"
            strFileRow = strFileRow & Trim(txtPhone.Text) & "^"

            ' Only the exact text Yes gives Y; blank or any other text gives N. The responsible
            ' person's flag below follows the same rule.
            If cboAddressChange.Text = "Yes" Then
                strFileRow = strFileRow & "Y" & "^"
            Else
                strFileRow = strFileRow & "N" & "^"
            End If

            'Set DeductorType
            strFileRow = strFileRow & GalreRen_TDS.EncodeDeductorType(cboDeductorType.Text) & "^"


            strFileRow = strFileRow & Trim(txtPRName.Text) & "^"
            strFileRow = strFileRow & Trim(txtPRDesignation.Text) & "^"

            strFileRow = strFileRow & Trim(txtPRFlat.Text) & "^"
            strFileRow = strFileRow & Trim(txtPRPremise.Text) & "^"
            strFileRow = strFileRow & Trim(txtPRRoad.Text) & "^"
            strFileRow = strFileRow & Trim(txtPRArea.Text) & "^"
            strFileRow = strFileRow & Trim(txtPRTown.Text) & "^"
            strFileRow = strFileRow & GalreRen_TDS.StateNameToCode(cboPRState.Text) & "^"
            strFileRow = strFileRow & Trim(txtPRPIN.Text) & "^"
            strFileRow = strFileRow & Trim(txtPREmail.Text) & "^"

            strFileRow = strFileRow & Trim(txtPRMobileNo.Text) & "^"
            strFileRow = strFileRow & Trim(txtPRSTD.Text) & "^"
            strFileRow = strFileRow & Trim(txtPRPhone.Text) & "^"

            If cboPRChangeINAddress.Text = "Yes" Then
                strFileRow = strFileRow & "Y" & "^"
            Else
                strFileRow = strFileRow & "N" & "^"
            End If

            'Payment related details
            x = 0
            ' Sums column 10 over every filled challan row, with Val reading a blank cell as 0.
            ' Rows of 1500 and 250.5 give 1750.50. FormatNumber forces two decimals and a leading
            ' digit, with no grouping separator.
            For j = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                x = x + Val(sprChallan_Sheet1.Cells(j, 10).Value)
            Next
            strFileRow = strFileRow & FormatNumber(x, 2, TriState.True, TriState.False, TriState.False) & "^"

            strFileRow = strFileRow & "^" & "^" & "^" 'Latecode,Penaltybscode,penaltyserialnumber


            strFileRow = strFileRow & "N" & "^"  'ChallanEnquiry
            ' Uses the same test as the previous acknowledgement field above, so Y appears exactly
            ' when that field is filled.
            If (txtPreviousAckNo.Text <> "") Then
                strFileRow = strFileRow & "Y" & "^"  'TRACENEnquiry
            Else
                strFileRow = strFileRow & "N" & "^"  'TRACENEnquiry
            End If
            strFileRow = strFileRow & "^"

            ' Holds the one-letter deductor type code despite its name. It drives the state-code
            ' and ministry fields below.
            strDeducteeType = GalreRen_TDS.EncodeDeductorType(cboDeductorType.Text)
            'Deductor state code
            If (strDeducteeType = "S" Or strDeducteeType = "E" Or strDeducteeType = "H" Or strDeducteeType = "N") Then
                strFileRow = strFileRow & GalreRen_TDS.EncodeState(cboState.Text) & "^"
            Else
                strFileRow = strFileRow & "" & "^"
            End If

            strFileRow = strFileRow & txtPAOCode.Text & "^"

            strFileRow = strFileRow & txtDDOCode.Text & "^"

            ' SelectedIndex is zero-based, so the first ministry is passed as 1, and with nothing
            ' selected -1 becomes 0. Codes A, D and G always get a ministry value. Codes E, H, L
            ' and N get one only when the combo text is not blank. All other codes get an empty
            ' field.
            If (strDeducteeType = "A" Or strDeducteeType = "D" Or strDeducteeType = "G") Then
                strFileRow = strFileRow & GalreRen_TDS.EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^"
            ElseIf (strDeducteeType = "E" Or strDeducteeType = "H" Or strDeducteeType = "L" Or strDeducteeType = "N") And cboMinistry.Text <> "" Then
                strFileRow = strFileRow & GalreRen_TDS.EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^"
            Else
                strFileRow = strFileRow & "" & "^"
            End If

            ' Non-blank text is written as typed, without trimming. Text made only of spaces gives
            ' an empty field.
            If Trim(txtMinistryOther.Text) <> "" Then
                strFileRow = strFileRow & txtMinistryOther.Text & "^" 'NameOfMinistryorDepartmentOther
            Else
                strFileRow = strFileRow & "" & "^"
            End If

            ' These alternate contacts, codes and the GSTIN are written without Trim, unlike the
            ' address fields above.
            strFileRow = strFileRow & txtPRPAN.Text & "^"
            strFileRow = strFileRow & txtPAORegNo.Text & "^"
            strFileRow = strFileRow & txtDDORegNo.Text & "^"
            strFileRow = strFileRow & txtAltSTD.Text & "^"
            strFileRow = strFileRow & txtAltPhone.Text & "^"
            strFileRow = strFileRow & txtAltEmail.Text & "^"
            strFileRow = strFileRow & txtPRAltSTD.Text & "^"
            strFileRow = strFileRow & txtPRAltPhone.Text & "^"
            strFileRow = strFileRow & txtPRAltEmail.Text & "^"
            strFileRow = strFileRow & txtAIN.Text & "^"
            strFileRow = strFileRow & frmAssesseeIndex.txtGSTIN.Text & "^"


            ' Two trailing empty fields end the BH row.
            strFileRow = strFileRow & "^"
            strFileRow = strFileRow & "^"

            PrintLine(2, strFileRow)

            ' Moves the counter to the first CD row's number, 3.
            lnLineNumber = lnLineNumber + 1

            strFileRow = ""
            lngChallanCount = 0

            ' The table name embeds lblFY, and a value such as 2023-2024 contains a hyphen, so the
            ' name must be delimited. SQL Server uses square brackets and MySQL uses backticks.
            If GalreRen_TDS.blnIsMySql = False Then
                strChallanCommandText = "[TDS_NonSalaryTDSTransaction_" & lblFY.Text & "]"
            Else
                strChallanCommandText = "`TDS_NonSalaryTDSTransaction_" & lblFY.Text & "`"
            End If
            DataGateway.CheckDatabaseConnection()

            'Write challan data and deductee data
            For lngIndex = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1 'challans

                ' Column 1 holds the challan ID that transaction rows carry in TagedChallanID. Val
                ' turns a blank cell into 0.
                intChallanID = Val(sprChallan_Sheet1.Cells(lngIndex, 1).Value)

                'Get the number of transaction rows against this one row in challan
                strSQL = "Select Count(*) as TDSRowCount From " & strChallanCommandText & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And TagedChallanID = " & intChallanID & " And ReturnType='" & cboReturnType.Text & "'"

                ' The count uses the same filter (assessee, challan ID and return type) as the DD
                ' query further down. The count in the CD row therefore matches the number of DD
                ' rows written after it.
                If GalreRen_TDS.blnIsMySql = False Then
                    oDataSetReader = Connect.GetReader(strSQL)
                    If oDataSetReader.Read Then
                        ' A NULL count is read as 0. COUNT(*) without GROUP BY always returns one
                        ' row, so the Else path is only a fallback.
                        lngTDSCount = Val(IIf(IsDBNull(oDataSetReader("TDSRowCount")), 0, oDataSetReader("TDSRowCount")))
                    Else
                        lngTDSCount = 0
                    End If
                    oDataSetReader.Close()
                Else

                    oDataSetMysqlDR = Connect.GetReaderMysql(strSQL)

                    If oDataSetMysqlDR.Read Then
                        lngTDSCount = Val(IIf(IsDBNull(oDataSetMysqlDR("TDSRowCount")), 0, oDataSetMysqlDR("TDSRowCount")))
                    Else
                        lngTDSCount = 0
                    End If
                    oDataSetMysqlDR.Close()

                End If

                strFileRow = ""

                strFileRow = strFileRow & lnLineNumber & "^"
                strFileRow = strFileRow & "CD" & "^"
                strFileRow = strFileRow & "1" & "^"
                strFileRow = strFileRow & lngIndex + 1 & "^"
                strFileRow = strFileRow & lngTDSCount & "^"
                ' Column 10 above zero gives N; zero, negative or blank gives Y. Both paths add
                ' the same five empty fields after the flag.
                If (Val(sprChallan_Sheet1.Cells(lngIndex, 10).Value) > 0) Then
                    strFileRow = strFileRow & "N" & "^"
                    strFileRow = strFileRow & "^" & "^" & "^" & "^" & "^"
                Else
                    strFileRow = strFileRow & "Y" & "^"
                    strFileRow = strFileRow & "^" & "^" & "^" & "^" & "^"
                End If


                ' Column 11 decides where column 13 goes. When it is blank or starts with C,
                ' column 13 fills the first of three fields; any other first letter puts it in the
                ' third. A fourth empty field follows either way, so the row width never changes.
                If sprChallan_Sheet1.Cells(lngIndex, 11).Text.Trim = "" Then
                    strFileRow = strFileRow & sprChallan_Sheet1.Cells(lngIndex, 13).Text & "^" 'Challan Sr. No.
                    strFileRow = strFileRow & "" & "^"  'oltas receipt No.
                    strFileRow = strFileRow & "" & "^"
                    strFileRow = strFileRow & "^"
                Else
                    If (sprChallan_Sheet1.Cells(lngIndex, 11).Text.Substring(0, 1) = "C") Then
                        strFileRow = strFileRow & sprChallan_Sheet1.Cells(lngIndex, 13).Text & "^" 'Challan Sr. No.
                        strFileRow = strFileRow & "" & "^"  'oltas receipt No.
                        strFileRow = strFileRow & "" & "^"
                        strFileRow = strFileRow & "^"
                    Else
                        strFileRow = strFileRow & "" & "^"
                        strFileRow = strFileRow & "" & "^"
                        strFileRow = strFileRow & sprChallan_Sheet1.Cells(lngIndex, 13).Text & "^"
                        strFileRow = strFileRow & "^"
                    End If
                End If


                ' Both paths write the trimmed column 12 and then one empty field, so the output
                ' is the same whether or not the cell is filled.
                If sprChallan_Sheet1.Cells(lngIndex, 12).Text.Trim.Length > 0 Then
                    strFileRow = strFileRow & sprChallan_Sheet1.Cells(lngIndex, 12).Text.Trim & "^"
                    strFileRow = strFileRow & "^"
                Else
                    strFileRow = strFileRow & sprChallan_Sheet1.Cells(lngIndex, 12).Text.Trim & "^"
                    strFileRow = strFileRow & "^"
                End If

                ' Column 14 is written as ddMMyyyy when IsDate accepts it, and as an empty field
                ' otherwise.
                If IsDate(sprChallan_Sheet1.Cells(lngIndex, 14).Text) Then 'deposit date
                    strFileRow = strFileRow & CDate(sprChallan_Sheet1.Cells(lngIndex, 14).Text).ToString("ddMMyyyy") & "^"
                Else
                    strFileRow = strFileRow & "" & "^"
                End If

                ' Three empty fields; the caret that closes the third one is added two lines down.
                strFileRow = strFileRow & "" & "^"
                strFileRow = strFileRow & "" & "^"
                strFileRow = strFileRow & ""

                strFileRow = strFileRow & "^"
                ' Grid amounts from columns 4, 5, 6, 7, 9 and 10 are written in that order, and a
                ' blank cell prints as 0.00. Column 8 is written later, after the interest fields.
                strFileRow = strFileRow & FormatNumber(Val(sprChallan_Sheet1.Cells(lngIndex, 4).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'other than company (Tax)
                strFileRow = strFileRow & FormatNumber(Val(sprChallan_Sheet1.Cells(lngIndex, 5).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'Company (Tax)
                strFileRow = strFileRow & FormatNumber(Val(sprChallan_Sheet1.Cells(lngIndex, 6).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'Other Than Co. (Surcharge)
                strFileRow = strFileRow & FormatNumber(Val(sprChallan_Sheet1.Cells(lngIndex, 7).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'Companies (Surcharge)
                strFileRow = strFileRow & FormatNumber(Val(sprChallan_Sheet1.Cells(lngIndex, 9).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'Education Cess
                ' The doubled caret after column 10 adds one empty field.
                strFileRow = strFileRow & FormatNumber(Val(sprChallan_Sheet1.Cells(lngIndex, 10).Value), 2, TriState.True, TriState.False, TriState.False) & "^^"

                ' The CD row built so far is held here because strFileRow is reused for the SUM
                ' query text.
                strChallanRow = strFileRow
                ' An aggregate without GROUP BY returns one row even when no transaction is tagged
                ' to this challan. Its sums are then NULL, and the IsDBNull checks below turn them
                ' into 0.00. The filter matches the count query above.
                strFileRow = "SELECT SUM(TDS) AS IncomeTax,Sum(Surcharge) as TotalSC,Sum(EduCess) as TotalEC, SUM(TotalTDS) AS TDSDeposited  " & _
                "From " & strChallanCommandText & " WHERE AssesseeNo = " & lblAssesseeNo.Text & " AND TagedChallanID = " & intChallanID & " And ReturnType = '" & cboReturnType.Text & "' ;"

                If GalreRen_TDS.blnIsMySql = False Then
                    oDataSetReader = Connect.GetReader(strFileRow)
                    If oDataSetReader.Read Then
                        ' Rebuilds the row from strChallanRow, which discards the query text.
                        ' TDSDeposited fills the first and last of the five fields, around the
                        ' tax, surcharge and cess totals. For example, tagged rows with TotalTDS
                        ' 1000 and 500 give 1500.00 in both places.
                        strFileRow = strChallanRow & FormatNumber(IIf(IsDBNull(oDataSetReader("TDSDeposited")), 0, oDataSetReader("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strFileRow = strFileRow & FormatNumber(IIf(IsDBNull(oDataSetReader("IncomeTax")), 0, oDataSetReader("IncomeTax")), 2, TriState.True, TriState.False, TriState.False) & "^" 'Tax
                        strFileRow = strFileRow & FormatNumber(IIf(IsDBNull(oDataSetReader("TotalSC")), 0, oDataSetReader("TotalSC")), 2, TriState.True, TriState.False, TriState.False) & "^" 'Surcharge
                        strFileRow = strFileRow & FormatNumber(IIf(IsDBNull(oDataSetReader("TotalEC")), 0, oDataSetReader("TotalEC")), 2, TriState.True, TriState.False, TriState.False) & "^" '' Education Cess
                        strFileRow = strFileRow & FormatNumber(IIf(IsDBNull(oDataSetReader("TDSDeposited")), 0, oDataSetReader("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                    Else
                        ' Used only if no row comes back. The five zeros keep the same width as
                        ' the Then path.
                        strFileRow = strChallanRow & "0.00" & "^"
                        strFileRow = strFileRow & "0.00" & "^"
                        strFileRow = strFileRow & "0.00" & "^"
                        strFileRow = strFileRow & "0.00" & "^"
                        strFileRow = strFileRow & "0.00" & "^"
                    End If
                    oDataSetReader.Close()
                Else
                    ' MySQL version of the same rebuild. Both branches must write the same five
                    ' fields in the same order.
                    oDataSetMysqlDR = Connect.GetReaderMysql(strFileRow)
                    If oDataSetMysqlDR.Read Then
                        strFileRow = strChallanRow & FormatNumber(IIf(IsDBNull(oDataSetMysqlDR("TDSDeposited")), 0, oDataSetMysqlDR("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strFileRow = strFileRow & FormatNumber(IIf(IsDBNull(oDataSetMysqlDR("IncomeTax")), 0, oDataSetMysqlDR("IncomeTax")), 2, TriState.True, TriState.False, TriState.False) & "^" 'Tax
                        strFileRow = strFileRow & FormatNumber(IIf(IsDBNull(oDataSetMysqlDR("TotalSC")), 0, oDataSetMysqlDR("TotalSC")), 2, TriState.True, TriState.False, TriState.False) & "^" 'Surcharge
                        strFileRow = strFileRow & FormatNumber(IIf(IsDBNull(oDataSetMysqlDR("TotalEC")), 0, oDataSetMysqlDR("TotalEC")), 2, TriState.True, TriState.False, TriState.False) & "^" '' Education Cess
                        strFileRow = strFileRow & FormatNumber(IIf(IsDBNull(oDataSetMysqlDR("TDSDeposited")), 0, oDataSetMysqlDR("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^"
                    Else
                        strFileRow = strChallanRow & "0.00" & "^"
                        strFileRow = strFileRow & "0.00" & "^"
                        strFileRow = strFileRow & "0.00" & "^"
                        strFileRow = strFileRow & "0.00" & "^"
                        strFileRow = strFileRow & "0.00" & "^"
                    End If
                    oDataSetMysqlDR.Close()
                End If

                ' Column 16 and then column 17 follow as two-decimal amounts, then one empty
                ' field.
                strFileRow = strFileRow & FormatNumber(Val(sprChallan_Sheet1.Cells(lngIndex, 16).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                strFileRow = strFileRow & FormatNumber(Val(sprChallan_Sheet1.Cells(lngIndex, 17).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'Interest
                strFileRow = strFileRow & "" & "^" 'Others

                ' The book-adjustment flag comes from column 11. Blank gives an empty field, a
                ' first letter B gives Y and any other first letter gives N. One empty field
                ' always follows.
                If sprChallan_Sheet1.Cells(lngIndex, 11).Text.Trim = "" Then
                    strFileRow = strFileRow & "^" 'book adjustment
                    strFileRow = strFileRow & "^" 'book identification no
                Else
                    If sprChallan_Sheet1.Cells(lngIndex, 11).Text.Substring(0, 1) = "B" Then
                        strFileRow = strFileRow & "Y" & "^" 'book adjustment
                        strFileRow = strFileRow & "^" 'book identification no
                    Else
                        strFileRow = strFileRow & "N" & "^" 'book adjustment
                        strFileRow = strFileRow & "^" 'book identification no
                    End If
                End If
                strFileRow = strFileRow & FormatNumber(Val(sprChallan_Sheet1.Cells(lngIndex, 8).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'Total

                ' A non-blank group code needs at least three characters, because Substring(0, 3)
                ' takes exactly the first three. A shorter one raises an error that ends
                ' generation through ErrHandler.
                If (sprChallan_Sheet1.Cells(lngIndex, 15).Text.Trim = "") Then 'group code
                    strFileRow = strFileRow & "" & "^"
                Else
                    strFileRow = strFileRow & sprChallan_Sheet1.Cells(lngIndex, 15).Text.Substring(0, 3) & "^"
                End If

                ' The CD row is written before its DD rows, so each challan's deductees follow it
                ' directly in the file.
                PrintLine(2, strFileRow)
                lnLineNumber = lnLineNumber + 1

                strFileRow = ""

                ' Ordering by ID keeps deductee serials in ID order. lngCounter restarts at 1 for
                ' every challan, so the first deductee of challan 2 carries 2 and then 1 in its
                ' two serial fields.
                strSQL = "Select * From " & strChallanCommandText & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TagedChallanID=" & intChallanID & " Order by ID"
                lngCounter = 1
                ' The SqlClient and MySQL loops build the DD row the same way, so any field change
                ' must be made in both loops.
                If GalreRen_TDS.blnIsMySql = False Then
                    oDataSetReader = Connect.GetReader(strSQL)
                    Do While oDataSetReader.Read
                        strFileRow = ""
                        strFileRow = strFileRow & lnLineNumber & "^"
                        strFileRow = strFileRow & "DD" & "^"
                        strFileRow = strFileRow & "1" & "^"
                        strFileRow = strFileRow & lngIndex + 1 & "^"
                        strFileRow = strFileRow & lngCounter & "^"
                        strFileRow = strFileRow & "O" & "^"
                        strFileRow = strFileRow & "" & "^"

                        strFileRow = strFileRow & IIf(IsDBNull(oDataSetReader("DeducteeCode")), "", oDataSetReader("DeducteeCode")).ToString & "^"
                        strFileRow = strFileRow & "" & "^"
                        strFileRow = strFileRow & Trim(IIf(IsDBNull(oDataSetReader("PAN")), "", oDataSetReader("PAN"))) & "^"
                        strFileRow = strFileRow & "" & "^"

                        ' When the PAN is one of the three listed words, it is repeated in the
                        ' next field and GoTo skips the empty field. Any other PAN gets an empty
                        ' field there instead, so either way exactly one field is added.
                        Select Case Trim(IIf(IsDBNull(oDataSetReader("PAN")), "", oDataSetReader("PAN")))
                            Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL"
                                strFileRow = strFileRow & Trim(IIf(IsDBNull(oDataSetReader("PAN")), "", oDataSetReader("PAN"))) & "^"
                                GoTo Line1
                        End Select
                        strFileRow = strFileRow & "" & "^"
Line1:
                        strFileRow = strFileRow & Trim(IIf(IsDBNull(oDataSetReader("DeducteeName")), "", oDataSetReader("DeducteeName"))) & "^"
                        strFileRow = strFileRow & FormatNumber(Val(IIf(IsDBNull(oDataSetReader("TDS")), 0, oDataSetReader("TDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strFileRow = strFileRow & FormatNumber(Val(IIf(IsDBNull(oDataSetReader("Surcharge")), 0, oDataSetReader("Surcharge"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strFileRow = strFileRow & FormatNumber(Val(IIf(IsDBNull(oDataSetReader("EduCess")), 0, oDataSetReader("EduCess"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        ' TotalTDS fills two fields. The first is followed by one extra empty
                        ' field and the second by two.
                        strFileRow = strFileRow & FormatNumber(Val(IIf(IsDBNull(oDataSetReader("TotalTDS")), 0, oDataSetReader("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" & "^"
                        strFileRow = strFileRow & FormatNumber(Val(IIf(IsDBNull(oDataSetReader("TotalTDS")), 0, oDataSetReader("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" & "^" & "^"
                        strFileRow = strFileRow & FormatNumber(Val(IIf(IsDBNull(oDataSetReader("AmountPaid")), 0, oDataSetReader("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'amount
                        ' A NULL date becomes an empty string, which IsDate rejects, so the field
                        ' is left empty.
                        If IsDate(IIf(IsDBNull(oDataSetReader("PaymentDate")), "", oDataSetReader("PaymentDate"))) Then
                            strFileRow = strFileRow & CDate(IIf(IsDBNull(oDataSetReader("PaymentDate")), "", oDataSetReader("PaymentDate"))).ToString("ddMMyyyy") & "^"
                        Else
                            strFileRow = strFileRow & "" & "^"
                        End If
                        ' The deduction date is written only when TotalTDS is above zero and the
                        ' stored value parses as a date. One extra empty field follows in every
                        ' case.
                        If Val(IIf(IsDBNull(oDataSetReader("TotalTDS")), 0, oDataSetReader("TotalTDS"))) <= 0 Then
                            strFileRow = strFileRow & "^" & "^"
                        Else
                            If IsDate(IIf(IsDBNull(oDataSetReader("DeductionDate")), "", oDataSetReader("DeductionDate"))) Then
                                strFileRow = strFileRow & CDate(IIf(IsDBNull(oDataSetReader("DeductionDate")), "", oDataSetReader("DeductionDate"))).ToString("ddMMyyyy") & "^" & "^"
                            Else
                                strFileRow = strFileRow & "^" & "^"
                            End If
                        End If
                        ' When AmountPaid is positive, the rate is computed from the amounts:
                        ' TotalTDS 1000 on AmountPaid 10000 gives 10.0000, and the positive check
                        ' keeps the division off zero. Otherwise the stored Rate is rounded to
                        ' four places. With the leading digit turned off there, 0.5 prints as
                        ' .5000.
                        If Val(IIf(IsDBNull(oDataSetReader("AmountPaid")), 0, oDataSetReader("AmountPaid"))) > 0 Then
                            strFileRow = strFileRow & FormatNumber(Val(IIf(IsDBNull(oDataSetReader("TotalTDS")), 0, oDataSetReader("TotalTDS"))) / Val(IIf(IsDBNull(oDataSetReader("AmountPaid")), 0, oDataSetReader("AmountPaid"))) * 100, 4, TriState.True, TriState.False, TriState.False) & "^" & "^"
                        Else
                            strFileRow = strFileRow & FormatNumber(Math.Round(Val(IIf(IsDBNull(oDataSetReader("Rate")), 0, oDataSetReader("Rate"))), 4), 4, TriState.False, TriState.False, TriState.False) & "^" & "^"
                        End If
                        ' Two empty fields.
                        strFileRow = strFileRow & "^" & "^"
                        ' Only the first character of a non-blank reason is written. Blank or not,
                        ' this block adds exactly three fields.
                        If IIf(IsDBNull(oDataSetReader("ReasonForDeduction")), "", oDataSetReader("ReasonForDeduction")).ToString.Trim = "" Then
                            strFileRow = strFileRow & "^^^"
                        Else
                            strFileRow = strFileRow & IIf(IsDBNull(oDataSetReader("ReasonForDeduction")), "", oDataSetReader("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^" & "^" & "^"
                        End If
                        ' 92D is written as 2AA. Any other non-blank code is cut to its last three
                        ' characters, so 194J gives 94J, and a code of three or fewer characters
                        ' is kept whole.
                        If IIf(IsDBNull(oDataSetReader("ReturnSecCode")), "", oDataSetReader("ReturnSecCode")).ToString.Trim <> "" Then
                            If IIf(IsDBNull(oDataSetReader("ReturnSecCode")), "", oDataSetReader("ReturnSecCode")).ToString.Trim = "92D" Then
                                strFileRow = strFileRow & "2AA" & "^"
                            Else
                                strFileRow = strFileRow & Microsoft.VisualBasic.Right(IIf(IsDBNull(oDataSetReader("ReturnSecCode")), "", oDataSetReader("ReturnSecCode")).ToString.Trim, 3) & "^"
                            End If

                        Else
                            strFileRow = strFileRow & "^"
                        End If
                        ' The certificate number is followed by eight empty fields.
                        strFileRow = strFileRow & IIf(IsDBNull(oDataSetReader("CertNo")), "", oDataSetReader("CertNo")).ToString.Trim & "^"
                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^" & "^" & "^"
                        strFileRow = strFileRow & "^"

                        'Section
                        'AmtSec194N
                        If (oDataSetReader("TDSSection").ToString.StartsWith("194N") And Not oDataSetReader("TDSSection").ToString.StartsWith("194NF") And Not oDataSetReader("TDSSection").ToString.StartsWith("194NFT")) Then
                            strFileRow = strFileRow & Format(Val(oDataSetReader("AmtSec194N").ToString), "0.00").ToString & "^"
                        Else
                            strFileRow = strFileRow & "^"
                        End If

                        'AmtSec194NF20L 
                        If (oDataSetReader("TDSSection").ToString.StartsWith("194NF")) Then
                            strFileRow = strFileRow & Format(Val(oDataSetReader("AmtSec194NF20L").ToString), "0.00").ToString & "^"
                        Else
                            strFileRow = strFileRow & "^"
                        End If

                        'AmtSec194NF1Crore
                        If (oDataSetReader("TDSSection").ToString.StartsWith("194NF")) Then
                            strFileRow = strFileRow & Format(Val(oDataSetReader("AmtSec194NF1Crore").ToString), "0.00").ToString & "^"
                        Else
                            strFileRow = strFileRow & "^"
                        End If

                        'AmtSec194N3Crore
                        If (oDataSetReader("TDSSection").ToString.StartsWith("194NC")) Then
                            strFileRow = strFileRow & Format(Val(oDataSetReader("AmtSec194N3Crore").ToString), "0.00").ToString & "^"
                        Else
                            strFileRow = strFileRow & "^"
                        End If

                        'AmtSec194NF20L3Crore
                        If (oDataSetReader("TDSSection").ToString.StartsWith("194NFT")) Then
                            strFileRow = strFileRow & Format(Val(oDataSetReader("AmtSec194NF20L3Crore").ToString), "0.00").ToString & "^"
                        Else
                            strFileRow = strFileRow & "^"
                        End If

                        'AmtSec194NFT3Crore
                        If (oDataSetReader("TDSSection").ToString.StartsWith("194NFT")) Then
                            strFileRow = strFileRow & Format(Val(oDataSetReader("AmtSec194NFT3Crore").ToString), "0.00").ToString & "^"
                        Else
                            strFileRow = strFileRow & "^"
                        End If

                        ' Five trailing empty fields end the DD row.
                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^"

                        ' Both counters advance before PrintLine, but the row already holds the
                        ' old values, so the next DD row gets the next numbers.
                        lnLineNumber = lnLineNumber + 1
                        lngCounter = lngCounter + 1
                        PrintLine(2, strFileRow)
                    Loop
                    oDataSetReader.Close()
                Else
                    ' MySQL copy of the loop above. Keep the fields, their order and their carets
                    ' identical to it.
                    oDataSetMysqlDR = Connect.GetReaderMysql(strSQL)
                    Do While oDataSetMysqlDR.Read
                        strFileRow = ""
                        strFileRow = strFileRow & lnLineNumber & "^"
                        strFileRow = strFileRow & "DD" & "^"
                        strFileRow = strFileRow & "1" & "^"
                        strFileRow = strFileRow & lngIndex + 1 & "^"
                        strFileRow = strFileRow & lngCounter & "^"
                        strFileRow = strFileRow & "O" & "^"
                        strFileRow = strFileRow & "" & "^"

                        strFileRow = strFileRow & IIf(IsDBNull(oDataSetMysqlDR("DeducteeCode")), "", oDataSetMysqlDR("DeducteeCode")).ToString & "^"
                        strFileRow = strFileRow & "" & "^"
                        strFileRow = strFileRow & Trim(IIf(IsDBNull(oDataSetMysqlDR("PAN")), "", oDataSetMysqlDR("PAN"))) & "^"
                        strFileRow = strFileRow & "" & "^"

                        Select Case Trim(IIf(IsDBNull(oDataSetMysqlDR("PAN")), "", oDataSetMysqlDR("PAN")))
                            Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL"
                                strFileRow = strFileRow & Trim(IIf(IsDBNull(oDataSetMysqlDR("PAN")), "", oDataSetMysqlDR("PAN"))) & "^"
                                GoTo Line2
                        End Select
                        strFileRow = strFileRow & "" & "^"
Line2:
                        strFileRow = strFileRow & Trim(IIf(IsDBNull(oDataSetMysqlDR("DeducteeName")), "", oDataSetMysqlDR("DeducteeName"))) & "^"
                        strFileRow = strFileRow & FormatNumber(Val(IIf(IsDBNull(oDataSetMysqlDR("TDS")), 0, oDataSetMysqlDR("TDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strFileRow = strFileRow & FormatNumber(Val(IIf(IsDBNull(oDataSetMysqlDR("Surcharge")), 0, oDataSetMysqlDR("Surcharge"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strFileRow = strFileRow & FormatNumber(Val(IIf(IsDBNull(oDataSetMysqlDR("EduCess")), 0, oDataSetMysqlDR("EduCess"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strFileRow = strFileRow & FormatNumber(Val(IIf(IsDBNull(oDataSetMysqlDR("TotalTDS")), 0, oDataSetMysqlDR("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" & "^"
                        strFileRow = strFileRow & FormatNumber(Val(IIf(IsDBNull(oDataSetMysqlDR("TotalTDS")), 0, oDataSetMysqlDR("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" & "^" & "^"
                        strFileRow = strFileRow & FormatNumber(Val(IIf(IsDBNull(oDataSetMysqlDR("AmountPaid")), 0, oDataSetMysqlDR("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'amount
                        If IsDate(IIf(IsDBNull(oDataSetMysqlDR("PaymentDate")), "", oDataSetMysqlDR("PaymentDate"))) Then
                            strFileRow = strFileRow & CDate(IIf(IsDBNull(oDataSetMysqlDR("PaymentDate")), "", oDataSetMysqlDR("PaymentDate"))).ToString("ddMMyyyy") & "^"
                        Else
                            strFileRow = strFileRow & "" & "^"
                        End If
                        If Val(IIf(IsDBNull(oDataSetMysqlDR("TotalTDS")), 0, oDataSetMysqlDR("TotalTDS"))) <= 0 Then
                            strFileRow = strFileRow & "^" & "^"
                        Else
                            If IsDate(IIf(IsDBNull(oDataSetMysqlDR("DeductionDate")), "", oDataSetMysqlDR("DeductionDate"))) Then
                                strFileRow = strFileRow & CDate(IIf(IsDBNull(oDataSetMysqlDR("DeductionDate")), "", oDataSetMysqlDR("DeductionDate"))).ToString("ddMMyyyy") & "^" & "^"
                            Else
                                strFileRow = strFileRow & "^" & "^"
                            End If
                        End If
                        If Val(IIf(IsDBNull(oDataSetMysqlDR("AmountPaid")), 0, oDataSetMysqlDR("AmountPaid"))) > 0 Then
                            strFileRow = strFileRow & FormatNumber(Val(IIf(IsDBNull(oDataSetMysqlDR("TotalTDS")), 0, oDataSetMysqlDR("TotalTDS"))) / Val(IIf(IsDBNull(oDataSetMysqlDR("AmountPaid")), 0, oDataSetMysqlDR("AmountPaid"))) * 100, 4, TriState.True, TriState.False, TriState.False) & "^" & "^"
                        Else
                            strFileRow = strFileRow & FormatNumber(Math.Round(Val(IIf(IsDBNull(oDataSetMysqlDR("Rate")), 0, oDataSetMysqlDR("Rate"))), 4), 4, TriState.False, TriState.False, TriState.False) & "^" & "^"
                        End If
                        strFileRow = strFileRow & "^" & "^"
                        If IIf(IsDBNull(oDataSetMysqlDR("ReasonForDeduction")), "", oDataSetMysqlDR("ReasonForDeduction")).ToString.Trim = "" Then
                            strFileRow = strFileRow & "^^^"
                        Else
                            strFileRow = strFileRow & IIf(IsDBNull(oDataSetMysqlDR("ReasonForDeduction")), "", oDataSetMysqlDR("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^" & "^" & "^"
                        End If
                        If IIf(IsDBNull(oDataSetMysqlDR("ReturnSecCode")), "", oDataSetMysqlDR("ReturnSecCode")).ToString.Trim <> "" Then
                            If IIf(IsDBNull(oDataSetMysqlDR("ReturnSecCode")), "", oDataSetMysqlDR("ReturnSecCode")).ToString.Trim = "92D" Then
                                strFileRow = strFileRow & "2AA" & "^"
                            Else
                                strFileRow = strFileRow & Microsoft.VisualBasic.Right(IIf(IsDBNull(oDataSetMysqlDR("ReturnSecCode")), "", oDataSetMysqlDR("ReturnSecCode")).ToString.Trim, 3) & "^"
                            End If

                        Else
                            strFileRow = strFileRow & "^"
                        End If
                        strFileRow = strFileRow & IIf(IsDBNull(oDataSetMysqlDR("CertNo")), "", oDataSetMysqlDR("CertNo")).ToString.Trim & "^"
                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^" & "^" & "^"
                        strFileRow = strFileRow & "^"

                        'Section
                        'AmtSec194N
                        If (oDataSetMysqlDR("TDSSection").ToString.StartsWith("194N") And Not oDataSetMysqlDR("TDSSection").ToString.StartsWith("194NF") And Not oDataSetMysqlDR("TDSSection").ToString.StartsWith("194NFT")) Then
                            strFileRow = strFileRow & Format(Val(oDataSetMysqlDR("AmtSec194N").ToString), "0.00").ToString & "^"
                        Else
                            strFileRow = strFileRow & "^"
                        End If

                        'AmtSec194NF20L 
                        If (oDataSetMysqlDR("TDSSection").ToString.StartsWith("194NF")) Then
                            strFileRow = strFileRow & Format(Val(oDataSetMysqlDR("AmtSec194NF20L").ToString), "0.00").ToString & "^"
                        Else
                            strFileRow = strFileRow & "^"
                        End If

                        'AmtSec194NF1Crore
                        If (oDataSetMysqlDR("TDSSection").ToString.StartsWith("194NF")) Then
                            strFileRow = strFileRow & Format(Val(oDataSetMysqlDR("AmtSec194NF1Crore").ToString), "0.00").ToString & "^"
                        Else
                            strFileRow = strFileRow & "^"
                        End If

                        'AmtSec194N3Crore
                        If (oDataSetMysqlDR("TDSSection").ToString.StartsWith("194NC")) Then
                            strFileRow = strFileRow & Format(Val(oDataSetMysqlDR("AmtSec194N3Crore").ToString), "0.00").ToString & "^"
                        Else
                            strFileRow = strFileRow & "^"
                        End If

                        'AmtSec194NF20L3Crore
                        If (oDataSetMysqlDR("TDSSection").ToString.StartsWith("194NFT")) Then
                            strFileRow = strFileRow & Format(Val(oDataSetMysqlDR("AmtSec194NF20L3Crore").ToString), "0.00").ToString & "^"
                        Else
                            strFileRow = strFileRow & "^"
                        End If

                        'AmtSec194NFT3Crore
                        If (oDataSetMysqlDR("TDSSection").ToString.StartsWith("194NFT")) Then
                            strFileRow = strFileRow & Format(Val(oDataSetMysqlDR("AmtSec194NFT3Crore").ToString), "0.00").ToString & "^"
                        Else
                            strFileRow = strFileRow & "^"
                        End If

                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^"
                        strFileRow = strFileRow & "^"

                        lnLineNumber = lnLineNumber + 1
                        lngCounter = lngCounter + 1
                        PrintLine(2, strFileRow)
                    Loop
                    oDataSetMysqlDR.Close()
                End If
            Next lngIndex
            ' Closes file number 2 after the last DD row, so the whole text is flushed to disk
            ' before any external process is started below.
            FileClose(2)
            MsgBox("e-TDS text File has been created successfully " & vbCrLf & " Please confirm FVU File with the same name that is .FVU File created on same path where you have saved the file." & vbCrLf & "If FVU File is created successfully you can submitt this file with CD along with the hard copy of Form No. 27A to NSDL", MsgBoxStyle.Information)

        ElseIf cboReturnType.Text = "Revised" Then
            ' A Revised return writes no rows here. It reuses today's .csi file if one exists, or
            ' imports one if the user answers Yes; answering No leaves strCINFilePath unchanged.
            If File.Exists(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi") Then
                strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & Date.Now.ToString("ddMMyy") & ".csi"
            Else
                If MsgBox("Do you want to give the Challan File of Challan Details of the Quarter downloaded from NSDL website. It is used for the Verification of challan details given in return and as per the NSDL records. (Mandatory)", vbYesNo + vbInformation) = vbYes Then
                    ImportChallanFile()
                End If
            End If
        End If

        ' Changes shared path fields in place. strErrorDirPath loses any .txt and gains error.txt,
        ' so a value ending in a backslash becomes that folder's error.txt. strOutFilePath turns
        ' .txt into .fvu, and the log path swaps .fvu for .err, so out.txt gives out.fvu and
        ' out.err.
        strErrorDirPath = Replace(strErrorDirPath, ".txt", "") & "error.txt"
        strOutFilePath = Replace(strOutFilePath, ".txt", ".fvu")
        strErrorLogFile = Replace(strOutFilePath, ".fvu", ".err")
        CopyNSDLCertificate(strOutDirPath)


        ' An old .err log is deleted first, so any .err present after this run comes from the new
        ' validation.
        If strErrorLogFile <> "" Then
            If File.Exists(strErrorLogFile) Then
                My.Computer.FileSystem.DeleteFile(strErrorLogFile)
            End If
        End If

        ' The form 27A name is 27A_, the TAN, _26Q_, the quarter and the six-character year pair,
        ' such as 27A_<TAN>_26Q_Q2_202324.pdf for lblFY 2023-2024. str27APath is joined without a
        ' separator, so it must already end with a backslash.
        Dim str27Aname As String
        'Delete 27A pdf file if already there Of the same name
        str27Aname = "27A" & "_" & frmAssesseeIndex.txtTAN.Text & "_" & "26Q" & "_" & cboQuarter.Text & "_" & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & ".pdf"
        If File.Exists(str27APath & str27Aname) Then
            My.Computer.FileSystem.DeleteFile(str27APath & str27Aname)
        End If

        ' Upper-cases the whole .fvu path and swaps .FVU for .zip, so D:\Out\abc.fvu becomes
        ' D:\OUT\ABC.zip. Windows paths ignore case, so this still names the file next to the
        ' .fvu.
        Dim strZipFilePath As String
        strZipFilePath = strOutFilePath.ToUpper.Replace(".FVU", ".zip")
        If File.Exists(strZipFilePath) Then
            My.Computer.FileSystem.DeleteFile(strZipFilePath)
        End If
        ' Both launch styles pass the same arguments in the same order: input file, error path,
        ' output .fvu path, 0, version, 0 and the .csi path. Revised returns also pass the
        ' consolidated 26Q file. Each argument is wrapped in Chr(34) so paths containing spaces
        ' stay whole.
        If GalreRen_TDS.blnUseJarFile = True Then
            Dim strVFF As String
            ' The jar name appends strFVUVersion directly to TDS_FVU_STANDALONE, inside the FVU
            ' Current folder of the start-up directory.
            strVFF = Application.StartupPath & "\FVU Current\TDS_FVU_STANDALONE" & strFVUVersion & ".jar"

            Dim strCommands As String
            If cboReturnType.Text = "Revised" Then
                strCommands = ChrW(34) & strInFilePath & Chr(34) & " " & Chr(34) & strErrorDirPath & Chr(34) & " " & Chr(34) & strOutFilePath & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strFVUVersion & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strCINFilePath & Chr(34) & " " & Chr(34) & strConsolidateFilePath26Q & Chr(34) & " "
            Else
                strCommands = Chr(34) & strInFilePath & Chr(34) & " " & Chr(34) & strErrorDirPath & Chr(34) & " " & Chr(34) & strOutFilePath & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strFVUVersion & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strCINFilePath & Chr(34) & " "

            End If
            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbCrLf & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", MsgBoxStyle.Information)
            With New Process()
                ' UseShellExecute lets Windows open the .jar through its file association. Start
                ' returns at once, without waiting for validation to finish.
                .StartInfo.UseShellExecute = True
                .StartInfo.Arguments = strCommands
                .StartInfo.FileName = strVFF
                .Start()
            End With

        Else
            Dim strCommand As String, strVFF As String
            ' The exe name likewise appends strFVUVersion to TPFVU, in the same folder.
            strVFF = Application.StartupPath & "\FVU Current\TPFVU" & strFVUVersion & ".exe"
            If cboReturnType.Text = "Revised" Then
                ' Here the quoted exe path leads the command line, because Shell takes the program
                ' and its arguments as one string.
                strCommand = Chr(34) & strVFF & Chr(34) & " " & Chr(34) & strInFilePath & Chr(34) & " " & Chr(34) & strErrorDirPath & Chr(34) & " " & Chr(34) & strOutFilePath & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strFVUVersion & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strCINFilePath & Chr(34) & " " & Chr(34) & strConsolidateFilePath26Q & Chr(34) & " "
            Else
                strCommand = Chr(34) & strVFF & Chr(34) & " " & Chr(34) & strInFilePath & Chr(34) & " " & Chr(34) & strErrorDirPath & Chr(34) & " " & Chr(34) & strOutFilePath & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strFVUVersion & Chr(34) & " " & Chr(34) & "0" & Chr(34) & " " & Chr(34) & strCINFilePath & Chr(34) & " "

            End If
            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbCrLf & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", MsgBoxStyle.Information)
            ' Shell also returns without waiting, so no validator output exists yet when this
            ' routine ends.
            Shell(strCommand, AppWinStyle.NormalFocus)
        End If

        ' Neither launch waits for the validator, so its results are handled after this routine
        ' returns, through timerChallan (with its counter reset to 1) and timFVUZip.
        lnChallanCheckingCounter = 1
        timerChallan.Enabled = True

        timFVUZip.Enabled = True
        ' Normal exit, which skips Exit_line so FileClose(2) is not called a second time.
        Exit Sub

' Reached only through Resume from ErrHandler. Closing file number 2 here keeps the handle from
' staying open after an error.
Exit_line:
        FileClose(2)
        Exit Sub
ErrHandler:
        ' Shows the error text and then leaves through Exit_line. As a result, an error anywhere,
        ' including mid-row, stops the routine before the validator launches or the timers start.
        MsgBox("frmNonSalaryTDS - GenerateETDSReturn :" & vbCrLf & Err.Description)
        Resume Exit_line
    End Sub

End Class
