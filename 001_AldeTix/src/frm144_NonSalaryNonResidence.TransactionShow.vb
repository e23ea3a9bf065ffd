' Loads one stored non-resident deduction record by its ID and lays it out across fixed cells of
' the form's entry spreadsheet. ShowTransaction picks the SQL Server or MySQL table for the
' current tax year and selects a single row. It copies each column into a set cell, expands the
' stored reason code into its full text, and tints the PAN cell according to the PAN flag. The
' work splits four ways: by whether column 76 of the active sheet is visible, and by which
' database is in use. All four paths fill the same cells from the same columns, so a change to the
' layout has to be made in each. Each path opens its reader, fills from at most one row, and
' closes the reader in a Finally block.
Imports MySql.Data.MySqlClient

Partial Public Class frm144_NonSalaryNonResidence
    Inherits Form

    ''' <summary>
    ''' Fills the entry sheet from the row whose ID equals lnID. It returns nothing and reports no
    ''' outcome, so a caller sees the result only in the cells and in the updation-mode box. When no
    ''' row matches, nothing is written and every cell keeps whatever it held before the call.
    ''' </summary>
    Private Sub ShowTransaction(lnID As Long)
        ' strSQL holds two things in turn: first the bare column list, then the complete SELECT
        ' statement built from it.
        Dim strSQL As String
        Dim strTableName As String
        ' Only one of the two readers is opened in a given call, chosen by TaxPro_TDS.blnIsMySql.
        ' The SqlClient type serves the SQL Server path and MySqlDataReader serves the MySQL path.
        Dim myReader As Data.SqlClient.SqlDataReader
        Dim myReadermy As MySqlDataReader

        ' The connection check and the table check both run before the query text is built. Both
        ' are therefore done before either reader is opened.
        Call DataGateway.CheckDatabaseConnection()
        CheckNonResidentTDSTable("")

        ' This is the column list only; it is wrapped into a SELECT below. Values are later read
        ' by column name, so the order here does not drive the cell layout, and the unnamed ''
        ' entries are never read by this method.
        strSQL = "ID,UpdationMode,DeducteeName,PAN,PaymentDate,DeductionDate,RateAsPer,Rate,ManualRate,AmountPaid,TDS,Surcharge,EduCess,TotalTDS,AmtAfterTDS,ReasonForDeduction,CertNo,ChallanStatus,DeducteeCode,NatureOfPayment,NatureOfRemittance,DeducteeStatus,ResStatus,AckNo15CA,GrossingUp,Country,DeducteeRecNo,PANFlag,Pancounter,ReturnSecCode,'',Branch,'',EmailID,ContactNo,Address,TIN,AmtSec194N,AmtSec194NF20L,TDSYesNo,TaxOptOut115BAC,''"

        ' The table name carries the tax year from TaxPro_TDS.strTaxYear and is quoted for the
        ' engine in use. With a year value T, the name becomes
        ' TDSForm144_NonResidentTDSTransaction_T inside the matching quotes.
        If TaxPro_TDS.blnIsMySql = False Then
            ' Square brackets are the SQL Server quoting; this name goes with the SqlClient
            ' reader.
            strTableName = "[TDSForm144_NonResidentTDSTransaction_" & TaxPro_TDS.strTaxYear & "]"
        Else
            ' Backticks are the MySQL quoting; this name goes with GetReaderMysql.
            strTableName = "`TDSForm144_NonResidentTDSTransaction_" & TaxPro_TDS.strTaxYear & "`"
        End If

        ' lnID is a Long, so it is concatenated as plain digits. For example, lnID = 42 gives
        ' "Select <columns>  From <table> Where ID =42". Only the first returned row is used
        ' below.
        strSQL = "Select " & strSQL & "  From " & strTableName & " Where ID =" & lnID

        ' Both sides of this visibility test run the same fill for each engine. The test only
        ' decides which copy of the code runs, so any change to a cell mapping below must be made
        ' in all four copies to keep them in step.
        If Me.sprEntry.ActiveSheet.Columns(76).Visible = False Then

            ' The SQL text is shared by both engines; only the table quoting in it differs.
            If TaxPro_TDS.blnIsMySql = False Then

                ' GetReader is called before the Try, so the Finally below closes the reader that
                ' was actually returned.
                myReader = Connect.GetReader(strSQL)
                Try

                ' There is a single Read. The first matching row fills the sheet, and with no
                ' match this whole block is skipped and the cells are left as they were.
                If myReader.Read = True Then

                    ' The updation mode is copied only for a revised return; for any other return
                    ' type the combo box keeps its current text. ToString turns a null
                    ' UpdationMode into an empty string.
                    If cboReturnType.Text = "Revised" Then
                        cboUpdationMode.Text = myReader("UpdationMode").ToString
                    End If

                    ' Each IIf maps a database null to an empty string. IIf evaluates both of its
                    ' branches, so the column is fetched from the row twice per cell. Text
                    ' assignments store the value's string form.
                    sprEntry.ActiveSheet.Cells(0, 7).Text = IIf(IsDBNull(myReader("ID")), "", myReader("ID"))

                    ' Column 1 of the sheet holds the payment details. Row 0 is the payment date,
                    ' 1 the deduction date, 2 the deductee name, 3 the nature of payment, 4 the
                    ' nature of remittance, 5 the amount paid, 6 the rate basis and 7 the rate.
                    sprEntry.ActiveSheet.Cells(2, 1).Text = IIf(IsDBNull(myReader("DeducteeName")), "", myReader("DeducteeName"))

                    ' PAN goes to column 5, row 3. This is the cell whose background is tinted
                    ' from the PAN flag further down.
                    sprEntry.ActiveSheet.Cells(3, 5).Text = IIf(IsDBNull(myReader("PAN")), "", myReader("PAN"))

                    sprEntry.ActiveSheet.Cells(0, 1).Text = IIf(IsDBNull(myReader("PaymentDate")), "", myReader("PaymentDate"))

                    sprEntry.ActiveSheet.Cells(1, 1).Text = IIf(IsDBNull(myReader("DeductionDate")), "", myReader("DeductionDate"))

                    sprEntry.ActiveSheet.Cells(6, 1).Text = IIf(IsDBNull(myReader("RateAsPer")), "", myReader("RateAsPer"))

                    sprEntry.ActiveSheet.Cells(4, 1).Text = IIf(IsDBNull(myReader("NatureOfRemittance")), "", myReader("NatureOfRemittance"))

                    ' Rate and ManualRate land in separate cells, (7,1) and (0,3). This method
                    ' copies both as stored and does not choose between them.
                    sprEntry.ActiveSheet.Cells(7, 1).Text = IIf(IsDBNull(myReader("Rate")), "", myReader("Rate"))

                    sprEntry.ActiveSheet.Cells(0, 3).Text = IIf(IsDBNull(myReader("ManualRate")), "", myReader("ManualRate"))

                    ' Amounts are written through Value rather than Text, so a numeric column
                    ' arrives as a number that the cell's own format can display. A null becomes
                    ' an empty-string value instead.
                    sprEntry.ActiveSheet.Cells(5, 1).Value = IIf(IsDBNull(myReader("AmountPaid")), "", myReader("AmountPaid"))

                    ' Column 3, rows 3 to 7, hold the tax figures in order: TDS, surcharge,
                    ' education cess, total TDS and the amount after TDS. They are copied as
                    ' stored, not recomputed here.
                    sprEntry.ActiveSheet.Cells(3, 3).Value = IIf(IsDBNull(myReader("TDS")), "", myReader("TDS"))

                    sprEntry.ActiveSheet.Cells(4, 3).Value = IIf(IsDBNull(myReader("Surcharge")), "", myReader("Surcharge"))

                    sprEntry.ActiveSheet.Cells(5, 3).Value = IIf(IsDBNull(myReader("EduCess")), "", myReader("EduCess"))

                    sprEntry.ActiveSheet.Cells(6, 3).Value = IIf(IsDBNull(myReader("TotalTDS")), "", myReader("TotalTDS"))

                    sprEntry.ActiveSheet.Cells(7, 3).Value = IIf(IsDBNull(myReader("AmtAfterTDS")), "", myReader("AmtAfterTDS"))

                    ' Column 5, rows 0 to 2, hold the 15CA acknowledgement number, the grossing-up
                    ' value and the country.
                    sprEntry.ActiveSheet.Cells(0, 5).Text = IIf(IsDBNull(myReader("AckNo15CA")), "", myReader("AckNo15CA"))

                    sprEntry.ActiveSheet.Cells(1, 5).Text = IIf(IsDBNull(myReader("GrossingUp")), "", myReader("GrossingUp"))

                    sprEntry.ActiveSheet.Cells(2, 5).Text = IIf(IsDBNull(myReader("Country")), "", myReader("Country"))

                    ' The stored one-letter reason code is expanded into its full description for
                    ' cell (1,3). ToString makes a null code an empty string, which falls to Case
                    ' Else like any unlisted letter. For example, a stored "C" shows the text
                    ' beginning "C-if deduction is on higher rate".
                    Select Case myReader("ReasonForDeduction").ToString
                        Case "A"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "A-if lower deduction or no deduction is on account of a certificate under section 395(1) and 395(2)."
                        Case "C"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "C-if deduction is on higher rate under section 397(2) on account of non-furnishing of PAN."
                        Case "G"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "G-if no deduction is made on interest paid by an Offshore Banking Unit as per the provisions of section 393(8)."
                        Case "H"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "H-if no deduction is in view of section 393(4) [17] in respect of an income paid to a specified fund which is exempt as per Schedule VI [1 to 4]."
                        Case "I"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "I-if no deduction is in view of section 393(4) [16] in respect of income of the nature of capital gains on transfer of securities referred to in section 210 paid or payable to a Foreign Institutional Investor."
                        Case "N"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "N-if no deduction is on account of payment made to a person referred to in section 393(4) [18] of the Act or on account of notification issued under fifth proviso to section 194N of the Income-tax Act, 1961."
                        Case "G"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "G-No deduction is in view of clause (a) or clause (b) of sub-section (1D) of section 197A"
                        Case "O"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "O-if no deduction as per the provisions of section 393(4) [13]."
                        Case "Y"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "Y-if no deduction is on account of payment below threshold limit as specified in the Income-tax Act, 2025"
                        Case "Z"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "Z-if no deduction or lower deduction is on account of payment in view of notification issued under section 400(1) of the Act."
                        ' Clearing matters here. Without it, a record with no listed code would
                        ' keep the reason text of the record shown before it.
                        Case Else
                            sprEntry.ActiveSheet.Cells(1, 3).Text = ""
                    End Select

                    ' The certificate number sits directly under the reason text, in (2,3).
                    sprEntry.ActiveSheet.Cells(2, 3).Text = IIf(IsDBNull(myReader("CertNo")), "", myReader("CertNo"))

                    ' Column 9 holds the challan status in row 0 and the return section code in
                    ' row 1.
                    sprEntry.ActiveSheet.Cells(0, 9).Text = IIf(IsDBNull(myReader("ChallanStatus")), "", myReader("ChallanStatus"))

                    ' Column 7 collects identifiers and statuses. Row 0 is the ID, 1 the deductee
                    ' code, 2 the deductee record number, 3 the PAN flag, 4 the PAN counter, 5 the
                    ' deductee status, 6 the residential status and 7 the branch.
                    sprEntry.ActiveSheet.Cells(1, 7).Text = IIf(IsDBNull(myReader("DeducteeCode")), "", myReader("DeducteeCode"))

                    sprEntry.ActiveSheet.Cells(3, 1).Text = IIf(IsDBNull(myReader("NatureOfPayment")), "", myReader("NatureOfPayment"))

                    sprEntry.ActiveSheet.Cells(5, 7).Text = IIf(IsDBNull(myReader("DeducteeStatus")), "", myReader("DeducteeStatus"))

                    sprEntry.ActiveSheet.Cells(6, 7).Text = IIf(IsDBNull(myReader("ResStatus")), "", myReader("ResStatus"))

                    sprEntry.ActiveSheet.Cells(2, 7).Text = IIf(IsDBNull(myReader("DeducteeRecNo")), "", myReader("DeducteeRecNo"))

                    ' The flag is written before the colour test because the test reads the cell
                    ' back. The comparison is therefore made on the text the cell ended up
                    ' holding.
                    sprEntry.ActiveSheet.Cells(3, 7).Text = IIf(IsDBNull(myReader("PANFlag")), "", myReader("PANFlag"))
                    ' N tints the PAN cell with the partial-match label's colour, Y with the match
                    ' label's colour, and an empty flag makes it transparent. Any other flag value
                    ' leaves the PAN cell's previous background in place.
                    If sprEntry.ActiveSheet.Cells(3, 7).Text = "N" Then
                        sprEntry.Sheets(0).Cells(3, 5).BackColor = lblPartialMAtch.BackColor
                    ElseIf sprEntry.ActiveSheet.Cells(3, 7).Text = "Y" Then
                        sprEntry.Sheets(0).Cells(3, 5).BackColor = lblMatch.BackColor
                    ElseIf sprEntry.ActiveSheet.Cells(3, 7).Text = "" Then
                        sprEntry.Sheets(0).Cells(3, 5).BackColor = Color.Transparent
                    End If

                    ' ToString already turns a database null into an empty string, so the email,
                    ' contact and address cells get an empty string for null either way.
                    sprEntry.ActiveSheet.Cells(4, 5).Text = IIf(IsDBNull(myReader("EmailID").ToString), "", myReader("EmailID").ToString)

                    sprEntry.ActiveSheet.Cells(5, 5).Text = IIf(IsDBNull(myReader("ContactNo").ToString), "", myReader("ContactNo").ToString)

                    sprEntry.ActiveSheet.Cells(6, 5).Text = IIf(IsDBNull(myReader("Address").ToString), "", myReader("Address").ToString)

                    ' The PAN counter completes the identifier block of column 7 at row 4.
                    sprEntry.ActiveSheet.Cells(4, 7).Text = IIf(IsDBNull(myReader("Pancounter")), "", myReader("Pancounter"))

                    sprEntry.ActiveSheet.Cells(1, 9).Text = IIf(IsDBNull(myReader("ReturnSecCode")), "", myReader("ReturnSecCode"))

                    ' Column 11 takes the section 194N amounts in rows 0 and 1, the TDS yes/no
                    ' flag in row 2, TIN in row 4 and the 115BAC opt-out flag in row 6. Rows 3, 5
                    ' and 7 of that column are not touched here.
                    sprEntry.ActiveSheet.Cells(0, 11).Text = IIf(IsDBNull(myReader("AmtSec194N").ToString), "", myReader("AmtSec194N").ToString)
                    sprEntry.ActiveSheet.Cells(1, 11).Text = IIf(IsDBNull(myReader("AmtSec194NF20L").ToString), "", myReader("AmtSec194NF20L").ToString)
                    sprEntry.ActiveSheet.Cells(2, 11).Text = IIf(IsDBNull(myReader("TDSYesNo").ToString), "", myReader("TDSYesNo").ToString)
                    sprEntry.ActiveSheet.Cells(4, 11).Text = IIf(IsDBNull(myReader("TIN").ToString), "", myReader("TIN").ToString)
                    sprEntry.ActiveSheet.Cells(6, 11).Text = IIf(IsDBNull(myReader("TaxOptOut115BAC").ToString), "", myReader("TaxOptOut115BAC").ToString)

                    ' Branch is the last cell this path fills; it completes column 7 at row 7.
                    sprEntry.ActiveSheet.Cells(7, 7).Text = IIf(IsDBNull(myReader("Branch")), "", myReader("Branch"))


                End If

                Finally
                ' The reader is closed once the fill ends, whether or not it completed, because
                ' each IIf above reads from the open row.
                myReader.Close()
                End Try

            Else

                ' This is the MySQL half of the hidden-column case. It runs the same SELECT text
                ' built above, which here carries the backtick-quoted table name.
                myReadermy = Connect.GetReaderMysql(strSQL)
                Try
                ' Read() returns False when no row has this ID. In that case no cell changes, and
                ' the Finally still closes the reader.
                If myReadermy.Read() Then

                    ' As in the SQL Server path, the updation mode follows the row only for a
                    ' revised return.
                    If cboReturnType.Text = "Revised" Then
                        cboUpdationMode.Text = myReadermy("UpdationMode").ToString
                    End If

                    ' MySqlDataReader also returns each column as an Object, so the same
                    ' null-to-empty IIf pattern applies cell by cell.
                    sprEntry.ActiveSheet.Cells(0, 7).Text = IIf(IsDBNull(myReadermy("ID")), "", myReadermy("ID"))

                    sprEntry.ActiveSheet.Cells(2, 1).Text = IIf(IsDBNull(myReadermy("DeducteeName")), "", myReadermy("DeducteeName"))

                    sprEntry.ActiveSheet.Cells(3, 5).Text = IIf(IsDBNull(myReadermy("PAN")), "", myReadermy("PAN"))

                    sprEntry.ActiveSheet.Cells(0, 1).Text = IIf(IsDBNull(myReadermy("PaymentDate")), "", myReadermy("PaymentDate"))

                    sprEntry.ActiveSheet.Cells(1, 1).Text = IIf(IsDBNull(myReadermy("DeductionDate")), "", myReadermy("DeductionDate"))

                    sprEntry.ActiveSheet.Cells(6, 1).Text = IIf(IsDBNull(myReadermy("RateAsPer")), "", myReadermy("RateAsPer"))

                    sprEntry.ActiveSheet.Cells(4, 1).Text = IIf(IsDBNull(myReadermy("NatureOfRemittance")), "", myReadermy("NatureOfRemittance"))

                    sprEntry.ActiveSheet.Cells(7, 1).Text = IIf(IsDBNull(myReadermy("Rate")), "", myReadermy("Rate"))

                    sprEntry.ActiveSheet.Cells(0, 3).Text = IIf(IsDBNull(myReadermy("ManualRate")), "", myReadermy("ManualRate"))

                    ' Amounts again go through Value, so numbers keep their type in the cell; the
                    ' other fields go through Text.
                    sprEntry.ActiveSheet.Cells(5, 1).Value = IIf(IsDBNull(myReadermy("AmountPaid")), "", myReadermy("AmountPaid"))

                    sprEntry.ActiveSheet.Cells(3, 3).Value = IIf(IsDBNull(myReadermy("TDS")), "", myReadermy("TDS"))

                    sprEntry.ActiveSheet.Cells(4, 3).Value = IIf(IsDBNull(myReadermy("Surcharge")), "", myReadermy("Surcharge"))

                    sprEntry.ActiveSheet.Cells(5, 3).Value = IIf(IsDBNull(myReadermy("EduCess")), "", myReadermy("EduCess"))

                    sprEntry.ActiveSheet.Cells(6, 3).Value = IIf(IsDBNull(myReadermy("TotalTDS")), "", myReadermy("TotalTDS"))

                    sprEntry.ActiveSheet.Cells(7, 3).Value = IIf(IsDBNull(myReadermy("AmtAfterTDS")), "", myReadermy("AmtAfterTDS"))

                    sprEntry.ActiveSheet.Cells(0, 5).Text = IIf(IsDBNull(myReadermy("AckNo15CA")), "", myReadermy("AckNo15CA"))

                    sprEntry.ActiveSheet.Cells(1, 5).Text = IIf(IsDBNull(myReadermy("GrossingUp")), "", myReadermy("GrossingUp"))

                    sprEntry.ActiveSheet.Cells(2, 5).Text = IIf(IsDBNull(myReadermy("Country")), "", myReadermy("Country"))

                    ' This is the same code-to-text table as the SQL Server path. An edit to one
                    ' wording must be repeated in all four copies to keep both engines and both
                    ' visibility cases showing the same text.
                    Select Case myReadermy("ReasonForDeduction").ToString
                        Case "A"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "A-if lower deduction or no deduction is on account of a certificate under section 395(1) and 395(2)."
                        Case "C"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "C-if deduction is on higher rate under section 397(2) on account of non-furnishing of PAN."
                        Case "G"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "G-if no deduction is made on interest paid by an Offshore Banking Unit as per the provisions of section 393(8)."
                        Case "H"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "H-if no deduction is in view of section 393(4) [17] in respect of an income paid to a specified fund which is exempt as per Schedule VI [1 to 4]."
                        Case "I"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "I-if no deduction is in view of section 393(4) [16] in respect of income of the nature of capital gains on transfer of securities referred to in section 210 paid or payable to a Foreign Institutional Investor."
                        Case "N"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "N-if no deduction is on account of payment made to a person referred to in section 393(4) [18] of the Act or on account of notification issued under fifth proviso to section 194N of the Income-tax Act, 1961."
                        Case "G"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "G-No deduction is in view of clause (a) or clause (b) of sub-section (1D) of section 197A"
                        Case "O"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "O-if no deduction as per the provisions of section 393(4) [13]."
                        Case "Y"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "Y-if no deduction is on account of payment below threshold limit as specified in the Income-tax Act, 2025"
                        Case "Z"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "Z-if no deduction or lower deduction is on account of payment in view of notification issued under section 400(1) of the Act."
                        Case Else
                            ' An empty or unlisted code clears the reason cell, so no earlier text
                            ' survives.
                            sprEntry.ActiveSheet.Cells(1, 3).Text = ""
                    End Select

                    sprEntry.ActiveSheet.Cells(2, 3).Text = IIf(IsDBNull(myReadermy("CertNo")), "", myReadermy("CertNo"))

                    sprEntry.ActiveSheet.Cells(0, 9).Text = IIf(IsDBNull(myReadermy("ChallanStatus")), "", myReadermy("ChallanStatus"))

                    sprEntry.ActiveSheet.Cells(1, 7).Text = IIf(IsDBNull(myReadermy("DeducteeCode")), "", myReadermy("DeducteeCode"))

                    sprEntry.ActiveSheet.Cells(3, 1).Text = IIf(IsDBNull(myReadermy("NatureOfPayment")), "", myReadermy("NatureOfPayment"))

                    sprEntry.ActiveSheet.Cells(5, 7).Text = IIf(IsDBNull(myReadermy("DeducteeStatus")), "", myReadermy("DeducteeStatus"))

                    sprEntry.ActiveSheet.Cells(6, 7).Text = IIf(IsDBNull(myReadermy("ResStatus")), "", myReadermy("ResStatus"))

                    sprEntry.ActiveSheet.Cells(2, 7).Text = IIf(IsDBNull(myReadermy("DeducteeRecNo")), "", myReadermy("DeducteeRecNo"))

                    ' The colour test below reads this cell, so the flag must be written first.
                    sprEntry.ActiveSheet.Cells(3, 7).Text = IIf(IsDBNull(myReadermy("PANFlag")), "", myReadermy("PANFlag"))
                    ' The PAN cell's background follows the flag: N gives the partial-match
                    ' colour, Y the match colour, and empty gives transparent. Other values keep
                    ' the previous colour.
                    If sprEntry.ActiveSheet.Cells(3, 7).Text = "N" Then
                        sprEntry.Sheets(0).Cells(3, 5).BackColor = lblPartialMAtch.BackColor
                    ElseIf sprEntry.ActiveSheet.Cells(3, 7).Text = "Y" Then
                        sprEntry.Sheets(0).Cells(3, 5).BackColor = lblMatch.BackColor
                    ElseIf sprEntry.ActiveSheet.Cells(3, 7).Text = "" Then
                        sprEntry.Sheets(0).Cells(3, 5).BackColor = Color.Transparent
                    End If

                    ' The null check here acts on a string that ToString has already produced, so
                    ' a null email ends as an empty string.
                    sprEntry.ActiveSheet.Cells(4, 5).Text = IIf(IsDBNull(myReadermy("EmailID").ToString), "", myReadermy("EmailID").ToString)

                    sprEntry.ActiveSheet.Cells(5, 5).Text = IIf(IsDBNull(myReadermy("ContactNo").ToString), "", myReadermy("ContactNo").ToString)

                    sprEntry.ActiveSheet.Cells(6, 5).Text = IIf(IsDBNull(myReadermy("Address").ToString), "", myReadermy("Address").ToString)

                    sprEntry.ActiveSheet.Cells(4, 7).Text = IIf(IsDBNull(myReadermy("Pancounter")), "", myReadermy("Pancounter"))

                    sprEntry.ActiveSheet.Cells(1, 9).Text = IIf(IsDBNull(myReadermy("ReturnSecCode")), "", myReadermy("ReturnSecCode"))

                    ' The column 11 cells mirror the SQL Server path: 194N amounts in rows 0 and
                    ' 1, then the TDS flag, TIN and opt-out flag.
                    sprEntry.ActiveSheet.Cells(0, 11).Text = IIf(IsDBNull(myReadermy("AmtSec194N").ToString), "", myReadermy("AmtSec194N").ToString)
                    sprEntry.ActiveSheet.Cells(1, 11).Text = IIf(IsDBNull(myReadermy("AmtSec194NF20L").ToString), "", myReadermy("AmtSec194NF20L").ToString)
                    sprEntry.ActiveSheet.Cells(2, 11).Text = IIf(IsDBNull(myReadermy("TDSYesNo").ToString), "", myReadermy("TDSYesNo").ToString)
                    sprEntry.ActiveSheet.Cells(4, 11).Text = IIf(IsDBNull(myReadermy("TIN").ToString), "", myReadermy("TIN").ToString)
                    sprEntry.ActiveSheet.Cells(6, 11).Text = IIf(IsDBNull(myReadermy("TaxOptOut115BAC").ToString), "", myReadermy("TaxOptOut115BAC").ToString)

                    sprEntry.ActiveSheet.Cells(7, 7).Text = IIf(IsDBNull(myReadermy("Branch")), "", myReadermy("Branch"))

                End If
                Finally
                ' The MySQL reader is closed in Finally, so it is released even if filling a cell
                ' throws.
                myReadermy.Close()
                End Try

            End If

        Else

            ' This branch is taken when column 76 is visible. Its cell mapping matches the
            ' hidden-column branch exactly.
            If TaxPro_TDS.blnIsMySql = False Then

                ' This uses the same SQL Server reader call and SELECT text as the first branch.
                myReader = Connect.GetReader(strSQL)
                Try

                ' With no matching row, this block is skipped and the sheet keeps its earlier
                ' contents.
                If myReader.Read = True Then
                    If cboReturnType.Text = "Revised" Then
                        cboUpdationMode.Text = myReader("UpdationMode").ToString
                    End If


                    ' The record ID goes to (0,7), at the top of the identifier column.
                    sprEntry.ActiveSheet.Cells(0, 7).Text = IIf(IsDBNull(myReader("ID")), "", myReader("ID"))

                    sprEntry.ActiveSheet.Cells(2, 1).Text = IIf(IsDBNull(myReader("DeducteeName")), "", myReader("DeducteeName"))

                    sprEntry.ActiveSheet.Cells(3, 5).Text = IIf(IsDBNull(myReader("PAN")), "", myReader("PAN"))

                    sprEntry.ActiveSheet.Cells(0, 1).Text = IIf(IsDBNull(myReader("PaymentDate")), "", myReader("PaymentDate"))

                    sprEntry.ActiveSheet.Cells(1, 1).Text = IIf(IsDBNull(myReader("DeductionDate")), "", myReader("DeductionDate"))

                    sprEntry.ActiveSheet.Cells(6, 1).Text = IIf(IsDBNull(myReader("RateAsPer")), "", myReader("RateAsPer"))

                    sprEntry.ActiveSheet.Cells(4, 1).Text = IIf(IsDBNull(myReader("NatureOfRemittance")), "", myReader("NatureOfRemittance"))

                    sprEntry.ActiveSheet.Cells(7, 1).Text = IIf(IsDBNull(myReader("Rate")), "", myReader("Rate"))

                    sprEntry.ActiveSheet.Cells(0, 3).Text = IIf(IsDBNull(myReader("ManualRate")), "", myReader("ManualRate"))

                    ' The amount paid goes through Value, as in the other paths, so a numeric
                    ' column stays numeric in the cell.
                    sprEntry.ActiveSheet.Cells(5, 1).Value = IIf(IsDBNull(myReader("AmountPaid")), "", myReader("AmountPaid"))

                    sprEntry.ActiveSheet.Cells(3, 3).Value = IIf(IsDBNull(myReader("TDS")), "", myReader("TDS"))

                    sprEntry.ActiveSheet.Cells(4, 3).Value = IIf(IsDBNull(myReader("Surcharge")), "", myReader("Surcharge"))

                    sprEntry.ActiveSheet.Cells(5, 3).Value = IIf(IsDBNull(myReader("EduCess")), "", myReader("EduCess"))

                    sprEntry.ActiveSheet.Cells(6, 3).Value = IIf(IsDBNull(myReader("TotalTDS")), "", myReader("TotalTDS"))

                    sprEntry.ActiveSheet.Cells(7, 3).Value = IIf(IsDBNull(myReader("AmtAfterTDS")), "", myReader("AmtAfterTDS"))

                    sprEntry.ActiveSheet.Cells(0, 5).Text = IIf(IsDBNull(myReader("AckNo15CA")), "", myReader("AckNo15CA"))

                    sprEntry.ActiveSheet.Cells(1, 5).Text = IIf(IsDBNull(myReader("GrossingUp")), "", myReader("GrossingUp"))

                    sprEntry.ActiveSheet.Cells(2, 5).Text = IIf(IsDBNull(myReader("Country")), "", myReader("Country"))

                    ' The reason code is expanded to its full text. A null or unlisted code clears
                    ' the cell through Case Else.
                    Select Case myReader("ReasonForDeduction").ToString
                        Case "A"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "A-if lower deduction or no deduction is on account of a certificate under section 395(1) and 395(2)."
                        Case "C"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "C-if deduction is on higher rate under section 397(2) on account of non-furnishing of PAN."
                        Case "G"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "G-if no deduction is made on interest paid by an Offshore Banking Unit as per the provisions of section 393(8)."
                        Case "H"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "H-if no deduction is in view of section 393(4) [17] in respect of an income paid to a specified fund which is exempt as per Schedule VI [1 to 4]."
                        Case "I"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "I-if no deduction is in view of section 393(4) [16] in respect of income of the nature of capital gains on transfer of securities referred to in section 210 paid or payable to a Foreign Institutional Investor."
                        Case "N"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "N-if no deduction is on account of payment made to a person referred to in section 393(4) [18] of the Act or on account of notification issued under fifth proviso to section 194N of the Income-tax Act, 1961."
                        Case "G"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "G-No deduction is in view of clause (a) or clause (b) of sub-section (1D) of section 197A"
                        Case "O"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "O-if no deduction as per the provisions of section 393(4) [13]."
                        Case "Y"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "Y-if no deduction is on account of payment below threshold limit as specified in the Income-tax Act, 2025"
                        Case "Z"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "Z-if no deduction or lower deduction is on account of payment in view of notification issued under section 400(1) of the Act."
                        Case Else
                            sprEntry.ActiveSheet.Cells(1, 3).Text = ""
                    End Select

                    sprEntry.ActiveSheet.Cells(2, 3).Text = IIf(IsDBNull(myReader("CertNo")), "", myReader("CertNo"))

                    sprEntry.ActiveSheet.Cells(0, 9).Text = IIf(IsDBNull(myReader("ChallanStatus")), "", myReader("ChallanStatus"))

                    sprEntry.ActiveSheet.Cells(1, 7).Text = IIf(IsDBNull(myReader("DeducteeCode")), "", myReader("DeducteeCode"))

                    sprEntry.ActiveSheet.Cells(3, 1).Text = IIf(IsDBNull(myReader("NatureOfPayment")), "", myReader("NatureOfPayment"))

                    sprEntry.ActiveSheet.Cells(5, 7).Text = IIf(IsDBNull(myReader("DeducteeStatus")), "", myReader("DeducteeStatus"))

                    sprEntry.ActiveSheet.Cells(6, 7).Text = IIf(IsDBNull(myReader("ResStatus")), "", myReader("ResStatus"))

                    sprEntry.ActiveSheet.Cells(2, 7).Text = IIf(IsDBNull(myReader("DeducteeRecNo")), "", myReader("DeducteeRecNo"))

                    ' The flag is written first because the colour choice below reads it back from
                    ' the cell.
                    sprEntry.ActiveSheet.Cells(3, 7).Text = IIf(IsDBNull(myReader("PANFlag")), "", myReader("PANFlag"))
                    ' N, Y and empty each set a PAN-cell background; any other value leaves the
                    ' background unchanged.
                    If sprEntry.ActiveSheet.Cells(3, 7).Text = "N" Then
                        sprEntry.Sheets(0).Cells(3, 5).BackColor = lblPartialMAtch.BackColor
                    ElseIf sprEntry.ActiveSheet.Cells(3, 7).Text = "Y" Then
                        sprEntry.Sheets(0).Cells(3, 5).BackColor = lblMatch.BackColor
                    ElseIf sprEntry.ActiveSheet.Cells(3, 7).Text = "" Then
                        sprEntry.Sheets(0).Cells(3, 5).BackColor = Color.Transparent
                    End If

                    sprEntry.ActiveSheet.Cells(4, 5).Text = IIf(IsDBNull(myReader("EmailID").ToString), "", myReader("EmailID").ToString)

                    sprEntry.ActiveSheet.Cells(5, 5).Text = IIf(IsDBNull(myReader("ContactNo").ToString), "", myReader("ContactNo").ToString)

                    sprEntry.ActiveSheet.Cells(6, 5).Text = IIf(IsDBNull(myReader("Address").ToString), "", myReader("Address").ToString)

                    sprEntry.ActiveSheet.Cells(4, 7).Text = IIf(IsDBNull(myReader("Pancounter")), "", myReader("Pancounter"))

                    sprEntry.ActiveSheet.Cells(1, 9).Text = IIf(IsDBNull(myReader("ReturnSecCode")), "", myReader("ReturnSecCode"))

                    ' Column 11 again takes the 194N amounts, the TDS flag, TIN and the opt-out
                    ' flag, leaving rows 3, 5 and 7 untouched.
                    sprEntry.ActiveSheet.Cells(0, 11).Text = IIf(IsDBNull(myReader("AmtSec194N").ToString), "", myReader("AmtSec194N").ToString)
                    sprEntry.ActiveSheet.Cells(1, 11).Text = IIf(IsDBNull(myReader("AmtSec194NF20L").ToString), "", myReader("AmtSec194NF20L").ToString)
                    sprEntry.ActiveSheet.Cells(2, 11).Text = IIf(IsDBNull(myReader("TDSYesNo").ToString), "", myReader("TDSYesNo").ToString)
                    sprEntry.ActiveSheet.Cells(4, 11).Text = IIf(IsDBNull(myReader("TIN").ToString), "", myReader("TIN").ToString)
                    sprEntry.ActiveSheet.Cells(6, 11).Text = IIf(IsDBNull(myReader("TaxOptOut115BAC").ToString), "", myReader("TaxOptOut115BAC").ToString)

                    sprEntry.ActiveSheet.Cells(7, 7).Text = IIf(IsDBNull(myReader("Branch")), "", myReader("Branch"))

                End If
                Finally
                ' The reader is closed whether the fill finished or threw partway.
                myReader.Close()
                End Try

            Else

                ' This is the MySQL reader for the visible-column case. It runs the same statement
                ' as the other MySQL path.
                myReadermy = Connect.GetReaderMysql(strSQL)
                Try

                ' At most one row is read; with no match, nothing below runs.
                If myReadermy.Read() Then

                    If cboReturnType.Text = "Revised" Then
                        cboUpdationMode.Text = myReadermy("UpdationMode").ToString
                    End If


                    ' As in every path, a null ID shows as an empty cell rather than raising on
                    ' conversion.
                    sprEntry.ActiveSheet.Cells(0, 7).Text = IIf(IsDBNull(myReadermy("ID")), "", myReadermy("ID"))

                    sprEntry.ActiveSheet.Cells(2, 1).Text = IIf(IsDBNull(myReadermy("DeducteeName")), "", myReadermy("DeducteeName"))

                    sprEntry.ActiveSheet.Cells(3, 5).Text = IIf(IsDBNull(myReadermy("PAN")), "", myReadermy("PAN"))

                    sprEntry.ActiveSheet.Cells(0, 1).Text = IIf(IsDBNull(myReadermy("PaymentDate")), "", myReadermy("PaymentDate"))

                    sprEntry.ActiveSheet.Cells(1, 1).Text = IIf(IsDBNull(myReadermy("DeductionDate")), "", myReadermy("DeductionDate"))

                    sprEntry.ActiveSheet.Cells(6, 1).Text = IIf(IsDBNull(myReadermy("RateAsPer")), "", myReadermy("RateAsPer"))

                    sprEntry.ActiveSheet.Cells(4, 1).Text = IIf(IsDBNull(myReadermy("NatureOfRemittance")), "", myReadermy("NatureOfRemittance"))

                    sprEntry.ActiveSheet.Cells(7, 1).Text = IIf(IsDBNull(myReadermy("Rate")), "", myReadermy("Rate"))

                    sprEntry.ActiveSheet.Cells(0, 3).Text = IIf(IsDBNull(myReadermy("ManualRate")), "", myReadermy("ManualRate"))

                    ' Monetary columns use Value here too, keeping the stored numeric type.
                    sprEntry.ActiveSheet.Cells(5, 1).Value = IIf(IsDBNull(myReadermy("AmountPaid")), "", myReadermy("AmountPaid"))

                    sprEntry.ActiveSheet.Cells(3, 3).Value = IIf(IsDBNull(myReadermy("TDS")), "", myReadermy("TDS"))

                    sprEntry.ActiveSheet.Cells(4, 3).Value = IIf(IsDBNull(myReadermy("Surcharge")), "", myReadermy("Surcharge"))

                    sprEntry.ActiveSheet.Cells(5, 3).Value = IIf(IsDBNull(myReadermy("EduCess")), "", myReadermy("EduCess"))

                    sprEntry.ActiveSheet.Cells(6, 3).Value = IIf(IsDBNull(myReadermy("TotalTDS")), "", myReadermy("TotalTDS"))

                    sprEntry.ActiveSheet.Cells(7, 3).Value = IIf(IsDBNull(myReadermy("AmtAfterTDS")), "", myReadermy("AmtAfterTDS"))

                    sprEntry.ActiveSheet.Cells(0, 5).Text = IIf(IsDBNull(myReadermy("AckNo15CA")), "", myReadermy("AckNo15CA"))

                    sprEntry.ActiveSheet.Cells(1, 5).Text = IIf(IsDBNull(myReadermy("GrossingUp")), "", myReadermy("GrossingUp"))

                    sprEntry.ActiveSheet.Cells(2, 5).Text = IIf(IsDBNull(myReadermy("Country")), "", myReadermy("Country"))

                    ' This is the last copy of the reason table. Keep its wording and letters in
                    ' line with the other three.
                    Select Case myReadermy("ReasonForDeduction").ToString
                        Case "A"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "A-if lower deduction or no deduction is on account of a certificate under section 395(1) and 395(2)."
                        Case "C"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "C-if deduction is on higher rate under section 397(2) on account of non-furnishing of PAN."
                        Case "G"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "G-if no deduction is made on interest paid by an Offshore Banking Unit as per the provisions of section 393(8)."
                        Case "H"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "H-if no deduction is in view of section 393(4) [17] in respect of an income paid to a specified fund which is exempt as per Schedule VI [1 to 4]."
                        Case "I"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "I-if no deduction is in view of section 393(4) [16] in respect of income of the nature of capital gains on transfer of securities referred to in section 210 paid or payable to a Foreign Institutional Investor."
                        Case "N"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "N-if no deduction is on account of payment made to a person referred to in section 393(4) [18] of the Act or on account of notification issued under fifth proviso to section 194N of the Income-tax Act, 1961."
                        Case "G"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "G-No deduction is in view of clause (a) or clause (b) of sub-section (1D) of section 197A"
                        Case "O"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "O-if no deduction as per the provisions of section 393(4) [13]."
                        Case "Y"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "Y-if no deduction is on account of payment below threshold limit as specified in the Income-tax Act, 2025"
                        Case "Z"
                            sprEntry.ActiveSheet.Cells(1, 3).Text = "Z-if no deduction or lower deduction is on account of payment in view of notification issued under section 400(1) of the Act."
                        Case Else
                            sprEntry.ActiveSheet.Cells(1, 3).Text = ""
                    End Select

                    sprEntry.ActiveSheet.Cells(2, 3).Text = IIf(IsDBNull(myReadermy("CertNo")), "", myReadermy("CertNo"))

                    sprEntry.ActiveSheet.Cells(0, 9).Text = IIf(IsDBNull(myReadermy("ChallanStatus")), "", myReadermy("ChallanStatus"))

                    sprEntry.ActiveSheet.Cells(1, 7).Text = IIf(IsDBNull(myReadermy("DeducteeCode")), "", myReadermy("DeducteeCode"))

                    sprEntry.ActiveSheet.Cells(3, 1).Text = IIf(IsDBNull(myReadermy("NatureOfPayment")), "", myReadermy("NatureOfPayment"))

                    sprEntry.ActiveSheet.Cells(5, 7).Text = IIf(IsDBNull(myReadermy("DeducteeStatus")), "", myReadermy("DeducteeStatus"))

                    sprEntry.ActiveSheet.Cells(6, 7).Text = IIf(IsDBNull(myReadermy("ResStatus")), "", myReadermy("ResStatus"))

                    sprEntry.ActiveSheet.Cells(2, 7).Text = IIf(IsDBNull(myReadermy("DeducteeRecNo")), "", myReadermy("DeducteeRecNo"))

                    ' The PAN flag must be in (3,7) before the colour test reads it.
                    sprEntry.ActiveSheet.Cells(3, 7).Text = IIf(IsDBNull(myReadermy("PANFlag")), "", myReadermy("PANFlag"))
                    ' The background of the PAN cell follows the flag. Unlisted values keep the
                    ' prior colour.
                    If sprEntry.ActiveSheet.Cells(3, 7).Text = "N" Then
                        sprEntry.Sheets(0).Cells(3, 5).BackColor = lblPartialMAtch.BackColor
                    ElseIf sprEntry.ActiveSheet.Cells(3, 7).Text = "Y" Then
                        sprEntry.Sheets(0).Cells(3, 5).BackColor = lblMatch.BackColor
                    ElseIf sprEntry.ActiveSheet.Cells(3, 7).Text = "" Then
                        sprEntry.Sheets(0).Cells(3, 5).BackColor = Color.Transparent
                    End If

                    sprEntry.ActiveSheet.Cells(4, 5).Text = IIf(IsDBNull(myReadermy("EmailID").ToString), "", myReadermy("EmailID").ToString)

                    sprEntry.ActiveSheet.Cells(5, 5).Text = IIf(IsDBNull(myReadermy("ContactNo").ToString), "", myReadermy("ContactNo").ToString)

                    sprEntry.ActiveSheet.Cells(6, 5).Text = IIf(IsDBNull(myReadermy("Address").ToString), "", myReadermy("Address").ToString)

                    sprEntry.ActiveSheet.Cells(4, 7).Text = IIf(IsDBNull(myReadermy("Pancounter")), "", myReadermy("Pancounter"))

                    sprEntry.ActiveSheet.Cells(1, 9).Text = IIf(IsDBNull(myReadermy("ReturnSecCode")), "", myReadermy("ReturnSecCode"))

                    sprEntry.ActiveSheet.Cells(0, 11).Text = IIf(IsDBNull(myReadermy("AmtSec194N").ToString), "", myReadermy("AmtSec194N").ToString)
                    sprEntry.ActiveSheet.Cells(1, 11).Text = IIf(IsDBNull(myReadermy("AmtSec194NF20L").ToString), "", myReadermy("AmtSec194NF20L").ToString)
                    sprEntry.ActiveSheet.Cells(2, 11).Text = IIf(IsDBNull(myReadermy("TDSYesNo").ToString), "", myReadermy("TDSYesNo").ToString)
                    sprEntry.ActiveSheet.Cells(4, 11).Text = IIf(IsDBNull(myReadermy("TIN").ToString), "", myReadermy("TIN").ToString)
                    sprEntry.ActiveSheet.Cells(6, 11).Text = IIf(IsDBNull(myReadermy("TaxOptOut115BAC").ToString), "", myReadermy("TaxOptOut115BAC").ToString)

                    ' Branch completes the fill for this path at column 7, row 7.
                    sprEntry.ActiveSheet.Cells(7, 7).Text = IIf(IsDBNull(myReadermy("Branch")), "", myReadermy("Branch"))

                End If
                Finally
                ' This is the last of the four reader closes. Each path releases only the reader
                ' it opened before the method returns.
                myReadermy.Close()
                End Try

            End If
        End If

    End Sub

End Class
