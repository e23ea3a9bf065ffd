' Builds the quarterly e-TDS text return for form code 138 from the form's fields, the challan
' grid and the salary tables, then starts the FVU validator on it. For an Original return it first
' settles the challan (.csi) file. It then writes caret-delimited records to file number 2 in a
' fixed order: one FH and one BH header, then for each challan row a CD record followed by its DD
' records. In Q4 it adds SD salary records with their S16 and C6A children, and from FY 2021-2022
' the 94P pensioner records with their P16 and P6A children. Every record starts with the shared
' running counter lnLineNumber, which each write advances by one. A Revised return writes nothing
' and only locates a challan file; both paths then clear stale outputs, launch the validator
' without waiting, and enable the timers that run while it works.
Imports Syncfusion.DocToPDFConverter
Imports System.IO
Imports Syncfusion.Pdf.Parsing
Imports itsAuthORPass.itsAuthentication
Imports Newtonsoft.Json
Imports RestSharp

Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the FY from lblFY, the quarter from cboQuarter, the return type from cboReturnType and
    ''' the assessee number from lblAssesseeNo. It also reads shared fields such as strOutDirPath,
    ''' strCINFilePath, strInFilePath and strOutFilePath, which this method does not set. It returns
    ''' early, with nothing written and nothing launched, when the Q4 salary check finds no rows or
    ''' when OpenSaveDialog reports False.
    ''' </summary>
    Private Sub GenerateETDSReturnFromFY201819Onwards()
        ' Serial for 94P pensioner records. It is a local Long, so it starts at 0, and each
        ' pensioner row raises it by one, giving serials 1, 2, 3 within this run.
        Dim lnPensionerSerialNumber As Long
        Dim strSQL As String
        ' The FY label has the form YYYY-YYYY, so plain string comparison orders the years
        ' correctly. For example, "2019-2020" >= "2018-2019" is True because the strings first
        ' differ at the fourth character, 9 against 8. This guard applies only to Q4, the quarter
        ' that carries salary detail.
        If lblFY.Text >= "2018-2019" And cboQuarter.Text = "Q4" Then
            ' The table name embeds the FY label, e.g.
            ' "TDS_AnnualSalaryTDSTransactionNew_2018-2019". The hyphen is why the queries wrap
            ' the name in brackets or backticks.
            Dim strSalaryTableName As String = "TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text & ""
            ' SQL Server and MySQL differ in identifier quoting (brackets against backticks) and
            ' in the null-replacing function (IsNull against IfNull), hence the two query texts.
            If blnIsMySql = False Then
                strSQL = "Select IsNull(Count(ID),0) as SNO From [" & strSalaryTableName & "] Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'"
            Else
                strSQL = "Select IfNull(Count(ID),0) as SNO From `" & strSalaryTableName & "` Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'"
            End If
            CheckDatabaseConnection()
            ' Val turns the scalar into a number. A count of zero stops the routine before any
            ' dialog or file is opened, so a Q4 return never starts without salary rows for this
            ' assessee and return type.
            Dim LngSalary As Long = Val(Connect.Getsqlvalue(strSQL, Nothing).ToString())
            If LngSalary = 0 Then
                MsgBox("No Records found in New Salary Annexure. Make sure data is present in New Salary Annexure. ")
                Exit Sub
            End If
        End If

        ' Only an Original return is written here. The Revised branch further down only locates a
        ' challan file, and both branches then fall through to the validator launch.
        If cboReturnType.Text = "Original" Then
            ' When OpenSaveDialog reports False the method returns with nothing written. The
            ' second argument joins the form code with the quarter, e.g. "138Q4".
            If OpenSaveDialog(Me.txtDeductorName.Text, "138" & cboQuarter.Text, frmAssesseeIndex.txtTAN.Text) = False Then
                Exit Sub
            End If

            Dim iLoop As Integer
            ' Government deductors need the challan file only when some challan row has an empty
            ' column 11 or a value starting with "C". If every row starts with another letter,
            ' strCINFilePath keeps whatever value it already had. Other deductor types always go
            ' through the file lookup.
            If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then
                Dim blnNeedCastReading As Boolean = False
                ' The loop stops at the first qualifying row. The blank test runs first, so
                ' Substring(0, 1) is reached only on text with at least one character.
                For iLoop = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                    If sprChallan_Sheet1.Cells(iLoop, 11).Text.Trim() = "" Then
                        blnNeedCastReading = True
                        Exit For
                    Else
                        If sprChallan_Sheet1.Cells(iLoop, 11).Text.Substring(0, 1) = "C" Then
                            blnNeedCastReading = True
                            Exit For
                        End If
                    End If
                Next
                If blnNeedCastReading = True Then 'End For Cast Reading
                    ' Reuses a challan file already in the output folder for today. Its name is
                    ' the TAN, then the current date as ddMMyy, then ".csi". Only when no such
                    ' file exists does ImportChallanFile take over.
                    If Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & DateTime.Now.ToString("ddMMyy") & ".csi") <> "" Then
                        strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & DateTime.Now.ToString("ddMMyy") & ".csi"
                    Else
                        ImportChallanFile()
                    End If
                End If 'End if Cast Reading
            Else
                ' Same file lookup as above, applied unconditionally for non-government deductors.
                If Dir(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & DateTime.Now.ToString("ddMMyy") & ".csi") <> "" Then
                    strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & DateTime.Now.ToString("ddMMyy") & ".csi"
                Else
                    ImportChallanFile()
                End If
            End If
            ' Must come after the challan file path is settled, since it receives strCINFilePath
            ' as it stands at this point.
            CheckTANName(strCINFilePath, True)
            ' The first field of every record is this counter. It is reset to 1 here and advanced
            ' after each PrintLine, so records are numbered 1, 2, 3 in write order. Adding or
            ' removing a record anywhere below shifts every later number.
            lnLineNumber = 1

            ' FH file header: line number, record type and fixed markers, then the creation date
            ' as ddMMyyyy, the quarter digit, the TAN, a "1" and the application's product name,
            ' padded with empty fields.
            Dim strFHBHRecord As String = ""
            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
            strFHBHRecord = strFHBHRecord & "FH^SL1^R^"
            strFHBHRecord = strFHBHRecord & DateTime.Now.ToString("ddMMyyyy") & "^"
            ' Strips the leading "Q": "Q4".Substring(1) is "4", and Val gives 4.
            strFHBHRecord = strFHBHRecord & Val(cboQuarter.Text.Substring(1)) & "^D^"
            strFHBHRecord = strFHBHRecord & frmAssesseeIndex.txtTAN.Text & "^"
            strFHBHRecord = strFHBHRecord & "1" & "^"
            ' The trailing carets leave the remaining header fields empty. Field positions depend
            ' only on the number of separators, so none may be dropped or added.
            strFHBHRecord = strFHBHRecord & Application.ProductName.ToString() & "^^^^^^^^"
            ' PrintLine writes the text as one line to file number 2. Every record in this routine
            ' goes to that file number, and FileClose(2) closes it after the last record.
            PrintLine(2, strFHBHRecord)

            strFHBHRecord = ""
            ' BH batch header follows: batch number 1, the challan count and the form code "138",
            ' then a run of empty fields.
            lnLineNumber = lnLineNumber + 1
            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
            strFHBHRecord = strFHBHRecord & "BH^1^"
            ' The challan count is the grid's non-empty row count. The CD loop below uses the same
            ' bound, so this count matches the number of CD records written.
            strFHBHRecord = strFHBHRecord & sprChallan_Sheet1.NonEmptyRowCount & "^"
            strFHBHRecord = strFHBHRecord & "138^"
            strFHBHRecord = strFHBHRecord & "^"
            strFHBHRecord = strFHBHRecord & "^"
            strFHBHRecord = strFHBHRecord & "^"
            ' A previous acknowledgement number goes here when entered. The same text box later
            ' decides the Y/N flag near the end of the header.
            If txtPreviousAckNo.Text <> "" Then
                strFHBHRecord = strFHBHRecord & txtPreviousAckNo.Text & "^"
            Else
                strFHBHRecord = strFHBHRecord & "^"
            End If
            strFHBHRecord = strFHBHRecord & "^"
            strFHBHRecord = strFHBHRecord & "^"
            strFHBHRecord = strFHBHRecord & "^"

            strFHBHRecord = strFHBHRecord & frmAssesseeIndex.txtTAN.Text.ToUpper & "^"

            strFHBHRecord = strFHBHRecord & "^"

            strFHBHRecord = strFHBHRecord & txtPAN.Text.ToUpper & "^"
            ' Builds a six-digit year pair from the end year of the FY label. For "2018-2019",
            ' Right 4 gives "2019", Right 2 gives "19", and Val plus one gives 20, so the field is
            ' "201920".
            strFHBHRecord = strFHBHRecord & Microsoft.VisualBasic.Right(lblFY.Text, 4) & (Val(Microsoft.VisualBasic.Right(lblFY.Text, 2)) + 1).ToString & "^"
            ' Builds the FY as the start year plus the last two digits of the end year:
            ' "2018-2019" becomes "201819". The 27A PDF name near the end uses the same form.
            strFHBHRecord = strFHBHRecord & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "^"
            strFHBHRecord = strFHBHRecord & cboQuarter.Text & "^"
            strFHBHRecord = strFHBHRecord & Me.txtDeductorName.Text.Trim.ToUpper & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtBranch.Text) & "^"

            strFHBHRecord = strFHBHRecord & Trim(txtFlatNo.Text) & "^"

            strFHBHRecord = strFHBHRecord & Trim(txtPremise.Text) & "^"

            strFHBHRecord = strFHBHRecord & Trim(txtRoad.Text) & "^"

            strFHBHRecord = strFHBHRecord & Trim(txtArea.Text) & "^"

            strFHBHRecord = strFHBHRecord & Trim(txtCity.Text) & "^"
            ' The deductor's state goes through StateNameToCode as a code. The responsible
            ' person's state a few fields later uses the same conversion.
            strFHBHRecord = strFHBHRecord & GalreRen_TDS.StateNameToCode(cboState.Text) & "^"

            strFHBHRecord = strFHBHRecord & Trim(txtPIN.Text) & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtEmail.Text) & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtSTD.Text) & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtPhone.Text) & "^"

            strFHBHRecord = strFHBHRecord & "^"

            ' Deductor type is written in encoded form. The same encoding is fetched again further
            ' down to decide which ministry and state fields are filled.
            strFHBHRecord = strFHBHRecord & EncodeDeductorType(cboDeductorType.Text) & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtPRName.Text) & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtPRDesignation.Text) & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtPRFlat.Text) & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtPRPremise.Text) & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtPRRoad.Text) & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtPRArea.Text) & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtPRTown.Text) & "^"
            strFHBHRecord = strFHBHRecord & StateNameToCode(cboPRState.Text) & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtPRPIN.Text) & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtPREmail.Text) & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtPRCountry.Text) & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtPRSTD.Text) & "^"
            strFHBHRecord = strFHBHRecord & Trim(txtPRPhone.Text) & "^"
            strFHBHRecord = strFHBHRecord & "^" 'PAN OF PR

            Dim dblBankChallanTotal As Double = 0
            Dim iRow As Integer
            ' Sums column 10 over every challan row. Val turns empty or non-numeric cells into 0,
            ' so they add nothing.
            For iRow = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1

                dblBankChallanTotal = dblBankChallanTotal + Val(sprChallan_Sheet1.Cells(iRow, 10).Value)
            Next
            ' FormatNumber with 2 decimals, a leading zero, no parentheses for negatives and no
            ' digit grouping: 12345.6 becomes "12345.60" and 0.5 becomes "0.50". Every money field
            ' in this routine uses this same format.
            strFHBHRecord = strFHBHRecord & FormatNumber(dblBankChallanTotal, 2, TriState.True, TriState.False, TriState.False) & "^" 'Bank Challan Total

            strFHBHRecord = strFHBHRecord & "^" 'Demand Draft Total


            ' Salary count and gross total for regular rows, and the same pair for pensioner rows.
            ' Outside Q4 they stay zero, and the header fields that use them become empty or "0".
            Dim lngSalary As Long = 0
            Dim dblGrossTotal As Double = 0
            Dim dblPensionerSalary As Double = 0.0
            Dim dblPensionerGrossTotal As Double = 0.0

            If cboQuarter.Text = "Q4" Then

                ' The table is named from GalreRen_TDS.strTaxYear, not from the FY label used by
                ' the check at the top. The quoted form assigned just below replaces this value.
                Dim strTAb As String = "TDS_AnnualSalaryTDSTransactionNew_" & GalreRen_TDS.strTaxYear
                CheckAnnualSalaryTDSTransactionTableNew()

                If blnIsMySql = False Then
                    strTAb = "[TDS_AnnualSalaryTDSTransactionNew_" & GalreRen_TDS.strTaxYear & "]"
                Else
                    strTAb = "`TDS_AnnualSalaryTDSTransactionNew_" & GalreRen_TDS.strTaxYear & "`"
                End If
                ' Counts and sums non-pensioner rows. The explicit "or Section94P is null" is
                ' needed because in SQL a NOT IN test on a NULL value is unknown, not true.
                ' Without it, rows with no Section94P would drop out of the totals.
                strSQL = "Select Count(ID) as SalCount ,Sum(GrossTotalIncome) as GrossIncome From " & strTAb & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType ='" & cboReturnType.Text & "' and (Section94P not in ('S94P','O94P') or Section94P is null)"
                Dim drSalary As SqlClient.SqlDataReader
                Dim drSalaryMYSQL As MySql.Data.MySqlClient.MySqlDataReader
                If blnIsMySql = False Then
                    drSalary = Connect.GetReader(strSQL)
                    If drSalary.Read Then
                        ' Count never yields NULL, but Sum does when no rows match. IsDBNull maps
                        ' that to 0 before Val.
                        lngSalary = Val(IIf(IsDBNull(drSalary.Item("SalCount")), 0, drSalary.Item("SalCount")))
                        dblGrossTotal = Val(IIf(IsDBNull(drSalary.Item("GrossIncome")), 0, drSalary.Item("GrossIncome")))
                    End If
                    ' The reader is closed before drSalary is reused for the pensioner query.
                    drSalary.Close()
                Else
                    drSalaryMYSQL = Connect.GetReaderMysql(strSQL)
                    If drSalaryMYSQL.Read Then
                        lngSalary = Val(IIf(IsDBNull(drSalaryMYSQL.Item("SalCount")), 0, drSalaryMYSQL.Item("SalCount")))
                        dblGrossTotal = Val(IIf(IsDBNull(drSalaryMYSQL.Item("GrossIncome")), 0, drSalaryMYSQL.Item("GrossIncome")))
                    End If
                    drSalaryMYSQL.Close()
                End If

                ' From FY 2021-2022, rows whose Section94P is "S94P" or "O94P" are counted
                ' separately. They feed the last two BH fields.
                If lblFY.Text >= "2021-2022" Then 'S94P index
                    strSQL = "Select Count(ID) as SalCount ,Sum(GrossTotalIncome) as GrossIncome From " & strTAb & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType ='" & cboReturnType.Text & "' and Section94P in ('S94P','O94P')"
                    If blnIsMySql = False Then
                        drSalary = Connect.GetReader(strSQL)
                        If drSalary.Read Then
                            ' ToString on a DBNull sum gives an empty string, and Val of that is
                            ' 0, so no explicit null test is needed here.
                            dblPensionerSalary = Val(drSalary.Item("SalCount").ToString)
                            dblPensionerGrossTotal = Val(drSalary.Item("GrossIncome").ToString)
                        End If
                        drSalary.Close()
                    Else
                        drSalaryMYSQL = Connect.GetReaderMysql(strSQL)
                        If drSalaryMYSQL.Read Then
                            dblPensionerSalary = Val(drSalaryMYSQL.Item("SalCount").ToString)
                            dblPensionerGrossTotal = Val(drSalaryMYSQL.Item("GrossIncome").ToString)
                        End If
                        drSalaryMYSQL.Close()
                    End If
                End If
            End If

            ' The salary count is zero-padded to nine digits: 42 becomes "000000042". In other
            ' quarters, or when there are no rows, the field is "0".
            If lngSalary > 0 And cboQuarter.Text = "Q4" Then

                strFHBHRecord = strFHBHRecord & Format(lngSalary, "000000000") & "^"
            Else
                strFHBHRecord = strFHBHRecord & "0" & "^"
            End If
            '-------------------------------------------------------------------------
            If cboQuarter.Text = "Q4" Then
                ' Gross total is filled only in Q4; other quarters leave the field empty.
                strFHBHRecord = strFHBHRecord & FormatNumber(dblGrossTotal, 2, TriState.True, TriState.False, TriState.False) & "^"
            Else
                strFHBHRecord = strFHBHRecord & "^"
            End If

            strFHBHRecord = strFHBHRecord & "^"

            ' "Y" when a previous acknowledgement number was entered, "N" otherwise.
            If txtPreviousAckNo.Text <> "" Then
                strFHBHRecord = strFHBHRecord & "Y" & "^"
            Else
                strFHBHRecord = strFHBHRecord & "N" & "^"
            End If


            strFHBHRecord = strFHBHRecord & "^"
            ' The encoded deductor type decides the optional fields. Codes S, E, H and N get a
            ' state code from cboMinistryState; any other code leaves the field empty.
            Dim strTypeOfDeductor As String = EncodeDeductorType(cboDeductorType.Text)
            If strTypeOfDeductor = "S" Or strTypeOfDeductor = "E" Or strTypeOfDeductor = "H" Or strTypeOfDeductor = "N" Then
                strFHBHRecord = strFHBHRecord & GalreRen_TDS.EncodeState(cboMinistryState.Text) & "^"
            Else
                strFHBHRecord = strFHBHRecord & "^"
            End If


            strFHBHRecord = strFHBHRecord & "^"
            strFHBHRecord = strFHBHRecord & "^"
            ' Codes A, D and G always get a ministry code; E, H, L and N get one only when a
            ' ministry is chosen. SelectedIndex is zero-based, so the first entry is passed as 1.
            ' With no selection, SelectedIndex is -1 and 0 is passed.
            If strTypeOfDeductor = "A" Or strTypeOfDeductor = "D" Or strTypeOfDeductor = "G" Then
                strFHBHRecord = strFHBHRecord & GalreRen_TDS.EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^"
            ElseIf (strTypeOfDeductor = "E" Or strTypeOfDeductor = "H" Or strTypeOfDeductor = "L" Or strTypeOfDeductor = "N") And cboMinistry.Text <> "" Then
                strFHBHRecord = strFHBHRecord & GalreRen_TDS.EncodeMinistryName(cboMinistry.SelectedIndex + 1) & "^"
            Else
                strFHBHRecord = strFHBHRecord & "^"
            End If


            ' The free-text ministry name is written only when more than blanks was typed, and it
            ' is written untrimmed.
            If Trim(txtMinistryOther.Text) <> "" Then
                strFHBHRecord = strFHBHRecord & txtMinistryOther.Text & "^"
            Else
                strFHBHRecord = strFHBHRecord & "^"
            End If


            strFHBHRecord = strFHBHRecord & txtPRPAN.Text & "^"

            'CAO Addition Fields
            strFHBHRecord = strFHBHRecord & "^"
            ' These carets and the one above make eight empty fields. That count fixes the
            ' positions of the AIN and GSTIN that follow.
            strFHBHRecord = strFHBHRecord & "^"
            strFHBHRecord = strFHBHRecord & "^"
            strFHBHRecord = strFHBHRecord & "^"
            strFHBHRecord = strFHBHRecord & "^"
            strFHBHRecord = strFHBHRecord & "^"
            strFHBHRecord = strFHBHRecord & "^"
            strFHBHRecord = strFHBHRecord & "^"

            ' AIN, then the GSTIN read from the assessee index form.
            strFHBHRecord = strFHBHRecord & txtAIN.Text & "^"
            strFHBHRecord = strFHBHRecord & frmAssesseeIndex.txtGSTIN.Text & "^"

            ' The last two BH fields are the pensioner count and the pensioner gross total, filled
            ' only in Q4. dblPensionerSalary holds a count in a Double, so ToString prints it
            ' without decimals: 3.0 prints as "3".
            If cboQuarter.Text = "Q4" Then
                strFHBHRecord = strFHBHRecord & dblPensionerSalary.ToString & "^"
                strFHBHRecord = strFHBHRecord & FormatNumber(dblPensionerGrossTotal, 2, TriState.True, TriState.False, TriState.False) & "^"
            Else
                strFHBHRecord = strFHBHRecord & "^"
                strFHBHRecord = strFHBHRecord & "^"
            End If

            ' Writes the completed BH record. lnLineNumber is advanced right after, ready for the
            ' first CD.
            PrintLine(2, strFHBHRecord)
            lnLineNumber = lnLineNumber + 1
            '----------------------------------------------------------------------------------------------    
            strFHBHRecord = ""
            Dim a As Long
            Dim lnChallanNumber As Long = 0
            Dim strChallanTable As String
            ' Challan-tagged deduction rows live in a per-tax-year table, quoted for the active
            ' database.
            If blnIsMySql = False Then
                strChallanTable = "[TDSForm138_SalaryTDSTransaction_" & GalreRen_TDS.strTaxYear & "]"
            Else
                strChallanTable = "`TDSForm138_SalaryTDSTransaction_" & GalreRen_TDS.strTaxYear & "`"
            End If
            CheckDatabaseConnection()
            ' One pass per challan grid row, with a zero-based index. The value a + 1 is the
            ' challan serial written in the CD record and repeated in each DD record, which ties
            ' deductees to their challan.
            For a = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                ' Column 1 holds the challan ID that deduction rows carry as TagedChallanID. Val
                ' gives 0 for an empty cell.
                Dim lnTagedChallanID As Long = Val(sprChallan_Sheet1.Cells(a, 1).Value)
                ' Counts deduction rows tagged to this challan. The DD query further down filters
                ' on the same assessee, return type and tag, so this count equals the number of DD
                ' records written for the challan.
                strSQL = "Select Count(*) as TDSRowCount From " & strChallanTable & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' And TagedChallanID = " & lnTagedChallanID & "" 'Taged ChallanID Count is Number of Tan Number Based on Bank No & PAN
                Dim PANCount As Long
                Dim dr As SqlClient.SqlDataReader
                Dim drm As MySql.Data.MySqlClient.MySqlDataReader
                If blnIsMySql = False Then
                    dr = Connect.GetReader(strSQL)
                    If dr.Read Then
                        ' The DBNull guard and the Else branch both fall back to 0 when no usable
                        ' count is read.
                        PANCount = Val(IIf(IsDBNull(dr("TDSRowCount")), 0, dr("TDSRowCount")))
                    Else
                        PANCount = 0
                    End If
                    dr.Close()
                Else
                    drm = Connect.GetReaderMysql(strSQL)
                    If drm.Read Then
                        PANCount = Val(IIf(IsDBNull(drm("TDSRowCount")), 0, drm("TDSRowCount")))
                    Else
                        PANCount = 0
                    End If
                    drm.Close()
                End If

                ' Start of the CD record: line number, "CD", batch 1, challan serial, and the
                ' deductee count taken from the query above.
                strFHBHRecord = ""
                strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                strFHBHRecord = strFHBHRecord & "CD" & "^" & "1" & "^"
                strFHBHRecord = strFHBHRecord & (a + 1) & "^" 'Sr No
                strFHBHRecord = strFHBHRecord & PANCount & "^" 'TAN No PANCount

                ' A positive column 10 amount gives "N"; zero, blank or negative gives "Y".
                If Val(sprChallan_Sheet1.Cells(a, 10).Value) > 0 Then 'Bank Challan No in FY 2017-18
                    strFHBHRecord = strFHBHRecord & "N" & "^" 'Upto FY 2015-16
                Else
                    strFHBHRecord = strFHBHRecord & "Y" & "^" 'Transfer Voucher in FY 2017-18
                End If

                strFHBHRecord = strFHBHRecord & "^"

                ' Adds columns 4, 5 and 6, each through Val so blanks count as 0. For example,
                ' 1000, 50 and blank give "1050.00".
                strFHBHRecord = strFHBHRecord & FormatNumber(Val(sprChallan_Sheet1.Cells(a, 4).Value) + Val(sprChallan_Sheet1.Cells(a, 5).Value) + Val(sprChallan_Sheet1.Cells(a, 6).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'Interest + Fee + Penalty
                strFHBHRecord = strFHBHRecord & FormatNumber(Val(sprChallan_Sheet1.Cells(a, 7).Value), 2, TriState.True, TriState.False, TriState.False) & "^" 'Interest
                strFHBHRecord = strFHBHRecord & FormatNumber(Val(sprChallan_Sheet1.Cells(a, 8).Value), 2, TriState.True, TriState.False, TriState.False) & "^"  'Fee
                strFHBHRecord = strFHBHRecord & FormatNumber(Val(sprChallan_Sheet1.Cells(a, 9).Value), 2, TriState.True, TriState.False, TriState.False) & "^"  'Pnalty
                strFHBHRecord = strFHBHRecord & FormatNumber(Val(sprChallan_Sheet1.Cells(a, 10).Value), 2, TriState.True, TriState.False, TriState.False) & "^"  'Total Interest Fee & Penalty

                ' Column 11 is reduced to one letter: blank stays empty, text starting with "B"
                ' gives "B", and any other text gives "C".
                If sprChallan_Sheet1.Cells(a, 11).Text.Trim = "" Then
                    strFHBHRecord = strFHBHRecord & "^"
                Else
                    If sprChallan_Sheet1.Cells(a, 11).Text.Substring(0, 1) = "B" Then
                        strFHBHRecord = strFHBHRecord & "B^"
                    Else
                        strFHBHRecord = strFHBHRecord & "C" & "^"
                    End If

                End If
                strFHBHRecord = strFHBHRecord & "^"

                ' Column 12 is written trimmed. Column 13, below, is tested trimmed but written as
                ' typed.
                If sprChallan_Sheet1.Cells(a, 12).Text.Trim.Length > 0 Then
                    strFHBHRecord = strFHBHRecord & sprChallan_Sheet1.Cells(a, 12).Text.Trim & "^"
                Else
                    strFHBHRecord = strFHBHRecord & "^"
                End If

                strFHBHRecord = strFHBHRecord & "^"

                If sprChallan_Sheet1.Cells(a, 13).Text.Trim <> "" Then
                    strFHBHRecord = strFHBHRecord & sprChallan_Sheet1.Cells(a, 13).Text & "^"
                Else
                    strFHBHRecord = strFHBHRecord & "^"
                End If

                strFHBHRecord = strFHBHRecord & "^"

                ' Column 14 is written as ddMMyyyy only when IsDate accepts it; otherwise the
                ' field is empty. The same cell later supplies a date field in each DD record.
                If IsDate(sprChallan_Sheet1.Cells(a, 14).Text) = True Then
                    strFHBHRecord = strFHBHRecord & CDate(sprChallan_Sheet1.Cells(a, 14).Text).ToString("ddMMyyyy") & "^"
                Else
                    strFHBHRecord = strFHBHRecord & "^"
                End If

                strFHBHRecord = strFHBHRecord & "^"

                ' Totals for this challan's tagged rows. A SUM query returns one row even when
                ' nothing matches, with NULL values that the DBNull guards turn into "0.00". The
                ' TotalTDS sum fills both the deposited and the paid fields.
                strSQL = "SELECT SUM(TotalTaxDeducted) AS IncomeTax,SUM(TotalTDS) AS TDSDeposited  From " & strChallanTable & " WHERE AssesseeNo = " & lblAssesseeNo.Text & " AND TagedChallanID = " & lnTagedChallanID & " And ReturnType = '" & cboReturnType.Text & "' ;"
                If blnIsMySql = False Then
                    dr = Connect.GetReader(strSQL)
                    If dr.Read Then
                        strFHBHRecord = strFHBHRecord & FormatNumber(IIf(IsDBNull(dr.Item("TDSDeposited")), 0, dr.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS Deposited
                        strFHBHRecord = strFHBHRecord & FormatNumber(IIf(IsDBNull(dr.Item("TDSDeposited")), 0, dr.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^" 'Amount Paid
                    Else
                        strFHBHRecord = strFHBHRecord & "0.00" & "^" 'TDS Deposited
                        strFHBHRecord = strFHBHRecord & "0.00" & "^" 'Amount Paid
                    End If
                    dr.Close()
                Else
                    drm = Connect.GetReaderMysql(strSQL)
                    If drm.Read Then
                        strFHBHRecord = strFHBHRecord & FormatNumber(IIf(IsDBNull(drm.Item("TDSDeposited")), 0, drm.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS Deposited
                        strFHBHRecord = strFHBHRecord & FormatNumber(IIf(IsDBNull(drm.Item("TDSDeposited")), 0, drm.Item("TDSDeposited")), 2, TriState.True, TriState.False, TriState.False) & "^" 'Amount Paid
                    Else
                        strFHBHRecord = strFHBHRecord & "0.00" & "^" 'TDS Deposited
                        strFHBHRecord = strFHBHRecord & "0.00" & "^" 'Amount Paid
                    End If
                    drm.Close()
                End If

                If sprChallan_Sheet1.Cells(a, 15).Text.Trim = "" Then
                    strFHBHRecord = strFHBHRecord & "^"
                Else
                    ' Takes the first three characters of column 15. A non-blank value must have
                    ' at least three characters, because Substring(0, 3) throws on shorter text.
                    strFHBHRecord = strFHBHRecord & sprChallan_Sheet1.Cells(a, 15).Text.Substring(0, 3) & "^"
                End If
                strFHBHRecord = strFHBHRecord & FormatNumber(Val(sprChallan_Sheet1.Cells(a, 16).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                strFHBHRecord = strFHBHRecord & FormatNumber(Val(sprChallan_Sheet1.Cells(a, 17).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                ' Four empty fields close the CD record.
                strFHBHRecord = strFHBHRecord & "^^^^"
                PrintLine(2, strFHBHRecord)
                lnLineNumber = lnLineNumber + 1

                '----------------------------------------------------------------------------------------------------------------
                strFHBHRecord = ""
                ' Deduction rows for this challan, in ID order. R numbers them from 1 within the
                ' challan.
                strSQL = "Select * From " & strChallanTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TagedChallanID=" & lnTagedChallanID & " Order by ID"
                Dim R As Long
                R = 1
                If blnIsMySql = False Then
                    dr = Connect.GetReader(strSQL)

                    ' Each DD record is rebuilt from an empty string, and its line number is the
                    ' current counter.
                    While dr.Read = True
                        strFHBHRecord = ""
                        strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                        ' DD fields: batch 1, deductee serial R, challan serial a + 1, and a fixed
                        ' "O".
                        strFHBHRecord = strFHBHRecord & "DD" & "^" & "1" & "^" & R & "^" & (a + 1) & "^O^"
                        ' A non-empty reference goes through Val and is zero-padded to nine
                        ' digits: "123" becomes "000000123". Text with no leading digits gives Val
                        ' 0, hence "000000000". An empty or NULL reference writes nothing before
                        ' the caret.
                        If IIf(IsDBNull(dr("EmpRefNo")) = True, "", dr("EmpRefNo")).ToString <> "" Then
                            strFHBHRecord = strFHBHRecord & Format(Val(IIf(IsDBNull(dr("EmpRefNo")) = True, "", dr("EmpRefNo"))), "000000000") & "^"
                        Else
                            strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dr("EmpRefNo")) = True, "", dr("EmpRefNo")) + "^"
                        End If
                        ' An empty field, then the trimmed PAN and name, then five empty fields
                        ' before the section.
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & Trim(IIf(IsDBNull(dr("PAN")) = True, "", dr("PAN"))) & "^"
                        strFHBHRecord = strFHBHRecord & Trim(IIf(IsDBNull(dr("EmployeeName")) = True, "", dr("EmployeeName"))) & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        If IIf(IsDBNull(dr("TDSSection")) = True, "", dr("TDSSection")).ToString.Trim <> "" Then
                            ' Takes the last four characters of the trimmed section. Shorter
                            ' values are kept whole, so "192" stays "192".
                            strFHBHRecord = strFHBHRecord & Microsoft.VisualBasic.Right(IIf(IsDBNull(dr("TDSSection")) = True, "", dr("TDSSection")).ToString.Trim, 4) & "^" 'Section Fomat 194(I)(a) 192
                        Else
                            strFHBHRecord = strFHBHRecord & "^"
                        End If

                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & Trim(IIf(IsDBNull(dr("TDSYesNo")) = True, "", dr("TDSYesNo"))) & "^"
                        ' Payment date is written as ddMMyyyy when the stored value is a date.
                        ' NULL becomes "", which IsDate rejects, leaving the field empty.
                        If IsDate(IIf(IsDBNull(dr("PaymentDate")) = True, "", dr("PaymentDate"))) = True Then
                            strFHBHRecord = strFHBHRecord & CDate(IIf(IsDBNull(dr("PaymentDate")) = True, "", dr("PaymentDate"))).ToString("ddMMyyyy") & "^"
                        Else
                            strFHBHRecord = strFHBHRecord & "^"
                        End If
                        ' Amount paid, then empty fields, then TotalTDS twice, all in the
                        ' two-decimal format. A NULL amount becomes "0.00".
                        strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dr("AmountPaid")) = True, 0, dr("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'Amount Paid
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^^"
                        strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dr("TotalTDS")) = True, 0, dr("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS Amount Deposited
                        strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dr("TotalTDS")) = True, 0, dr("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        ' Deduction date is given only for rows with positive TotalTDS. Zero or
                        ' NULL tax leaves the field empty even when a date is stored.
                        If Val(IIf(IsDBNull(dr("TotalTDS")) = True, 0, dr("TotalTDS"))) <= 0 Then
                            strFHBHRecord = strFHBHRecord & "^"
                        Else
                            If IsDate(IIf(IsDBNull(dr("DeductionDate")) = True, "", dr("DeductionDate"))) = True Then
                                strFHBHRecord = strFHBHRecord & CDate(IIf(IsDBNull(dr("DeductionDate")) = True, "", dr("DeductionDate"))).ToString("ddMMyyyy") & "^"
                            Else
                                strFHBHRecord = strFHBHRecord & "^"
                            End If
                        End If
                        strFHBHRecord = strFHBHRecord & "^"
                        ' The challan's column 14 date is repeated here, but only when it parses
                        ' as a date and the row's TotalTDS is positive.
                        If IsDate(sprChallan_Sheet1.Cells(a, 14).Text) = True And Val(IIf(IsDBNull(dr("TotalTDS")) = True, 0, dr("TotalTDS"))) > 0 Then
                            strFHBHRecord = strFHBHRecord & CDate(sprChallan_Sheet1.Cells(a, 14).Text).ToString("ddMMyyyy") & "^"
                        Else
                            strFHBHRecord = strFHBHRecord & "^"
                        End If
                        ' Two empty fields come before the reason flag.
                        strFHBHRecord = strFHBHRecord & "^^"

                        If IIf(IsDBNull(dr("ReasonForDeduction")) = True, "", dr("ReasonForDeduction")).ToString.Trim = "" Then
                            strFHBHRecord = strFHBHRecord & "^"
                        Else
                            ' Only the first character of the trimmed reason is kept. The blank
                            ' test above keeps Substring(0, 1) from running on empty text.
                            strFHBHRecord = strFHBHRecord & IIf(IsDBNull(dr("ReasonForDeduction")) = True, "", dr("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^"
                        End If


                        ' Trimmed certificate number, then eleven empty fields to the end of the
                        ' DD record.
                        strFHBHRecord = strFHBHRecord & IIf(IsDBNull(dr("CertNo")) = True, "", dr("CertNo")).ToString.Trim & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        ' The counter is advanced before PrintLine here, but the record text
                        ' already holds the old number. The numbering therefore matches
                        ' write-then-advance.
                        lnLineNumber = lnLineNumber + 1
                        R = R + 1
                        PrintLine(2, strFHBHRecord)
                    End While
                    ' Each reader is closed before the loop moves to the next challan, which opens
                    ' new readers.
                    dr.Close()

                Else
                    ' The MySQL path builds DD records from a MySqlDataReader with the same
                    ' leading fields and serials. lnLineNumber and R advance the same way as in
                    ' the SQL Server path.
                    Dim drmr As MySql.Data.MySqlClient.MySqlDataReader
                    drmr = Connect.GetReaderMysql(strSQL)

                    While drmr.Read = True
                        strFHBHRecord = ""
                        strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                        strFHBHRecord = strFHBHRecord & "DD" & "^" & "1" & "^" & R & "^" & (a + 1) & "^O^"
                        If IIf(IsDBNull(drmr("EmpRefNo")) = True, "", drmr("EmpRefNo")).ToString <> "" Then
                            strFHBHRecord = strFHBHRecord & Format(Val(IIf(IsDBNull(drmr("EmpRefNo")) = True, "", drmr("EmpRefNo"))), "000000000") & "^"
                        Else
                            strFHBHRecord = strFHBHRecord + IIf(IsDBNull(drmr("EmpRefNo")) = True, "", drmr("EmpRefNo")) + "^"
                        End If
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & Trim(IIf(IsDBNull(drmr("PAN")) = True, "", drmr("PAN"))) & "^"
                        strFHBHRecord = strFHBHRecord & Trim(IIf(IsDBNull(drmr("EmployeeName")) = True, "", drmr("EmployeeName"))) & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        If IIf(IsDBNull(drmr("TDSSection")) = True, "", drmr("TDSSection")).ToString.Trim <> "" Then
                            strFHBHRecord = strFHBHRecord & Microsoft.VisualBasic.Right(IIf(IsDBNull(drmr("TDSSection")) = True, "", drmr("TDSSection")).ToString.Trim, 4) & "^" 'Section Fomat 194(I)(a) 192
                        Else
                            strFHBHRecord = strFHBHRecord & "^"
                        End If

                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        If IsDate(IIf(IsDBNull(drmr("PaymentDate")) = True, "", drmr("PaymentDate"))) = True Then
                            strFHBHRecord = strFHBHRecord & CDate(IIf(IsDBNull(drmr("PaymentDate")) = True, "", drmr("PaymentDate"))).ToString("ddMMyyyy") & "^"
                        Else
                            strFHBHRecord = strFHBHRecord & "^"
                        End If
                        strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(drmr("AmountPaid")) = True, 0, drmr("AmountPaid"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'Amount Paid
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^^"
                        strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(drmr("TotalTDS")) = True, 0, drmr("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'TDS Amount Deposited
                        strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(drmr("TotalTDS")) = True, 0, drmr("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        If Val(IIf(IsDBNull(drmr("TotalTDS")) = True, 0, drmr("TotalTDS"))) <= 0 Then
                            strFHBHRecord = strFHBHRecord & "^"
                        Else
                            If IsDate(IIf(IsDBNull(drmr("DeductionDate")) = True, "", drmr("DeductionDate"))) = True Then
                                strFHBHRecord = strFHBHRecord & CDate(IIf(IsDBNull(drmr("DeductionDate")) = True, "", drmr("DeductionDate"))).ToString("ddMMyyyy") & "^"
                            Else
                                strFHBHRecord = strFHBHRecord & "^"
                            End If
                        End If
                        strFHBHRecord = strFHBHRecord & "^"
                        ' In this path the challan's column 14 date is written whenever it parses
                        ' as a date.
                        If IsDate(sprChallan_Sheet1.Cells(a, 14).Text) = True Then
                            strFHBHRecord = strFHBHRecord & CDate(sprChallan_Sheet1.Cells(a, 14).Text).ToString("ddMMyyyy") & "^"
                        Else
                            strFHBHRecord = strFHBHRecord & "^"
                        End If
                        strFHBHRecord = strFHBHRecord & "^^"

                        If IIf(IsDBNull(drmr("ReasonForDeduction")) = True, "", drmr("ReasonForDeduction")).ToString.Trim = "" Then
                            strFHBHRecord = strFHBHRecord & "^"
                        Else
                            strFHBHRecord = strFHBHRecord & IIf(IsDBNull(drmr("ReasonForDeduction")) = True, "", drmr("ReasonForDeduction")).ToString.Trim.Substring(0, 1) & "^"
                        End If

                        strFHBHRecord = strFHBHRecord & IIf(IsDBNull(drmr("CertNo")) = True, "", drmr("CertNo")).ToString.Trim & "^"
                        strFHBHRecord = strFHBHRecord & "^"

                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        lnLineNumber = lnLineNumber + 1
                        R = R + 1
                        PrintLine(2, strFHBHRecord)
                    End While
                    drmr.Close()
                End If
            Next


            'CH VI A TDS Details in DD Record
            If cboQuarter.Text = "Q4" Then
                ' Loads, once, every CH VI A row for the assessee and return type with a positive
                ' DeductibleAmount, ordered by SalaryID and then ID. Each salary row later picks
                ' out its own rows with DataTable.Select on SalaryID, so no query runs per
                ' employee.
                Dim dtChapVIADed As New DataTable
                Dim strBaseTable As String = "TDS_ComputationChapVIDetails_" & GalreRen_TDS.strTaxYear
                If blnIsMySql = False Then
                    strSQL = "Select ID,SalaryID,SectionID,GrossAmount,QualifyingAmount,DeductibleAmount From " & strBaseTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Isnull(DeductibleAmount,0) > 0 Order by SalaryID,ID"
                Else
                    strSQL = "Select ID,SalaryID,SectionID,GrossAmount,QualifyingAmount,DeductibleAmount From " & strBaseTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Ifnull(DeductibleAmount,0) > 0 Order by SalaryID,ID"
                End If
                dtChapVIADed = Connect.GetTable(strSQL)
                Dim dr As DataRow

                'ch vI A Form 24Q
                Dim strSalaryTableName As String
                If blnIsMySql = False Then
                    strSalaryTableName = "[TDS_AnnualSalaryTDSTransactionNew_" & GalreRen_TDS.strTaxYear & "]"
                Else
                    strSalaryTableName = "`TDS_AnnualSalaryTDSTransactionNew_" & GalreRen_TDS.strTaxYear & "`"
                End If

                strFHBHRecord = ""
                ' All salary rows for the assessee and return type in ID order, pensioner rows
                ' included. The SD loop skips those rows, and the 94P loop later reads them from
                ' this same table.
                strSQL = "Select * From " & strSalaryTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType = '" & cboReturnType.Text & "' Order by ID "
                ' The variable a is reused from the challan loop as the SD serial, restarting at
                ' 1. It links each SD record to its S16 and C6A children.
                a = 1

                Dim dt As DataTable = Connect.GetTable(strSQL)
                ' bl is only the row index; a is the serial that gets written.
                For bl As Long = 0 To dt.Rows.Count - 1
                    ' ID of the salary row. It is the key matched against SalaryID in the
                    ' deduction table.
                    Dim lnSalaryID As Long = Val(dt.Rows(bl).Item("ID").ToString)
                    ' From FY 2021-2022, S94P and O94P rows are skipped here without advancing a,
                    ' so SD serials stay consecutive. These rows are written later as 94P records.
                    If ((dt.Rows(bl).Item("Section94P").ToString = "S94P") Or (dt.Rows(bl).Item("Section94P").ToString = "O94P")) And (lblFY.Text >= "2021-2022") Then
                        Continue For
                    End If

                    ' Per-employee counters, reset for each row: one for positive Section 16 items
                    ' and one for CH VI A groups. Both are written into the SD record and then
                    ' decide whether the child records are written.
                    Dim CountBZDeduction As Integer = 0
                    Dim CountCH_VI_ADeduction As Integer = 0
                    strFHBHRecord = ""

                    strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                    ' SD fields: batch 1, salary serial a, a fixed "A", then an empty field before
                    ' the PAN.
                    strFHBHRecord = strFHBHRecord & "SD" & "^" & "1" & "^" & a & "^" & "A" & "^^"

                    ' Trimmed PAN, an empty field, then the trimmed employee name.
                    strFHBHRecord = strFHBHRecord & Trim(IIf(IsDBNull(dt.Rows(bl).Item("PAN")) = True, "", dt.Rows(bl).Item("PAN"))) & "^"
                    strFHBHRecord = strFHBHRecord & "^"
                    strFHBHRecord = strFHBHRecord & Trim(IIf(IsDBNull(dt.Rows(bl).Item("EmployeeName")) = True, "", dt.Rows(bl).Item("EmployeeName"))) & "^"

                    ' Category "V" is written as empty. Any other value, blank included, is
                    ' written trimmed.
                    If Trim(IIf(IsDBNull(dt.Rows(bl).Item("Category")) = True, "", dt.Rows(bl).Item("Category"))) = "V" Then
                        strFHBHRecord = strFHBHRecord & "^"
                    Else
                        strFHBHRecord = strFHBHRecord & Trim(IIf(IsDBNull(dt.Rows(bl).Item("Category")) = True, "", dt.Rows(bl).Item("Category"))) & "^"
                    End If

                    If IsDate(IIf(IsDBNull(dt.Rows(bl).Item("PeriodFrom")) = True, "", dt.Rows(bl).Item("PeriodFrom"))) = True Then
                        strFHBHRecord = strFHBHRecord & CDate(IIf(IsDBNull(dt.Rows(bl).Item("PeriodFrom")) = True, "", dt.Rows(bl).Item("PeriodFrom"))).ToString("ddMMyyyy") & "^"
                    Else
                        strFHBHRecord = strFHBHRecord & "^"
                    End If
                    ' PeriodFrom and PeriodTo are written as ddMMyyyy when they parse as dates,
                    ' and left empty otherwise.
                    If IsDate(IIf(IsDBNull(dt.Rows(bl).Item("PeriodTo")) = True, "", dt.Rows(bl).Item("PeriodTo"))) = True Then
                        strFHBHRecord = strFHBHRecord & CDate(IIf(IsDBNull(dt.Rows(bl).Item("PeriodTo")) = True, "", dt.Rows(bl).Item("PeriodTo"))).ToString("ddMMyyyy") & "^"
                    Else
                        strFHBHRecord = strFHBHRecord & "^"
                    End If
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("TotalSalary")) = True, 0, dt.Rows(bl).Item("TotalSalary"))), 2, TriState.True, TriState.False, TriState.False) & "^^"
                    ' Counts how many of EntertainmentTax, ProfTax and StandDeduction16ia are
                    ' positive; the sum of all three follows. For example, 0, 2500 and 50000 give
                    ' a count of 2 and "52500.00".
                    If Val(IIf(IsDBNull(dt.Rows(bl).Item("EntertainmentTax")) = True, 0, dt.Rows(bl).Item("EntertainmentTax"))) > 0 Then
                        CountBZDeduction = CountBZDeduction + 1
                    End If
                    If Val(IIf(IsDBNull(dt.Rows(bl).Item("ProfTax")) = True, 0, dt.Rows(bl).Item("ProfTax"))) > 0 Then
                        CountBZDeduction = CountBZDeduction + 1
                    End If
                    If Val(IIf(IsDBNull(dt.Rows(bl).Item("StandDeduction16ia")) = True, 0, dt.Rows(bl).Item("StandDeduction16ia"))) > 0 Then
                        CountBZDeduction = CountBZDeduction + 1
                    End If
                    strFHBHRecord = strFHBHRecord & CountBZDeduction & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("EntertainmentTax")) = True, 0, dt.Rows(bl).Item("EntertainmentTax"))) + Val(IIf(IsDBNull(dt.Rows(bl).Item("ProfTax")) = True, 0, dt.Rows(bl).Item("ProfTax"))) + Val(IIf(IsDBNull(dt.Rows(bl).Item("StandDeduction16ia")) = True, 0, dt.Rows(bl).Item("StandDeduction16ia"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    ' TotalSalaryIncome, HPIncome and GrossTotalIncome, followed by an empty
                    ' field.
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("TotalSalaryIncome")) = True, 0, dt.Rows(bl).Item("TotalSalaryIncome"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("HPIncome")) = True, 0, dt.Rows(bl).Item("HPIncome"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("GrossTotalIncome")) = True, 0, dt.Rows(bl).Item("GrossTotalIncome"))), 2, TriState.True, TriState.False, TriState.False) & "^^"
                    Dim CountOtherDeduction As Integer = 0
                    Dim lnCHViA As Integer
                    ' Classifies this employee's deduction rows. Each row in one of the eleven
                    ' named sections adds 1, 80CCE rows are ignored, and all other sections
                    ' together add 1 as a single OTHERS group. For example, rows 80C, 80D, 80DD
                    ' and 80U give 2, plus 1 for OTHERS, for a count of 3.
                    For lnCHViA = 0 To dtChapVIADed.Select("SalaryID =" & lnSalaryID.ToString).Length - 1
                        dr = dtChapVIADed.Select("SalaryID =" & lnSalaryID.ToString)(lnCHViA)
                        Dim Str As String = dr.Item("SectionID").ToString.Trim.ToUpper
                        Select Case Str
                            Case "80C", "80CCC", "80CCD(1)", "80CCD(1B)", "80CCD(2)", "80D", "80E", "80G", "80TTA", "80CCH", "80CCH(1)"
                                CountCH_VI_ADeduction = CountCH_VI_ADeduction + 1
                            Case "80CCE"
                            Case Else
                                CountOtherDeduction = CountOtherDeduction + 1
                        End Select
                    Next
                    If CountOtherDeduction > 0 Then
                        CountCH_VI_ADeduction = CountCH_VI_ADeduction + 1
                    End If

                    ' This count goes into SD. The C6A records below use the same grouping: one
                    ' per named section with a positive total, plus one OTHERS record.
                    strFHBHRecord = strFHBHRecord & CountCH_VI_ADeduction & "^"  'Count Section VIA Deduction
                    ' Tax fields in order: TotalChapVIADeduction, TotalTaxableIncome, TaxOnIncome,
                    ' Surcharge, EduCess, Relief89, TotalTaxPayable, TotalTDS and ExcessShortfall.
                    ' All use the two-decimal format, and NULLs become "0.00".
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("TotalChapVIADeduction")) = True, 0, dt.Rows(bl).Item("TotalChapVIADeduction"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("TotalTaxableIncome")) = True, 0, dt.Rows(bl).Item("TotalTaxableIncome"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("TaxOnIncome")) = True, 0, dt.Rows(bl).Item("TaxOnIncome"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("Surcharge")) = True, 0, dt.Rows(bl).Item("Surcharge"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("EduCess")) = True, 0, dt.Rows(bl).Item("EduCess"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("Relief89")) = True, 0, dt.Rows(bl).Item("Relief89"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("TotalTaxPayable")) = True, 0, dt.Rows(bl).Item("TotalTaxPayable"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("TotalTDS")) = True, 0, dt.Rows(bl).Item("TotalTDS"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("ExcessShortfall")) = True, 0, dt.Rows(bl).Item("ExcessShortfall"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    ' Ded80CCE is taken from the salary row. Rows with section 80CCE in the
                    ' deduction table are left out of the counts and out of the C6A records.
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("Ded80CCE")) = True, 0, dt.Rows(bl).Item("Ded80CCE"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & "^^" 'Period From 3 and Period To 3 Fields
                    ' Current and previous employer taxable amounts, then current and previous
                    ' employer TDS.
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("CurrEmplrTaxableAmt")) = True, 0, dt.Rows(bl).Item("CurrEmplrTaxableAmt"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("PrevEmplrTaxableAmt")) = True, 0, dt.Rows(bl).Item("PrevEmplrTaxableAmt"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("TDSCurrEmployer")) = True, 0, dt.Rows(bl).Item("TDSCurrEmployer"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("TDSPrevEmployer")) = True, 0, dt.Rows(bl).Item("TDSPrevEmployer"))), 2, TriState.True, TriState.False, TriState.False) & "^"

                    ' Only the first character of the higher-rate flag is written; blank or NULL
                    ' gives an empty field.
                    If IIf(IsDBNull(dt.Rows(bl).Item("WhetherHigherRate")) = True, "", dt.Rows(bl).Item("WhetherHigherRate")).ToString().Trim = "" Then
                        strFHBHRecord = strFHBHRecord & "^"
                    Else
                        strFHBHRecord = strFHBHRecord & IIf(IsDBNull(dt.Rows(bl).Item("WhetherHigherRate")) = True, "", dt.Rows(bl).Item("WhetherHigherRate")).ToString().Substring(0, 1) & "^"
                    End If

                    ' A NULL or empty flag is written as "N"; DBNull.ToString is empty, so both
                    ' cases land in the first branch. Any other value is written as stored.
                    If dt.Rows(bl).Item("WhetherHRAClaim").ToString = "" Then
                        strFHBHRecord = strFHBHRecord & "N" & "^"
                    Else
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("WhetherHRAClaim")) = True, "", dt.Rows(bl).Item("WhetherHRAClaim")) + "^"
                    End If

                    ' Landlord details follow only when the flag is exactly "Y": the number of
                    ' non-blank landlord PANs, then four PAN and name pairs. With PANs in slots 1
                    ' and 3 only, the count is 2 and slots 2 and 4 stay empty. Otherwise a "0" and
                    ' eight empty fields keep the field count the same.
                    If IIf(IsDBNull(dt.Rows(bl).Item("WhetherHRAClaim")) = True, "", dt.Rows(bl).Item("WhetherHRAClaim")) = "Y" Then
                        Dim CountPAN As Integer = 0
                        If dt.Rows(bl).Item("PANOfLandlord1").ToString.Trim <> "" Then
                            CountPAN = CountPAN + 1
                        End If
                        If dt.Rows(bl).Item("PANOfLandlord2").ToString.Trim <> "" Then
                            CountPAN = CountPAN + 1
                        End If
                        If dt.Rows(bl).Item("PANOfLandlord3").ToString.Trim <> "" Then
                            CountPAN = CountPAN + 1
                        End If
                        If dt.Rows(bl).Item("PANOfLandlord4").ToString.Trim <> "" Then
                            CountPAN = CountPAN + 1
                        End If

                        strFHBHRecord = strFHBHRecord & CountPAN.ToString & "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("PANOfLandlord1")) = True, "", dt.Rows(bl).Item("PANOfLandlord1")) + "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("NameOfLandlord1")) = True, "", dt.Rows(bl).Item("NameOfLandlord1")) + "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("PANOfLandlord2")) = True, "", dt.Rows(bl).Item("PANOfLandlord2")) + "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("NameOfLandlord2")) = True, "", dt.Rows(bl).Item("NameOfLandlord2")) + "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("PANOfLandlord3")) = True, "", dt.Rows(bl).Item("PANOfLandlord3")) + "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("NameOfLandlord3")) = True, "", dt.Rows(bl).Item("NameOfLandlord3")) + "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("PANOfLandlord4")) = True, "", dt.Rows(bl).Item("PANOfLandlord4")) + "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("NameOfLandlord4")) = True, "", dt.Rows(bl).Item("NameOfLandlord4")) + "^"
                    Else
                        strFHBHRecord = strFHBHRecord & "0" & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                    End If

                    ' The lender flag is handled like the landlord flag: NULL or empty becomes
                    ' "N".
                    If dt.Rows(bl).Item("WhetherInterestPaidToLender").ToString = "" Then
                        strFHBHRecord = strFHBHRecord & "N" & "^"
                    Else
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("WhetherInterestPaidToLender")) = True, "", dt.Rows(bl).Item("WhetherInterestPaidToLender")) + "^"
                    End If

                    ' With "Y", the count of non-blank lender PANs and four PAN and name pairs
                    ' follow. Otherwise a "0" and eight empty fields keep later positions fixed.
                    If IIf(IsDBNull(dt.Rows(bl).Item("WhetherInterestPaidToLender")) = True, "", dt.Rows(bl).Item("WhetherInterestPaidToLender")) = "Y" Then

                        Dim CountInterestPAN As Integer = 0
                        If dt.Rows(bl).Item("PANOfLender1").ToString.Trim <> "" Then
                            CountInterestPAN = CountInterestPAN + 1
                        End If
                        If dt.Rows(bl).Item("PANOfLender2").ToString.Trim <> "" Then
                            CountInterestPAN = CountInterestPAN + 1
                        End If
                        If dt.Rows(bl).Item("PANOfLender3").ToString.Trim <> "" Then
                            CountInterestPAN = CountInterestPAN + 1
                        End If
                        If dt.Rows(bl).Item("PANOfLender4").ToString.Trim <> "" Then
                            CountInterestPAN = CountInterestPAN + 1
                        End If

                        strFHBHRecord = strFHBHRecord & CountInterestPAN.ToString & "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("PANOfLender1")) = True, "", dt.Rows(bl).Item("PANOfLender1")) + "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("NameOfLender1")) = True, "", dt.Rows(bl).Item("NameOfLender1")) + "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("PANOfLender2")) = True, "", dt.Rows(bl).Item("PANOfLender2")) + "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("NameOfLender2")) = True, "", dt.Rows(bl).Item("NameOfLender2")) + "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("PANOfLender3")) = True, "", dt.Rows(bl).Item("PANOfLender3")) + "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("NameOfLender3")) = True, "", dt.Rows(bl).Item("NameOfLender3")) + "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("PANOfLender4")) = True, "", dt.Rows(bl).Item("PANOfLender4")) + "^"
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("NameOfLender4")) = True, "", dt.Rows(bl).Item("NameOfLender4")) + "^"
                    Else
                        strFHBHRecord = strFHBHRecord & "0" & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                    End If

                    ' The superannuation flag also defaults to "N" when empty.
                    If dt.Rows(bl).Item("WhetherContributionsPaidByTrusteesSuperannuationFund").ToString = "" Then
                        strFHBHRecord = strFHBHRecord & "N" & "^"
                    Else
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("WhetherContributionsPaidByTrusteesSuperannuationFund")) = True, "", dt.Rows(bl).Item("WhetherContributionsPaidByTrusteesSuperannuationFund")) + "^"
                    End If

                    ' With "Y", seven fields follow: fund name, from and to dates as ddMMyyyy,
                    ' amount repaid, average rate, tax deducted, and gross total including the
                    ' contribution. Otherwise seven empty fields hold their places.
                    If IIf(IsDBNull(dt.Rows(bl).Item("WhetherContributionsPaidByTrusteesSuperannuationFund")) = True, "", dt.Rows(bl).Item("WhetherContributionsPaidByTrusteesSuperannuationFund")) = "Y" Then
                        strFHBHRecord = strFHBHRecord + IIf(IsDBNull(dt.Rows(bl).Item("NameOfSuperannuationFund")) = True, "", dt.Rows(bl).Item("NameOfSuperannuationFund")) + "^"
                        If IsDate(IIf(IsDBNull(dt.Rows(bl).Item("DateFromWhichContributed")) = True, "", dt.Rows(bl).Item("DateFromWhichContributed"))) = True Then
                            strFHBHRecord = strFHBHRecord & CDate(IIf(IsDBNull(dt.Rows(bl).Item("DateFromWhichContributed")) = True, "", dt.Rows(bl).Item("DateFromWhichContributed"))).ToString("ddMMyyyy") & "^"
                        Else
                            strFHBHRecord = strFHBHRecord & "^"
                        End If
                        If IsDate(IIf(IsDBNull(dt.Rows(bl).Item("DateToWhichContributed")) = True, "", dt.Rows(bl).Item("DateToWhichContributed"))) = True Then
                            strFHBHRecord = strFHBHRecord & CDate(IIf(IsDBNull(dt.Rows(bl).Item("DateToWhichContributed")) = True, "", dt.Rows(bl).Item("DateToWhichContributed"))).ToString("ddMMyyyy") & "^"
                        Else
                            strFHBHRecord = strFHBHRecord & "^"
                        End If

                        strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("AmountOfContributionRepaid")) = True, 0, dt.Rows(bl).Item("AmountOfContributionRepaid"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        ' The average rate is rounded to four decimals and printed with four:
                        ' 12.345678 becomes "12.3457".
                        strFHBHRecord = strFHBHRecord & FormatNumber(Math.Round(Val(IIf(IsDBNull(dt.Rows(bl).Item("AverageRateOfDeductionOfTax")) = True, 0, dt.Rows(bl).Item("AverageRateOfDeductionOfTax"))), 4), 4, TriState.True, TriState.False, TriState.False) & "^"
                        strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("AmountOfTaxDeductedOnSuperannuationFund")) = True, 0, dt.Rows(bl).Item("AmountOfTaxDeductedOnSuperannuationFund"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("GrossTotalIncomeIncludingContribution")) = True, 0, dt.Rows(bl).Item("GrossTotalIncomeIncludingContribution"))), 2, TriState.True, TriState.False, TriState.False) & "^" 'Gross Total Income

                    Else
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                        strFHBHRecord = strFHBHRecord & "^"
                    End If

                    ' SalaryAndAllow, Perquisites and ProfitInLieu are written for every year,
                    ' with no regime test.
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("SalaryAndAllow")) = True, 0, dt.Rows(bl).Item("SalaryAndAllow"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("Perquisites")) = True, 0, dt.Rows(bl).Item("Perquisites"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("ProfitInLieu")) = True, 0, dt.Rows(bl).Item("ProfitInLieu"))), 2, TriState.True, TriState.False, TriState.False) & "^"

                    ' TravelConcession10Of5 is left empty in two cases: FY 2023-2024 onward when
                    ' OptedNewRegime is "N", or FY 2020-2021 to 2022-2023 when it is "Y". Earlier
                    ' years and all other cases write the amount. For example, FY "2021-2022" with
                    ' "Y" gives an empty field, while FY "2024-2025" with "Y" gives the amount.
                    If lblFY.Text >= "2023-2024" And dt.Rows(bl).Item("OptedNewRegime").ToString = "N" Then
                        strFHBHRecord = strFHBHRecord & "^"
                    ElseIf lblFY.Text >= "2020-2021" And lblFY.Text <= "2022-2023" And dt.Rows(bl).Item("OptedNewRegime").ToString = "Y" Then
                        strFHBHRecord = strFHBHRecord & "^"
                    Else
                        strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("TravelConcession10Of5")) = True, 0, dt.Rows(bl).Item("TravelConcession10Of5"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    End If

                    ' Gratuity10of10, CommutedPension10of10A and LeaveEncashment10Of10AA are
                    ' always written, with no regime test.
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("Gratuity10of10")) = True, 0, dt.Rows(bl).Item("Gratuity10of10"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("CommutedPension10of10A")) = True, 0, dt.Rows(bl).Item("CommutedPension10of10A"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("LeaveEncashment10Of10AA")) = True, 0, dt.Rows(bl).Item("LeaveEncashment10Of10AA"))), 2, TriState.True, TriState.False, TriState.False) & "^"

                    ' HRA10of13A follows the same two-case blanking rule as the travel concession
                    ' above.
                    If lblFY.Text >= "2023-2024" And dt.Rows(bl).Item("OptedNewRegime").ToString = "N" Then
                        strFHBHRecord = strFHBHRecord & "^"
                    ElseIf lblFY.Text >= "2020-2021" And lblFY.Text <= "2022-2023" And dt.Rows(bl).Item("OptedNewRegime").ToString = "Y" Then
                        strFHBHRecord = strFHBHRecord & "^"
                    Else
                        strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("HRA10of13A")) = True, 0, dt.Rows(bl).Item("HRA10of13A"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    End If

                    ' OtherSection10Exempt, Allow10, OtherIncome and Rebate87A, all in the
                    ' two-decimal format.
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("OtherSection10Exempt")) = True, 0, dt.Rows(bl).Item("OtherSection10Exempt"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("Allow10")) = True, 0, dt.Rows(bl).Item("Allow10"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("OtherIncome")) = True, 0, dt.Rows(bl).Item("OtherIncome"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("Rebate87A")) = True, 0, dt.Rows(bl).Item("Rebate87A"))), 2, TriState.True, TriState.False, TriState.False) & "^"

                    ' Regime flag by FY. From 2023-2024, anything other than "N", blank included,
                    ' is written "Y". For 2020-2021 to 2022-2023, only "Y" gives "Y" and
                    ' everything else gives "N". Earlier years leave the field empty. A blank
                    ' value therefore reads "Y" in 2024-2025 but "N" in 2021-2022.
                    If lblFY.Text >= "2023-2024" Then
                        strFHBHRecord = strFHBHRecord + IIf(dt.Rows(bl).Item("OptedNewRegime").ToString = "N", "N", "Y") + "^"
                    ElseIf lblFY.Text >= "2020-2021" And lblFY.Text <= "2022-2023" Then
                        strFHBHRecord = strFHBHRecord + IIf(dt.Rows(bl).Item("OptedNewRegime").ToString = "Y", "Y", "N") + "^"
                    Else
                        strFHBHRecord = strFHBHRecord & "^"
                    End If

                    ' OtherSplAllow10of14 is filled only from FY 2023-2024. Earlier returns keep
                    ' the position with an empty field.
                    If lblFY.Text >= "2023-2024" Then
                        strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("OtherSplAllow10of14")) = True, 0, dt.Rows(bl).Item("OtherSplAllow10of14"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    Else
                        strFHBHRecord = strFHBHRecord & "^" 'Other spl Allowance
                    End If


                    ' From FY 2024-2025 OtherTDSTCS fills this slot; earlier years leave it empty.
                    If lblFY.Text >= "2024-2025" Then 'New Column as per NSDL 24Q
                        strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("OtherTDSTCS")) = True, 0, dt.Rows(bl).Item("OtherTDSTCS"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                    Else
                        strFHBHRecord = strFHBHRecord & "^"
                    End If

                    ' Six empty fields end the SD record.
                    strFHBHRecord = strFHBHRecord & "^"
                    strFHBHRecord = strFHBHRecord & "^"
                    strFHBHRecord = strFHBHRecord & "^"
                    strFHBHRecord = strFHBHRecord & "^"
                    strFHBHRecord = strFHBHRecord & "^"
                    strFHBHRecord = strFHBHRecord & "^"
                    PrintLine(2, strFHBHRecord)
                    lnLineNumber = lnLineNumber + 1
                    strFHBHRecord = ""

                    ' X numbers this employee's S16 records from 1, in the fixed order 16(ii),
                    ' 16(iii), 16(ia).
                    Dim X As Integer = 0

                    'Compute Deduction Type S16 Section 16 
                    If CountBZDeduction > 0 Then
                        ' Each S16 record carries the SD serial a, and it is written right after
                        ' its SD record.
                        If Val(IIf(IsDBNull(dt.Rows(bl).Item("EntertainmentTax")) = True, 0, dt.Rows(bl).Item("EntertainmentTax"))) > 0 Then
                            X = X + 1
                            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                            strFHBHRecord = strFHBHRecord & "S16" & "^" & "1" & "^"
                            strFHBHRecord = strFHBHRecord & a & "^"
                            strFHBHRecord = strFHBHRecord & X & "^"
                            strFHBHRecord = strFHBHRecord & "16(ii)" & "^"
                            ' The amount is blanked under the same FY and regime rule used for the
                            ' travel concession and HRA fields.
                            If lblFY.Text >= "2023-2024" And dt.Rows(bl).Item("OptedNewRegime").ToString = "N" Then
                                strFHBHRecord = strFHBHRecord & "^"
                            ElseIf lblFY.Text >= "2020-2021" And lblFY.Text <= "2022-2023" And dt.Rows(bl).Item("OptedNewRegime").ToString = "Y" Then
                                strFHBHRecord = strFHBHRecord & "^"
                            Else
                                strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("EntertainmentTax")) = True, 0, dt.Rows(bl).Item("EntertainmentTax"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                            End If
                            PrintLine(2, strFHBHRecord)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        If Val(IIf(IsDBNull(dt.Rows(bl).Item("ProfTax")) = True, 0, dt.Rows(bl).Item("ProfTax"))) > 0 Then
                            strFHBHRecord = ""
                            X = X + 1
                            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                            strFHBHRecord = strFHBHRecord & "S16" & "^" & "1" & "^"
                            strFHBHRecord = strFHBHRecord & a & "^"
                            strFHBHRecord = strFHBHRecord & X & "^"
                            strFHBHRecord = strFHBHRecord & "16(iii)" & "^"
                            If lblFY.Text >= "2023-2024" And dt.Rows(bl).Item("OptedNewRegime").ToString = "N" Then
                                strFHBHRecord = strFHBHRecord & "^"
                            ElseIf lblFY.Text >= "2020-2021" And lblFY.Text <= "2022-2023" And dt.Rows(bl).Item("OptedNewRegime").ToString = "Y" Then
                                strFHBHRecord = strFHBHRecord & "^"
                            Else
                                strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("ProfTax")) = True, 0, dt.Rows(bl).Item("ProfTax"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                            End If
                            PrintLine(2, strFHBHRecord)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        ' StandDeduction16ia gets a 16(ia) record only from FY 2018-2019, and its
                        ' amount is always written, with no regime test.
                        If lblFY.Text >= "2018-2019" Then
                            If Val(IIf(IsDBNull(dt.Rows(bl).Item("StandDeduction16ia")) = True, 0, dt.Rows(bl).Item("StandDeduction16ia"))) > 0 Then
                                strFHBHRecord = ""
                                X = X + 1
                                strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                                strFHBHRecord = strFHBHRecord & "S16" & "^" & "1" & "^"
                                strFHBHRecord = strFHBHRecord & a & "^"
                                strFHBHRecord = strFHBHRecord & X & "^"
                                strFHBHRecord = strFHBHRecord & "16(ia)" & "^"
                                strFHBHRecord = strFHBHRecord & FormatNumber(Val(IIf(IsDBNull(dt.Rows(bl).Item("StandDeduction16ia")) = True, 0, dt.Rows(bl).Item("StandDeduction16ia"))), 2, TriState.True, TriState.False, TriState.False) & "^"
                                PrintLine(2, strFHBHRecord)
                                lnLineNumber = lnLineNumber + 1
                            End If
                        End If
                    End If

                    If CountCH_VI_ADeduction > 0 Then
                        ' Per-section totals for this employee: D variables hold deductible
                        ' amounts, A variables gross amounts, and Q variables qualifying amounts.
                        ' Qualifying amounts are kept only for 80G, 80TTA and the OTHERS group.
                        Dim DOthers As Double = 0
                        Dim L80C As Integer = 0
                        Dim D80C As Double = 0
                        Dim D80CCC As Double = 0
                        Dim D80CCD1 As Double = 0
                        Dim D80CCD1B As Double = 0
                        Dim D80CCD2 As Double = 0
                        Dim D80D As Double = 0
                        Dim D80E As Double = 0
                        Dim D80G As Double = 0
                        Dim D80TTA As Double = 0
                        Dim D80CCH As Double = 0
                        Dim D80CCH1 As Double = 0
                        Dim A80C As Double = 0
                        Dim A80CCC As Double = 0
                        Dim A80CCD1 As Double = 0
                        Dim A80CCD1B As Double = 0
                        Dim A80CCD2 As Double = 0
                        Dim A80D As Double = 0
                        Dim A80E As Double = 0
                        Dim A80G As Double = 0
                        Dim A80TTA As Double = 0
                        Dim A80CCH As Double = 0
                        Dim A80CCH1 As Double = 0
                        Dim Q80G As Double = 0
                        Dim Q80TTA As Double = 0
                        Dim AOthers As Double = 0
                        Dim QOthers As Double = 0

                        ' Each amount is rounded to two decimals before it is added, so a total is
                        ' a sum of rounded values.
                        For bx = 0 To dtChapVIADed.Select("SalaryID =" & lnSalaryID.ToString).Length - 1
                            dr = dtChapVIADed.Select("SalaryID =" & lnSalaryID.ToString)(bx)
                            Select Case dr.Item("SectionID").ToString.Trim.ToUpper
                                Case "80C"
                                    D80C = D80C + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                    A80C = A80C + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                Case "80CCC"
                                    D80CCC = D80CCC + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                    A80CCC = A80CCC + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                Case "80CCD(1)"
                                    D80CCD1 = D80CCD1 + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                    A80CCD1 = A80CCD1 + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                Case "80CCD(1B)"
                                    D80CCD1B = D80CCD1B + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                    A80CCD1B = A80CCD1B + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                Case "80CCD(2)"
                                    D80CCD2 = D80CCD2 + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                    A80CCD2 = A80CCD2 + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                Case "80D"
                                    D80D = D80D + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                    A80D = A80D + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                Case "80E"
                                    D80E = D80E + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                    A80E = A80E + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                Case "80G"
                                    D80G = D80G + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                    A80G = A80G + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                    Q80G = Q80G + Math.Round(Val(dr.Item("QualifyingAmount").ToString), 2)
                                Case "80TTA"
                                    D80TTA = D80TTA + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                    A80TTA = A80TTA + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                    Q80TTA = Q80TTA + Math.Round(Val(dr.Item("QualifyingAmount").ToString), 2)
                                Case "80CCH"
                                    D80CCH = D80CCH + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                    A80CCH = A80CCH + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                Case "80CCH(1)"
                                    D80CCH1 = D80CCH1 + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                    A80CCH1 = A80CCH1 + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                Case Else
                                    ' 80CCE rows are skipped here as well; every other unnamed
                                    ' section adds to the OTHERS totals.
                                    If dr.Item("SectionID").ToString.Trim.ToUpper <> "80CCE" Then
                                        DOthers = DOthers + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                        AOthers = AOthers + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                        QOthers = QOthers + Math.Round(Val(dr.Item("QualifyingAmount").ToString), 2)
                                    End If
                            End Select
                        Next

                        ' OTHERS is written first, then the named sections in a fixed order. L80C
                        ' numbers this employee's C6A records from 1 in that order, and a ties
                        ' each one to its SD.
                        If DOthers > 0 Then
                            strFHBHRecord = ""
                            L80C = L80C + 1
                            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                            strFHBHRecord = strFHBHRecord & "C6A" & "^" & "1" & "^"
                            strFHBHRecord = strFHBHRecord & a & "^"
                            strFHBHRecord = strFHBHRecord & L80C & "^"
                            strFHBHRecord = strFHBHRecord & "OTHERS" & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(DOthers, 2, TriState.True, TriState.False, TriState.False) & "^"

                            If Val("1.2") >= 6.4 Then
                                strFHBHRecord = strFHBHRecord & FormatNumber(AOthers, 2, TriState.True, TriState.False, TriState.False) & "^"
                                strFHBHRecord = strFHBHRecord & FormatNumber(QOthers, 2, TriState.True, TriState.False, TriState.False) & "^"
                            End If

                            PrintLine(2, strFHBHRecord)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        If D80C > 0 Then
                            strFHBHRecord = ""
                            L80C = L80C + 1
                            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                            strFHBHRecord = strFHBHRecord & "C6A" & "^" & "1" & "^"
                            strFHBHRecord = strFHBHRecord & a & "^"
                            strFHBHRecord = strFHBHRecord & L80C & "^"
                            strFHBHRecord = strFHBHRecord & "80C" & "^"
                            ' 80C on its own is capped at 150000: 180000 becomes 150000. The
                            ' capped value then feeds the 80CCC and 80CCD(1) limits below.
                            D80C = Val(IIf(D80C > 150000, 150000, D80C)) 'Limit 1.5 Lac
                            strFHBHRecord = strFHBHRecord & FormatNumber(D80C, 2, TriState.True, TriState.False, TriState.False) & "^"

                            If Val("1.2") >= 6.4 Then
                                strFHBHRecord = strFHBHRecord & FormatNumber(A80C, 2, TriState.True, TriState.False, TriState.False) & "^"
                                strFHBHRecord = strFHBHRecord & "^"
                            End If

                            PrintLine(2, strFHBHRecord)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        If D80CCC > 0 Then
                            strFHBHRecord = ""
                            L80C = L80C + 1
                            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                            strFHBHRecord = strFHBHRecord & "C6A" & "^" & "1" & "^"
                            strFHBHRecord = strFHBHRecord & a & "^"
                            strFHBHRecord = strFHBHRecord & L80C & "^"
                            strFHBHRecord = strFHBHRecord & "80CCC" & "^"
                            ' 80CCC gets what is left of the 150000 it shares with 80C. With 80C
                            ' at 120000 and 80CCC at 50000, the sum 170000 exceeds the limit, so
                            ' 80CCC becomes 30000. If 80C already uses all 150000, 80CCC becomes
                            ' 0, but the record is still written as "0.00" because the positive
                            ' test ran before the cap.
                            If D80C + D80CCC > 150000 Then
                                D80CCC = Val(IIf(150000 - D80C < 0, 0, (150000 - D80C)))
                            End If
                            strFHBHRecord = strFHBHRecord & FormatNumber(D80CCC, 2, TriState.True, TriState.False, TriState.False) & "^"

                            If Val("1.2") >= 6.4 Then
                                strFHBHRecord = strFHBHRecord & FormatNumber(A80CCC, 2, TriState.True, TriState.False, TriState.False) & "^"
                                strFHBHRecord = strFHBHRecord & "^"
                            End If

                            PrintLine(2, strFHBHRecord)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        If D80CCD1 > 0 Then
                            strFHBHRecord = ""
                            L80C = L80C + 1
                            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                            strFHBHRecord = strFHBHRecord & "C6A" & "^" & "1" & "^"
                            strFHBHRecord = strFHBHRecord & a & "^"
                            strFHBHRecord = strFHBHRecord & L80C & "^"
                            strFHBHRecord = strFHBHRecord & "80CCD(1)" & "^"
                            ' 80CCD(1) takes what remains after 80C and 80CCC. For example,
                            ' 100000, 30000 and 40000 sum to 170000, so 80CCD(1) becomes 20000. A
                            ' negative remainder is floored at 0.
                            If D80C + D80CCC + D80CCD1 > 150000 Then
                                D80CCD1 = Val(IIf(150000 - D80C - D80CCC < 0, 0, (150000 - D80C - D80CCC)))
                            End If
                            strFHBHRecord = strFHBHRecord & FormatNumber(D80CCD1, 2, TriState.True, TriState.False, TriState.False) & "^"

                            If Val("1.2") >= 6.4 Then
                                strFHBHRecord = strFHBHRecord & FormatNumber(A80CCD1, 2, TriState.True, TriState.False, TriState.False) & "^"
                                strFHBHRecord = strFHBHRecord & "^"
                            End If

                            PrintLine(2, strFHBHRecord)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        ' 80CCD(1B), 80CCD(2), 80D, 80E, 80G, 80TTA and both 80CCH sections are
                        ' written without any cap.
                        If D80CCD1B > 0 Then
                            strFHBHRecord = ""
                            L80C = L80C + 1
                            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                            strFHBHRecord = strFHBHRecord & "C6A" & "^" & "1" & "^"
                            strFHBHRecord = strFHBHRecord & a & "^"
                            strFHBHRecord = strFHBHRecord & L80C & "^"
                            strFHBHRecord = strFHBHRecord & "80CCD(1B)" & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(D80CCD1B, 2, TriState.True, TriState.False, TriState.False) & "^"

                            If Val("1.2") >= 6.4 Then
                                strFHBHRecord = strFHBHRecord & FormatNumber(A80CCD1B, 2, TriState.True, TriState.False, TriState.False) & "^"
                                strFHBHRecord = strFHBHRecord & "^"
                            End If

                            PrintLine(2, strFHBHRecord)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        If D80CCD2 > 0 Then
                            strFHBHRecord = ""
                            L80C = L80C + 1
                            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                            strFHBHRecord = strFHBHRecord & "C6A" & "^" & "1" & "^"
                            strFHBHRecord = strFHBHRecord & a & "^"
                            strFHBHRecord = strFHBHRecord & L80C & "^"
                            strFHBHRecord = strFHBHRecord & "80CCD(2)" & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(D80CCD2, 2, TriState.True, TriState.False, TriState.False) & "^"
                            If Val("1.2") >= 6.4 Then
                                strFHBHRecord = strFHBHRecord & FormatNumber(A80CCD2, 2, TriState.True, TriState.False, TriState.False) & "^"
                                strFHBHRecord = strFHBHRecord & "^"
                            End If

                            PrintLine(2, strFHBHRecord)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        If D80D > 0 Then
                            strFHBHRecord = ""
                            L80C = L80C + 1
                            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                            strFHBHRecord = strFHBHRecord & "C6A" & "^" & "1" & "^"
                            strFHBHRecord = strFHBHRecord & a & "^"
                            strFHBHRecord = strFHBHRecord & L80C & "^"
                            strFHBHRecord = strFHBHRecord & "80D" & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(D80D, 2, TriState.True, TriState.False, TriState.False) & "^"

                            If Val("1.2") >= 6.4 Then
                                strFHBHRecord = strFHBHRecord & FormatNumber(A80D, 2, TriState.True, TriState.False, TriState.False) & "^"
                                strFHBHRecord = strFHBHRecord & "^"
                            End If

                            PrintLine(2, strFHBHRecord)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        If D80E > 0 Then
                            strFHBHRecord = ""
                            L80C = L80C + 1
                            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                            strFHBHRecord = strFHBHRecord & "C6A" & "^" & "1" & "^"
                            strFHBHRecord = strFHBHRecord & a & "^"
                            strFHBHRecord = strFHBHRecord & L80C & "^"
                            strFHBHRecord = strFHBHRecord & "80E" & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(D80E, 2, TriState.True, TriState.False, TriState.False) & "^"

                            If Val("1.2") >= 6.4 Then
                                strFHBHRecord = strFHBHRecord & FormatNumber(A80E, 2, TriState.True, TriState.False, TriState.False) & "^"
                                strFHBHRecord = strFHBHRecord & "^"
                            End If

                            PrintLine(2, strFHBHRecord)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        If D80G > 0 Then
                            strFHBHRecord = ""
                            L80C = L80C + 1
                            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                            strFHBHRecord = strFHBHRecord & "C6A" & "^" & "1" & "^"
                            strFHBHRecord = strFHBHRecord & a & "^"
                            strFHBHRecord = strFHBHRecord & L80C & "^"
                            strFHBHRecord = strFHBHRecord & "80G" & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(D80G, 2, TriState.True, TriState.False, TriState.False) & "^"

                            If Val("1.2") >= 6.4 Then
                                strFHBHRecord = strFHBHRecord & FormatNumber(A80G, 2, TriState.True, TriState.False, TriState.False) & "^"
                                strFHBHRecord = strFHBHRecord & FormatNumber(Q80G, 2, TriState.True, TriState.False, TriState.False) & "^"
                            End If

                            PrintLine(2, strFHBHRecord)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        If D80TTA > 0 Then
                            strFHBHRecord = ""
                            L80C = L80C + 1
                            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                            strFHBHRecord = strFHBHRecord & "C6A" & "^" & "1" & "^"
                            strFHBHRecord = strFHBHRecord & a & "^"
                            strFHBHRecord = strFHBHRecord & L80C & "^"
                            strFHBHRecord = strFHBHRecord & "80TTA" & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(D80TTA, 2, TriState.True, TriState.False, TriState.False) & "^"

                            If Val("1.2") >= 6.4 Then
                                strFHBHRecord = strFHBHRecord & FormatNumber(A80TTA, 2, TriState.True, TriState.False, TriState.False) & "^"
                                strFHBHRecord = strFHBHRecord & FormatNumber(Q80TTA, 2, TriState.True, TriState.False, TriState.False) & "^"
                            End If

                            PrintLine(2, strFHBHRecord)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        If D80CCH > 0 Then
                            strFHBHRecord = ""
                            L80C = L80C + 1
                            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                            strFHBHRecord = strFHBHRecord & "C6A" & "^" & "1" & "^"
                            strFHBHRecord = strFHBHRecord & a & "^"
                            strFHBHRecord = strFHBHRecord & L80C & "^"
                            strFHBHRecord = strFHBHRecord & "80CCH" & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(D80CCH, 2, TriState.True, TriState.False, TriState.False) & "^"
                            If Val("1.2") >= "6.4" Then

                                strFHBHRecord = strFHBHRecord & FormatNumber(A80CCH, 2, TriState.True, TriState.False, TriState.False) & "^"
                                strFHBHRecord = strFHBHRecord & "^"
                            End If
                            PrintLine(2, strFHBHRecord)
                            lnLineNumber = lnLineNumber + 1
                        End If

                        If D80CCH1 > 0 Then
                            strFHBHRecord = ""
                            L80C = L80C + 1
                            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                            strFHBHRecord = strFHBHRecord & "C6A" & "^" & "1" & "^"
                            strFHBHRecord = strFHBHRecord & a & "^"
                            strFHBHRecord = strFHBHRecord & L80C & "^"
                            strFHBHRecord = strFHBHRecord & "80CCH(1)" & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(D80CCH1, 2, TriState.True, TriState.False, TriState.False) & "^"

                            If Val("1.2") >= "6.4" Then
                                strFHBHRecord = strFHBHRecord & FormatNumber(A80CCH1, 2, TriState.True, TriState.False, TriState.False) & "^"
                                strFHBHRecord = strFHBHRecord & "^"
                            End If

                            PrintLine(2, strFHBHRecord)
                            lnLineNumber = lnLineNumber + 1
                        End If

                    End If 'If CountCH_VI_ADeduction > 0 Then
                    ' a advances only for rows that reach this point, which are the non-pensioner
                    ' rows.
                    a = a + 1
                Next
                dt.Dispose()

                'Section 194P pensioner records
                If lblFY.Text >= "2021-2022" Then
                    ' Second pass over the same salary rows, this time for 94P records. Only S94P
                    ' and O94P rows are written, and only from FY 2021-2022.
                    For bp As Long = 0 To dt.Rows.Count - 1
                        Dim CountBZDeduction As Integer = 0
                        ' Fresh counters for each pensioner row, with the same meaning as in the
                        ' SD loop.
                        Dim CountCH_VI_ADeduction As Integer = 0
                        strFHBHRecord = ""
                        If ((dt.Rows(bp).Item("Section94P").ToString = "S94P") Or (dt.Rows(bp).Item("Section94P").ToString = "O94P")) And (lblFY.Text >= "2021-2022") Then
                            ' Pensioner serial for this 94P record and its P16 and P6A children.
                            lnPensionerSerialNumber = lnPensionerSerialNumber + 1
                            ' Salary ID used to pick out this pensioner's deduction rows.
                            Dim lnPensionerSalaryID As Long = Val(dt.Rows(bp).Item("ID").ToString)
                            strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                            ' 94P fields: batch 1, pensioner serial, a fixed "A", then PAN and
                            ' name as stored, without trimming.
                            strFHBHRecord = strFHBHRecord & "94P^"
                            strFHBHRecord = strFHBHRecord & "1^"
                            strFHBHRecord = strFHBHRecord & lnPensionerSerialNumber & "^"
                            strFHBHRecord = strFHBHRecord & "A^"
                            strFHBHRecord = strFHBHRecord & dt.Rows(bp).Item("PAN").ToString & "^"
                            strFHBHRecord = strFHBHRecord & dt.Rows(bp).Item("EmployeeName").ToString & "^"
                            ' Category is written as stored; an empty value gives an empty field.
                            If dt.Rows(bp).Item("Category").ToString = "" Then
                                strFHBHRecord = strFHBHRecord & "^"
                            Else
                                strFHBHRecord = strFHBHRecord & dt.Rows(bp).Item("Category").ToString & "^"
                            End If
                            ' The regime flag here is "Y" only for a stored "Y", whatever the FY.
                            If dt.Rows(bp).Item("OptedNewRegime").ToString = "Y" Then
                                strFHBHRecord = strFHBHRecord & "Y^"
                            Else
                                strFHBHRecord = strFHBHRecord & "N^"
                            End If
                            ' Values go through ToString and then Val, so NULL columns become 0
                            ' without IsDBNull tests.
                            strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("TotalSalary").ToString), 2, TriState.True, TriState.False, TriState.False) & "^"
                            ' Counts positive Section 16 items the same way as for SD records; the
                            ' three-part total follows.
                            If Val(dt.Rows(bp).Item("EntertainmentTax").ToString) > 0 Then
                                CountBZDeduction = CountBZDeduction + 1
                            End If
                            If Val(dt.Rows(bp).Item("ProfTax").ToString) > 0 Then
                                CountBZDeduction = CountBZDeduction + 1
                            End If
                            If Val(dt.Rows(bp).Item("StandDeduction16ia").ToString) > 0 Then
                                CountBZDeduction = CountBZDeduction + 1
                            End If
                            strFHBHRecord = strFHBHRecord & CountBZDeduction.ToString & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("EntertainmentTax").ToString) + Val(dt.Rows(bp).Item("ProfTax").ToString) + Val(dt.Rows(bp).Item("StandDeduction16ia").ToString), 2, TriState.True, TriState.False, TriState.False) & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("TotalSalaryIncome").ToString), 2, TriState.True, TriState.False, TriState.False) & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("HPIncome").ToString), 2, TriState.True, TriState.False, TriState.False) & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("GrossTotalIncome").ToString), 2, TriState.True, TriState.False, TriState.False) & "^"
                            strFHBHRecord = strFHBHRecord & "^"
                            ' An empty field, then Ded80CCE from the salary row.
                            strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("Ded80CCE").ToString), 2, TriState.True, TriState.False, TriState.False) & "^"
                            Dim CountOtherDeduction As Integer = 0
                            Dim lnP16Count As Integer
                            ' Same classification as for SD: each of the eleven named sections
                            ' counts on its own, 80CCE is ignored, and all other sections add a
                            ' single OTHERS group.
                            For lnPCH As Double = 0 To Val(dtChapVIADed.Select("SalaryID =" & lnPensionerSalaryID.ToString).Length) - 1
                                dr = dtChapVIADed.Select("SalaryID =" & lnPensionerSalaryID.ToString)(lnPCH)
                                Select Case dr.Item("SectionID").ToString.Trim.ToUpper
                                    Case "80C", "80CCC", "80CCD(1)", "80CCD(1B)", "80CCD(2)", "80D", "80E", "80G", "80TTA", "80CCH", "80CCH(1)"
                                        CountCH_VI_ADeduction = CountCH_VI_ADeduction + 1
                                    Case "80CCE"
                                    Case Else
                                        CountOtherDeduction = CountOtherDeduction + 1
                                End Select
                            Next
                            If CountOtherDeduction > 0 Then
                                CountCH_VI_ADeduction = CountCH_VI_ADeduction + 1
                            End If
                            strFHBHRecord = strFHBHRecord & CountCH_VI_ADeduction.ToString & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("TotalChapVIADeduction").ToString), 2, TriState.True, TriState.False, TriState.False) & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("TotalTaxableIncome").ToString), 2, TriState.True, TriState.False, TriState.False) & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("TaxOnIncome").ToString), 2, TriState.True, TriState.False, TriState.False) & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("Rebate87A").ToString), 2, TriState.True, TriState.False, TriState.False) & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("Surcharge").ToString), 2, TriState.True, TriState.False, TriState.False) & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("EduCess").ToString), 2, TriState.True, TriState.False, TriState.False) & "^"
                            ' Tax after rebate is computed here as TaxOnIncome plus Surcharge plus
                            ' EduCess minus Rebate87A. For 60000, 0, 2400 and 12500 it writes
                            ' "49900.00".
                            strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("TaxOnIncome").ToString) + Val(dt.Rows(bp).Item("Surcharge").ToString) + Val(dt.Rows(bp).Item("EduCess").ToString) - Val(dt.Rows(bp).Item("Rebate87A").ToString), 2, TriState.True, TriState.False, TriState.False) & "^"
                            ' Relief89 and TotalTaxPayable close the 94P record.
                            strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("Relief89").ToString), 2, TriState.True, TriState.False, TriState.False) & "^"
                            strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("TotalTaxPayable").ToString), 2, TriState.True, TriState.False, TriState.False) & "^"
                            PrintLine(2, strFHBHRecord)
                            lnLineNumber = lnLineNumber + 1
                            strFHBHRecord = ""
                            ' P16 records are numbered per pensioner from 1. Only ProfTax
                            ' (16(iii)) and StandDeduction16ia (16(ia)) produce one.
                            lnP16Count = 0
                            If CountBZDeduction > 0 Then
                                If Val(dt.Rows(bp).Item("ProfTax").ToString) > 0 Then
                                    lnP16Count = lnP16Count + 1
                                    strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                                    strFHBHRecord = strFHBHRecord & "P16^"
                                    strFHBHRecord = strFHBHRecord & "1^"
                                    strFHBHRecord = strFHBHRecord & lnPensionerSerialNumber.ToString & "^"
                                    strFHBHRecord = strFHBHRecord & lnP16Count & "^"
                                    strFHBHRecord = strFHBHRecord & "16(iii)^"
                                    ' The amount is blanked for FY 2023-2024 or later with "N", or
                                    ' up to 2022-2023 with "Y". This block runs only from FY
                                    ' 2021-2022, so the second case covers 2021-2022 and
                                    ' 2022-2023.
                                    If lblFY.Text >= "2023-2024" And dt.Rows(bp).Item("OptedNewRegime").ToString = "N" Then
                                        strFHBHRecord = strFHBHRecord & "^"
                                    ElseIf lblFY.Text <= "2022-2023" And dt.Rows(bp).Item("OptedNewRegime").ToString = "Y" Then
                                        strFHBHRecord = strFHBHRecord & "^"
                                    Else
                                        strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("ProfTax").ToString), 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    End If
                                    PrintLine(2, strFHBHRecord)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                                If Val(dt.Rows(bp).Item("StandDeduction16ia").ToString) > 0 Then
                                    strFHBHRecord = ""
                                    lnP16Count = lnP16Count + 1
                                    strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                                    strFHBHRecord = strFHBHRecord & "P16^"
                                    strFHBHRecord = strFHBHRecord & "1^"
                                    strFHBHRecord = strFHBHRecord & lnPensionerSerialNumber.ToString & "^"
                                    strFHBHRecord = strFHBHRecord & lnP16Count & "^"
                                    strFHBHRecord = strFHBHRecord & "16(ia)^"
                                    ' In P16 records the StandDeduction16ia amount also follows
                                    ' the regime blanking rule.
                                    If lblFY.Text >= "2023-2024" And dt.Rows(bp).Item("OptedNewRegime").ToString = "N" Then
                                        strFHBHRecord = strFHBHRecord & "^"
                                    ElseIf lblFY.Text <= "2022-2023" And dt.Rows(bp).Item("OptedNewRegime").ToString = "Y" Then
                                        strFHBHRecord = strFHBHRecord & "^"
                                    Else
                                        strFHBHRecord = strFHBHRecord & FormatNumber(Val(dt.Rows(bp).Item("StandDeduction16ia").ToString), 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    End If
                                    PrintLine(2, strFHBHRecord)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                            End If
                            ' P6A records follow the C6A pattern with the pensioner serial in
                            ' place of a. They always include the gross and qualifying fields.
                            If CountCH_VI_ADeduction > 0 Then
                                Dim L80C As Integer
                                Dim DOthers As Double = 0
                                L80C = 0
                                Dim D80C As Double = 0
                                Dim D80CCC As Double = 0
                                Dim D80CCD1 As Double = 0
                                Dim D80CCD1B As Double = 0
                                Dim D80CCD2 As Double = 0
                                Dim D80D As Double = 0
                                Dim D80E As Double = 0
                                Dim D80G As Double = 0
                                Dim D80TTA As Double = 0
                                Dim D80CCH As Double = 0
                                Dim D80CCH1 As Double = 0
                                Dim A80C, A80CCC, A80CCD1, A80CCD1B, A80CCD2, A80D, A80E, A80G, A80TTA As Double
                                Dim A80CCH As Double = 0
                                Dim A80CCH1 As Double = 0
                                A80C = 0
                                A80CCC = 0
                                A80CCD1 = 0
                                A80CCD1B = 0
                                A80CCD2 = 0
                                A80D = 0
                                A80E = 0
                                A80G = 0
                                A80TTA = 0
                                Dim Q80G As Double = 0
                                Dim Q80TTA As Double = 0
                                Dim AOthers As Double = 0
                                Dim QOthers As Double = 0
                                ' Per-section totals as for C6A, each amount rounded to two
                                ' decimals before it is added.
                                For lnPBX As Double = 0 To Val(dtChapVIADed.Select("SalaryID =" & lnPensionerSalaryID.ToString).Length) - 1
                                    dr = dtChapVIADed.Select("SalaryID =" & lnPensionerSalaryID.ToString)(lnPBX)
                                    Select Case dr.Item("SectionID").ToString.Trim.ToUpper
                                        Case "80C"
                                            D80C = D80C + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                            A80C = A80C + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                        Case "80CCC"
                                            D80CCC = D80CCC + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                            A80CCC = A80CCC + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                        Case "80CCD(1)"
                                            D80CCD1 = D80CCD1 + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                            A80CCD1 = A80CCD1 + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                        Case "80CCD(1B)"
                                            D80CCD1B = D80CCD1B + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                            A80CCD1B = A80CCD1B + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                        Case "80CCD(2)"
                                            D80CCD2 = D80CCD2 + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                            A80CCD2 = A80CCD2 + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                        Case "80D"
                                            D80D = D80D + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                            A80D = A80D + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                        Case "80E"
                                            D80E = D80E + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                            A80E = A80E + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                        Case "80G"
                                            D80G = D80G + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                            A80G = A80G + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                            Q80G = Q80G + Math.Round(Val(dr.Item("QualifyingAmount").ToString), 2)
                                        Case "80TTA"
                                            D80TTA = D80TTA + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                            A80TTA = A80TTA + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                            Q80TTA = Q80TTA + Math.Round(Val(dr.Item("QualifyingAmount").ToString), 2)
                                        Case "80CCH"
                                            D80CCH = D80CCH + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                            A80CCH = A80CCH + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                        Case "80CCH(1)"
                                            D80CCH1 = D80CCH1 + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                            A80CCH1 = A80CCH1 + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                        Case Else
                                            If dr.Item("SectionID").ToString.Trim.ToUpper <> "80CCE" Then
                                                DOthers = DOthers + Math.Round(Val(dr.Item("DeductibleAmount").ToString), 2)
                                                AOthers = AOthers + Math.Round(Val(dr.Item("GrossAmount").ToString), 2)
                                                QOthers = QOthers + Math.Round(Val(dr.Item("QualifyingAmount").ToString), 2)
                                            End If
                                    End Select
                                Next

                                If DOthers > 0 Then
                                    strFHBHRecord = ""
                                    L80C = L80C + 1
                                    strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                                    strFHBHRecord = strFHBHRecord & "P6A^1^"
                                    strFHBHRecord = strFHBHRecord & lnPensionerSerialNumber & "^"
                                    strFHBHRecord = strFHBHRecord & L80C & "^"
                                    strFHBHRecord = strFHBHRecord & "OTHERS^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(DOthers, 2, TriState.True, TriState.False, TriState.False) & "^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(AOthers, 2, TriState.True, TriState.False, TriState.False) & "^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(QOthers, 2, TriState.True, TriState.False, TriState.False) & "^"
                                    PrintLine(2, strFHBHRecord)
                                    lnLineNumber = lnLineNumber + 1
                                End If

                                If D80C > 0 Then
                                    strFHBHRecord = ""
                                    L80C = L80C + 1
                                    strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                                    strFHBHRecord = strFHBHRecord & "P6A^1^"
                                    strFHBHRecord = strFHBHRecord & lnPensionerSerialNumber & "^"
                                    strFHBHRecord = strFHBHRecord & L80C & "^"
                                    strFHBHRecord = strFHBHRecord & "80C^"
                                    ' The same 150000 caps apply as in the C6A records: on 80C
                                    ' alone, then on the combined 80C, 80CCC and 80CCD(1).
                                    D80C = Val(IIf(D80C > 150000, 150000, D80C)) 'Limit 1.5 Lac
                                    strFHBHRecord = strFHBHRecord & FormatNumber(D80C, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(A80C, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & "^"
                                    PrintLine(2, strFHBHRecord)
                                    lnLineNumber = lnLineNumber + 1
                                End If

                                If D80CCC > 0 Then
                                    strFHBHRecord = ""
                                    L80C = L80C + 1
                                    strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                                    strFHBHRecord = strFHBHRecord & "P6A^1^"
                                    strFHBHRecord = strFHBHRecord & lnPensionerSerialNumber & "^"
                                    strFHBHRecord = strFHBHRecord & L80C & "^"
                                    strFHBHRecord = strFHBHRecord & "80CCC^"
                                    If D80C + D80CCC > 150000 Then
                                        D80CCC = Val(IIf(150000 - D80C < 0, 0, (150000 - D80C)))
                                    End If
                                    strFHBHRecord = strFHBHRecord & FormatNumber(D80CCC, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(A80CCC, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & "^"
                                    PrintLine(2, strFHBHRecord)
                                    lnLineNumber = lnLineNumber + 1
                                End If

                                If D80CCD1 > 0 Then
                                    strFHBHRecord = ""
                                    L80C = L80C + 1
                                    strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                                    strFHBHRecord = strFHBHRecord & "P6A^1^"
                                    strFHBHRecord = strFHBHRecord & lnPensionerSerialNumber & "^"
                                    strFHBHRecord = strFHBHRecord & L80C & "^"
                                    strFHBHRecord = strFHBHRecord & "80CCD(1)^"
                                    If D80C + D80CCC + D80CCD1 > 150000 Then
                                        D80CCD1 = Val(IIf(150000 - D80C - D80CCC < 0, 0, (150000 - D80C - D80CCC)))
                                    End If
                                    strFHBHRecord = strFHBHRecord & FormatNumber(D80CCD1, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(A80CCD1, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & "^"
                                    PrintLine(2, strFHBHRecord)
                                    lnLineNumber = lnLineNumber + 1
                                End If

                                If D80CCD1B > 0 Then
                                    strFHBHRecord = ""
                                    L80C = L80C + 1
                                    strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                                    strFHBHRecord = strFHBHRecord & "P6A^1^"
                                    strFHBHRecord = strFHBHRecord & lnPensionerSerialNumber & "^"
                                    strFHBHRecord = strFHBHRecord & L80C & "^"
                                    strFHBHRecord = strFHBHRecord & "80CCD(1B)^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(D80CCD1B, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(A80CCD1B, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & "^"
                                    PrintLine(2, strFHBHRecord)
                                    lnLineNumber = lnLineNumber + 1
                                End If

                                If D80CCD2 > 0 Then
                                    strFHBHRecord = ""
                                    L80C = L80C + 1
                                    strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                                    strFHBHRecord = strFHBHRecord & "P6A^1^"
                                    strFHBHRecord = strFHBHRecord & lnPensionerSerialNumber & "^"
                                    strFHBHRecord = strFHBHRecord & L80C & "^"
                                    strFHBHRecord = strFHBHRecord & "80CCD(2)^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(D80CCD2, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(A80CCD2, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & "^"
                                    PrintLine(2, strFHBHRecord)
                                    lnLineNumber = lnLineNumber + 1
                                End If

                                If D80D > 0 Then
                                    strFHBHRecord = ""
                                    L80C = L80C + 1
                                    strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                                    strFHBHRecord = strFHBHRecord & "P6A^1^"
                                    strFHBHRecord = strFHBHRecord & lnPensionerSerialNumber & "^"
                                    strFHBHRecord = strFHBHRecord & L80C & "^"
                                    strFHBHRecord = strFHBHRecord & "80D^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(D80D, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(A80D, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & "^"
                                    PrintLine(2, strFHBHRecord)
                                    lnLineNumber = lnLineNumber + 1
                                End If

                                If D80E > 0 Then
                                    strFHBHRecord = ""
                                    L80C = L80C + 1
                                    strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                                    strFHBHRecord = strFHBHRecord & "P6A^1^"
                                    strFHBHRecord = strFHBHRecord & lnPensionerSerialNumber & "^"
                                    strFHBHRecord = strFHBHRecord & L80C & "^"
                                    strFHBHRecord = strFHBHRecord & "80E^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(D80E, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(A80E, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & "^"
                                    PrintLine(2, strFHBHRecord)
                                    lnLineNumber = lnLineNumber + 1
                                End If

                                If D80G > 0 Then
                                    strFHBHRecord = ""
                                    L80C = L80C + 1
                                    strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                                    strFHBHRecord = strFHBHRecord & "P6A^1^"
                                    strFHBHRecord = strFHBHRecord & lnPensionerSerialNumber & "^"
                                    strFHBHRecord = strFHBHRecord & L80C & "^"
                                    strFHBHRecord = strFHBHRecord & "80G^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(D80G, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(A80G, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(Q80G, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    PrintLine(2, strFHBHRecord)
                                    lnLineNumber = lnLineNumber + 1
                                End If

                                If D80TTA > 0 Then
                                    strFHBHRecord = ""
                                    L80C = L80C + 1
                                    strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                                    strFHBHRecord = strFHBHRecord & "P6A^1^"
                                    strFHBHRecord = strFHBHRecord & lnPensionerSerialNumber & "^"
                                    strFHBHRecord = strFHBHRecord & L80C & "^"
                                    strFHBHRecord = strFHBHRecord & "80TTA^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(D80TTA, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(A80TTA, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(Q80TTA, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    PrintLine(2, strFHBHRecord)
                                    lnLineNumber = lnLineNumber + 1
                                End If

                                If D80CCH > 0 Then
                                    strFHBHRecord = ""
                                    L80C = L80C + 1
                                    strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                                    strFHBHRecord = strFHBHRecord & "P6A^1^"
                                    strFHBHRecord = strFHBHRecord & lnPensionerSerialNumber & "^"
                                    strFHBHRecord = strFHBHRecord & L80C & "^"
                                    strFHBHRecord = strFHBHRecord & "80CCH^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(D80CCH, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(A80CCH, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & "^"
                                    PrintLine(2, strFHBHRecord)
                                    lnLineNumber = lnLineNumber + 1
                                End If

                                If D80CCH1 > 0 Then
                                    strFHBHRecord = ""
                                    L80C = L80C + 1
                                    strFHBHRecord = strFHBHRecord & lnLineNumber & "^"
                                    strFHBHRecord = strFHBHRecord & "P6A^1^"
                                    strFHBHRecord = strFHBHRecord & lnPensionerSerialNumber & "^"
                                    strFHBHRecord = strFHBHRecord & L80C & "^"
                                    strFHBHRecord = strFHBHRecord & "80CCH(1)^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(D80CCH1, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & FormatNumber(A80CCH1, 2, TriState.True, TriState.False, TriState.False).ToString & "^"
                                    strFHBHRecord = strFHBHRecord & "^"
                                    PrintLine(2, strFHBHRecord)
                                    lnLineNumber = lnLineNumber + 1
                                End If
                            End If
                        End If
                    Next
                End If
            End If
            ' Closes file number 2 after the last record. Only the Original branch reaches this
            ' point, so only it shows the success message.
            FileClose(2)
            MsgBox("e-TDS text File has been created successfully " & vbCrLf & " Please confirm FVU File with the same name that is .FVU File created on same path where you have saved the file." & vbCrLf & "If FVU File is created successfully you can submitt this file with CD along with the hard copy of Form No. 27A to NSDL", vbOKOnly + vbInformation)
        ElseIf cboReturnType.Text = "Revised" Then
            ' A Revised return writes no text. A challan file already saved today is reused;
            ' otherwise the user may choose to import one.
            If File.Exists(strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & DateTime.Now.ToString("ddMMyy") & ".csi") Then
                strCINFilePath = strOutDirPath & "\" & frmAssesseeIndex.txtTAN.Text & DateTime.Now.ToString("ddMMyy") & ".csi"

            Else
                ' Answering No leaves strCINFilePath as it was, and the validator below still
                ' receives that value.
                If MsgBox("Do you want to give the Challan File of Challan Details of the Quarter downloaded from NSDL website. It is used for the Verification of challan details given in return and as per the NSDL records. (Mandatory)", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ImportChallanFile()
                End If
            End If
        End If

        ' The error path loses any ".txt" and gets "error.txt" appended: a folder path "...\Q4\"
        ' becomes "...\Q4\error.txt".
        Dim strErrorFilePath = Replace(strErrorDirPath, ".txt", "")
        strErrorDirPath = strErrorFilePath & "error.txt"

        ' The output name changes extension: "...\ABC.txt" becomes "...\ABC.fvu", and the log name
        ' becomes "...\ABC.err".
        strOutFilePath = Replace(strOutFilePath, ".txt", ".fvu")
        strErrorLogFile = Replace(strOutFilePath, ".fvu", ".err")
        CopyNSDLCertificate(strOutDirPath)

        ' The old .err log, the 27A PDF and the attachment zip are deleted before the launch, so
        ' any of them found afterwards was produced by this run.
        If strErrorLogFile <> "" Then
            If File.Exists(strErrorLogFile) Then
                My.Computer.FileSystem.DeleteFile(strErrorLogFile)
            End If
        End If
        ' The PDF name is the TAN, "_138_", the quarter and the FY in six digits: for Q4 of
        ' "2018-2019" the part after the TAN is "_138_Q4_201819.pdf".
        Dim str27APdfFile As String = frmAssesseeIndex.txtTAN.Text & "_138_" & cboQuarter.Text & "_" & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & ".pdf"
        If File.Exists(str27APath & str27APdfFile) Then
            My.Computer.FileSystem.DeleteFile(str27APath & str27APdfFile)
        End If

        ' ToUpper applies to the whole path before ".FVU" is replaced, so "...\abc.fvu" becomes
        ' "...\ABC.zip". Windows file names ignore case, so File.Exists still finds the file.
        Dim strAttachmentZipFile As String = strOutFilePath.ToUpper.Replace(".FVU", ".zip")
        If File.Exists(strAttachmentZipFile) Then
            My.Computer.FileSystem.DeleteFile(strAttachmentZipFile)
        End If

        ' Two launch modes: a jar run through the shell, or an executable run through Shell. Both
        ' receive the input file, error path, output path, "0", the FVU version, "0" and the
        ' challan file, each in double quotes. A Revised return adds the consolidated file as the
        ' last argument.
        If GalreRen_TDS.blnUseJarFile = True Then
            ' The jar path is built from the startup folder, a fixed subfolder and strFVUVersion.
            Dim strJavaPath = Application.StartupPath & "\FVU Current26\TDS_FVU_STANDALONE" & strFVUVersion & ".jar"

            Dim Parameters As String
            If cboReturnType.Text = "Revised" Then
                ' Each argument is wrapped in quotes, written as doubled quotes inside the VB
                ' string, so paths with spaces stay whole.
                Parameters = """" & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ """ & strConsolidateFilePath24Q & """ "
            Else
                Parameters = """" & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ "
            End If
            ' The message box is modal, so validation starts only after the user closes it.
            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbCrLf & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", vbInformation)
            Dim PC As New Process
            With PC
                ' With UseShellExecute True, the .jar is opened by whatever program the system
                ' associates with that extension. Arguments therefore holds only the file
                ' arguments.
                .StartInfo.UseShellExecute = True
                .StartInfo.Arguments = Parameters
                .StartInfo.FileName = strJavaPath
                ' Start returns without waiting for validation to finish.
                .Start()
            End With
        Else
            ' The executable path is built the same way from strFVUVersion.
            Dim strFVUFilePath = Application.StartupPath & "\FVU Current26\TPFVU" & strFVUVersion & ".exe"
            Dim Parameters As String
            If cboReturnType.Text = "Revised" Then
                Parameters = """" & strFVUFilePath & """ """ & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ """ & strConsolidateFilePath24Q & """ "
            Else
                Parameters = """" & strFVUFilePath & """ """ & strInFilePath & """ """ & strErrorDirPath & """ """ & strOutFilePath & """ ""0"" """ & strFVUVersion & """ ""0"" """ & strCINFilePath & """ "
            End If

            MsgBox("Your file is validating using FVU Version " & strFVUVersion & vbCrLf & "After generation of FVU File, while submission to TIN Center please make sure that same is available with them", vbInformation)
            ' Here the executable's own path is the first quoted token of the command line. Shell
            ' with Wait set to False returns at once, so validation runs alongside the form.
            Shell(Parameters, AppWinStyle.NormalFocus, False)
        End If
        ' The counter is reset to 1 before the timers are enabled. Their handlers run on the UI
        ' thread while the validator works.
        lnChallanCheckingCounter = 1
        timerChallan.Enabled = True
        timFVUZip.Enabled = True

    End Sub
End Class
