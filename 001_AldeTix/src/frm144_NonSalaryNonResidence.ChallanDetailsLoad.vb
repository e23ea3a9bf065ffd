' Fills the challan grid and the challan-number drop-down for the assessee, financial year,
' quarter and return type picked on the form, reading from SQL Server or MySQL depending on
' blnIsMySql. For an Original return it first collects the distinct non-zero challan IDs tagged on
' the per-year non-resident transaction table. It then lists those tagged challans at the top of
' the grid, followed by the other form-144 challans of the same assessee that are not tagged. For
' any other return type it lists every matching form-144 challan in one pass. The grid row index
' is shared across passes, so later rows continue below earlier ones, and the drop-down is rebuilt
' last from the number of filled rows.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Newtonsoft.Json
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win
Imports MySql.Data.MySqlClient

Partial Public Class frm144_NonSalaryNonResidence
    Inherits Form

    ''' <summary>
    ''' Rebuilds the challan view in a fixed order: reset the drop-down, pick table names, build the
    ''' tag query, read rows into the grid, then number the drop-down. All the filters come from the
    ''' current text of cboBranch, cboQuarter, cboReturnType, lblAssesseeNo and lblFY, so those
    ''' controls must be set before this runs. Both database paths write the same 30 grid columns, 0
    ''' to 29, in the same order, so a column added or moved in one loop has to be added or moved in
    ''' every loop.
    ''' </summary>
    Private Sub LoadChallanDetails()

        ' strTDSTransactionTable is built once per call from strTaxYear, so each tax year reads
        ' its own transaction table, while the challan table name is the same for all years.
        Dim strSelectQuery, strTDSTransactionTable, strTDSChallanTable As String
        Dim myReader As SqlDataReader
        Dim myReaderMysql As MySql.Data.MySqlClient.MySqlDataReader
        Dim myReader1 As SqlDataReader
        Dim myReader1Mysql As MySql.Data.MySqlClient.MySqlDataReader

        ' The index is cleared before the items are removed. The drop-down then holds no selection
        ' while it is rebuilt, until the last lines of this method select index 0 again.
        cboChallanID.SelectedIndex = -1
        cboChallanID.Items.Clear()
        ' These two fixed entries always sit at indexes 0 and 1. The numbered entries added at the
        ' end of the method start at index 2, so entry "1" is the first grid row.
        cboChallanID.Items.Add("All")
        cboChallanID.Items.Add("NotPrepared")
        ' SQL Server and MySQL quote identifiers differently, with square brackets versus
        ' backticks. The year suffix becomes part of the table name, so a tax year of 2019 gives a
        ' name ending in _2019 inside the chosen quotes.
        If blnIsMySql = False Then
            strTDSTransactionTable = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
        Else
            strTDSTransactionTable = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
        End If
        ' The challan table name is used without quotes on both databases. It is a single table
        ' shared by all years and is narrowed by the FY column in the queries below.
        strTDSChallanTable = "TDS_ComputationChallan"

        ' Both calls run before any connection check or query, so whatever they do is finished
        ' before the first reader is opened.
        Call CheckTDSComputationChallanTable()
        Call CheckNonResidentTDSTable("")


        ' An empty branch box counts the same as "All": neither adds a Branch condition, so the
        ' tag lookup then covers every branch.
        If cboBranch.Text = "All" Or cboBranch.Text = "" Then
            ' A quarter of "All" drops the Quarter condition. Any other text is matched exactly
            ' against the Quarter column.
            If cboQuarter.Text = "All" Then
                ' Val turns the label text into a number, so a label that does not start with
                ' digits puts AssesseeNo = 0 in the query. Each Replace doubles single quotes, so
                ' text such as A'B becomes A''B and stays inside one SQL string literal.
                strSelectQuery = "Select Distinct TagedChallanID From " & strTDSTransactionTable & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & "   And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "' "
            Else
                strSelectQuery = "Select Distinct TagedChallanID From " & strTDSTransactionTable & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And  Quarter ='" & cboQuarter.Text.Replace("'", "''") & "' And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "'"
            End If
        Else
            If cboQuarter.Text = "All" Then
                ' With a real branch chosen, the Branch condition is added on top of the assessee
                ' and return-type filters. The quarter filter is added only in the next variant.
                strSelectQuery = "Select Distinct TagedChallanID From " & strTDSTransactionTable & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & "   And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "' And Branch ='" & cboBranch.Text.Replace("'", "''") & "'"
            Else
                strSelectQuery = "Select Distinct TagedChallanID From " & strTDSTransactionTable & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & "  And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "' And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "' And Branch ='" & cboBranch.Text.Replace("'", "''") & "'"
            End If
        End If

        ' i is the next grid row to write. It is set to 0 before the first read and is never reset
        ' between the tagged and untagged passes, so the second pass appends below the first.
        Dim i As Integer
        ' The IDs are gathered as a comma-separated text list rather than a collection, because
        ' the list is pasted straight into the IN and NOT IN clauses below.
        Dim TagedChallanID As String = ""
        ' The connection is checked only after all query text is built and before the first reader
        ' is requested.
        Call CheckDatabaseConnection()
        ' Only an Original return reads the tag IDs from the transaction-table query built above.
        ' Every other return type goes to the single-pass listing further down.
        If cboReturnType.Text = "Original" Then
            If blnIsMySql = False Then
                ' This loop and the MySQL loop that follows build the same list. Only the reader
                ' type differs, so a change to one belongs in the other as well.
                myReader = GetReader(strSelectQuery)
                Do While myReader.Read = True
                    ' Null IDs are skipped first, so the Val test below only ever sees a real
                    ' column value.
                    If IsDBNull(myReader("TagedChallanID")) = False Then
                        ' Val keeps only IDs greater than 0, so a zero, negative or non-numeric
                        ' tag is left out. A value of 0 reads as 0 and is dropped.
                        If Val(myReader("TagedChallanID")) > 0 Then
                            ' The first ID is taken as it is and each later ID is prefixed with a
                            ' comma. Rows 5, NULL, 0 and 9 therefore give the list "5,9".
                            If TagedChallanID = "" Then
                                TagedChallanID = myReader("TagedChallanID").ToString
                            Else
                                TagedChallanID &= "," & myReader("TagedChallanID").ToString
                            End If
                        End If
                    End If


                Loop
                ' The reader is closed before the grid is filled, because myReader is assigned
                ' again for the untagged-challan query further down.
                myReader.Close()
            Else
                ' The MySQL path applies the same null, Val and comma rules, so both databases
                ' give the same ID list for the same rows.
                myReaderMysql = GetReaderMysql(strSelectQuery)
                Do While myReaderMysql.Read = True
                    If IsDBNull(myReaderMysql("TagedChallanID")) = False Then
                        If Val(myReaderMysql("TagedChallanID")) > 0 Then
                            If TagedChallanID = "" Then
                                TagedChallanID = myReaderMysql("TagedChallanID").ToString
                            Else
                                TagedChallanID &= "," & myReaderMysql("TagedChallanID").ToString
                            End If
                        End If
                    End If


                Loop
                ' This closes the MySQL tag reader before the challan queries open their own
                ' readers.
                myReaderMysql.Close()
            End If

            ' Setting RowCount to 0 first drops every earlier row along with its text and colour.
            ' Setting it back to 20 then gives blank rows with no leftovers from a previous load.
            sprChallan_Sheet1.RowCount = 0
            ' The grid starts with 20 blank rows. The growth check inside each loop adds rows only
            ' once the data reaches the last of them.
            sprChallan_Sheet1.RowCount = 20
            i = 0

            ' With no tagged IDs, this pass is skipped entirely, because an empty IN () list would
            ' not be valid SQL.
            If TagedChallanID <> "" Then
                ' The tag list is pasted in as it is, for example "Where ChallanID IN (5,9)". This
                ' pass filters only by ID, with no FY, quarter or form condition.
                strSelectQuery = "Select * From " & strTDSChallanTable & "  Where ChallanID IN (" & TagedChallanID & ")"
                If blnIsMySql = False Then
                    myReader1 = GetReader(strSelectQuery)

                    Do While myReader1.Read = True
                        ' The grid keeps one spare row past the one being written. Starting from
                        ' 20 rows, nothing grows for i = 0 to 18. At i = 19, RowCount becomes 21,
                        ' and at i = 20 it becomes 22. So after 25 challans the count is 26.
                        If i >= sprChallan_Sheet1.RowCount - 1 Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If

                        ' IIf evaluates both of its branches, so the column is read even when it
                        ' is null. The indexer then returns DBNull rather than failing, and IIf
                        ' picks the empty string.
                        sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(myReader1("ChallanMatchStatus")) = True, "", myReader1("ChallanMatchStatus"))
                        ' The row colour is copied from the legend labels on the form, so changing
                        ' a label's BackColor changes the colour of the matching rows.
                        Select Case sprChallan_Sheet1.Cells(i, 0).Text
                            Case "M"
                                sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                            Case "P"
                                sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                            ' A null status was turned into "" just above, so a null status shows
                            ' with the unmatched colour. Any letter other than M, P or U leaves
                            ' the row with its default colour.
                            Case "U", ""
                                sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        End Select
                        ' Columns 1 to 3 hold the challan ID, the updation mode and the section as
                        ' text, with null shown as blank.
                        sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(myReader1("ChallanID")) = True, "", myReader1("ChallanID"))
                        sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(myReader1("UpdationMode")) = True, "", myReader1("UpdationMode"))
                        sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(myReader1("TDSSection")) = True, "", myReader1("TDSSection"))
                        ' Columns 4 to 10 pass through Val, so they always hold numbers. Null
                        ' becomes 0, and the text "12.50" becomes 12.5.
                        sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(myReader1("TDS")) = True, 0, myReader1("TDS")))
                        sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(myReader1("Surcharge")) = True, 0, myReader1("Surcharge")))
                        sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(myReader1("EduCess")) = True, 0, myReader1("EduCess")))
                        sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(myReader1("Interest")) = True, 0, myReader1("Interest")))
                        sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(myReader1("Fees")) = True, 0, myReader1("Fees")))
                        sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(myReader1("Other")) = True, 0, myReader1("Other")))
                        sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(myReader1("TotalTaxDeposited")) = True, 0, myReader1("TotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(myReader1("ModeOfDeposite")) = True, "", myReader1("ModeOfDeposite"))
                        sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(myReader1("BSRCode")) = True, "", myReader1("BSRCode"))
                        sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(myReader1("ChallanNo")) = True, "", myReader1("ChallanNo"))
                        sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(myReader1("DateOfDeposit")) = True, "", myReader1("DateOfDeposit"))
                        sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(myReader1("MinorHead")) = True, "", myReader1("MinorHead"))
                        ' Columns 16 and 17 take the raw column value without Val. Null becomes
                        ' the integer 0, but any other value keeps its database type.
                        sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(myReader1("Interest2")) = True, 0, myReader1("Interest2"))
                        sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(myReader1("Other2")) = True, 0, myReader1("Other2"))
                        sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(myReader1("MajorHead")) = True, "", myReader1("MajorHead"))
                        ' Column 19 is always blanked for each loaded row and is not read from the
                        ' database.
                        sprChallan_Sheet1.Cells(i, 19).Text = ""
                        ' The pending balance goes into Text, so a null balance shows as the text
                        ' "0" rather than a blank.
                        sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(myReader1("PendingBalance")) = True, 0, myReader1("PendingBalance"))
                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(myReader1("LastTotalTaxDeposited")) = True, 0, myReader1("LastTotalTaxDeposited"))
                            sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(myReader1("LastBSRCode")) = True, "", myReader1("LastBSRCode"))
                            sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(myReader1("LastChallanNo")) = True, "", myReader1("LastChallanNo"))
                            sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(myReader1("LastDateOfDeposit")) = True, "", myReader1("LastDateOfDeposit"))
                        End If

                        ' Columns 25 to 29 hold the challan date, cheque number, cheque date,
                        ' drawee bank and receiving bank as text, with null shown as blank.
                        sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(myReader1("ChallanDate")) = True, "", myReader1("ChallanDate"))
                        sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(myReader1("ChequeNo")) = True, "", myReader1("ChequeNo"))
                        sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(myReader1("ChequeDate")) = True, "", myReader1("ChequeDate"))
                        sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(myReader1("DrawanOnBank")) = True, "", myReader1("DrawanOnBank"))
                        sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(myReader1("ReceivingBank")) = True, "", myReader1("ReceivingBank"))

                        ' The row cursor moves on only after every column of the current row is
                        ' written.
                        i = i + 1
                    Loop
                    ' Closing this reader leaves i pointing at the first free row for the untagged
                    ' pass below.
                    myReader1.Close()
                Else
                    ' The MySQL loop writes the same columns and colours as the SQL Server loop
                    ' above, row for row.
                    myReader1Mysql = GetReaderMysql(strSelectQuery)

                    ' The row growth rule is the same as in the SQL Server loop, one spare row
                    ' past the row being written.
                    Do While myReader1Mysql.Read = True
                        If i >= sprChallan_Sheet1.RowCount - 1 Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If

                        sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(myReader1Mysql("ChallanMatchStatus")) = True, "", myReader1Mysql("ChallanMatchStatus"))
                        Select Case sprChallan_Sheet1.Cells(i, 0).Text
                            Case "M"
                                sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                            Case "P"
                                sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                            Case "U", ""
                                sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        End Select
                        sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(myReader1Mysql("ChallanID")) = True, "", myReader1Mysql("ChallanID"))
                        sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(myReader1Mysql("UpdationMode")) = True, "", myReader1Mysql("UpdationMode"))
                        sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(myReader1Mysql("TDSSection")) = True, "", myReader1Mysql("TDSSection"))
                        sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(myReader1Mysql("TDS")) = True, 0, myReader1Mysql("TDS")))
                        sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(myReader1Mysql("Surcharge")) = True, 0, myReader1Mysql("Surcharge")))
                        sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(myReader1Mysql("EduCess")) = True, 0, myReader1Mysql("EduCess")))
                        sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(myReader1Mysql("Interest")) = True, 0, myReader1Mysql("Interest")))
                        sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(myReader1Mysql("Fees")) = True, 0, myReader1Mysql("Fees")))
                        sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(myReader1Mysql("Other")) = True, 0, myReader1Mysql("Other")))
                        sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(myReader1Mysql("TotalTaxDeposited")) = True, 0, myReader1Mysql("TotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(myReader1Mysql("ModeOfDeposite")) = True, "", myReader1Mysql("ModeOfDeposite"))
                        sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(myReader1Mysql("BSRCode")) = True, "", myReader1Mysql("BSRCode"))
                        sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(myReader1Mysql("ChallanNo")) = True, "", myReader1Mysql("ChallanNo"))
                        sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(myReader1Mysql("DateOfDeposit")) = True, "", myReader1Mysql("DateOfDeposit"))
                        sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(myReader1Mysql("MinorHead")) = True, "", myReader1Mysql("MinorHead"))
                        sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(myReader1Mysql("Interest2")) = True, 0, myReader1Mysql("Interest2"))
                        sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(myReader1Mysql("Other2")) = True, 0, myReader1Mysql("Other2"))
                        sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(myReader1Mysql("MajorHead")) = True, "", myReader1Mysql("MajorHead"))
                        sprChallan_Sheet1.Cells(i, 19).Text = ""
                        sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(myReader1Mysql("PendingBalance")) = True, 0, myReader1Mysql("PendingBalance"))
                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(myReader1Mysql("LastTotalTaxDeposited")) = True, 0, myReader1Mysql("LastTotalTaxDeposited"))
                            sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(myReader1Mysql("LastBSRCode")) = True, "", myReader1Mysql("LastBSRCode"))
                            sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(myReader1Mysql("LastChallanNo")) = True, "", myReader1Mysql("LastChallanNo"))
                            sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(myReader1Mysql("LastDateOfDeposit")) = True, "", myReader1Mysql("LastDateOfDeposit"))
                        End If

                        sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(myReader1Mysql("ChallanDate")) = True, "", myReader1Mysql("ChallanDate"))
                        sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(myReader1Mysql("ChequeNo")) = True, "", myReader1Mysql("ChequeNo"))
                        sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(myReader1Mysql("ChequeDate")) = True, "", myReader1Mysql("ChequeDate"))
                        sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(myReader1Mysql("DrawanOnBank")) = True, "", myReader1Mysql("DrawanOnBank"))
                        sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(myReader1Mysql("ReceivingBank")) = True, "", myReader1Mysql("ReceivingBank"))

                        ' The shared row cursor advances here just as it does in the SQL Server
                        ' loop.
                        i = i + 1
                    Loop
                    ' After this close, i holds the number of tagged challans written, which is
                    ' where the next pass begins.
                    myReader1Mysql.Close()
                End If

            End If

            ' The second pass lists form-144 challans for this assessee, FY and return type. When
            ' tags exist, the IDs already shown are excluded, so no challan appears twice.
            If TagedChallanID <> "" Then
                If cboQuarter.Text = "All" Then
                    ' With the tag list "5,9" this adds "ChallanID NOT IN(5,9)". Challans 5 and 9
                    ' stay only at the top of the grid, where the first pass put them.
                    strSelectQuery = "Select * From " & strTDSChallanTable & "  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & lblFY.Text.Replace("'", "''") & "'  And ReturnType ='" & cboReturnType.Text.Replace("'", "''") & "' And FormType ='144' And ChallanID NOT IN(" & TagedChallanID & ")"
                Else
                    strSelectQuery = "Select * From " & strTDSChallanTable & "  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & lblFY.Text.Replace("'", "''") & "'  And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "' And ReturnType ='" & cboReturnType.Text.Replace("'", "''") & "' And FormType ='144' And ChallanID NOT IN(" & TagedChallanID & ")"
                End If
            Else
                ' With no tagged IDs, this pass alone fills the grid from row 0, listing every
                ' matching form-144 challan.
                If cboQuarter.Text = "All" Then
                    strSelectQuery = "Select * From " & strTDSChallanTable & "  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & lblFY.Text.Replace("'", "''") & "'  And FormType ='144' And ReturnType ='" & cboReturnType.Text.Replace("'", "''") & "'"
                Else
                    ' The quarter condition is added only when a specific quarter is chosen, the
                    ' same rule as in the tag lookup.
                    strSelectQuery = "Select * From " & strTDSChallanTable & "  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & lblFY.Text.Replace("'", "''") & "'  And FormType ='144' And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "' And ReturnType ='" & cboReturnType.Text.Replace("'", "''") & "'"
                End If
            End If

            ' myReader was closed after the tag loop, so it can be reassigned here for the
            ' untagged challans.
            If blnIsMySql = False Then
                myReader = GetReader(strSelectQuery)
                Do While myReader.Read = True
                    ' i carries on from the tagged pass. If 19 tagged rows were written, the first
                    ' untagged row at i = 19 grows the grid to 21 rows straight away.
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If

                    ' Status text and row colour follow the same M, P and U-or-blank rule as in
                    ' the tagged pass.
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(myReader("ChallanMatchStatus")) = True, "", myReader("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(myReader("ChallanID")) = True, "", myReader("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(myReader("UpdationMode")) = True, "", myReader("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(myReader("TDSSection")) = True, "", myReader("TDSSection"))
                    ' The numeric columns pass through Val here as in the tagged pass, so both
                    ' groups of rows hold the same kinds of value.
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(myReader("TDS")) = True, 0, myReader("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(myReader("Surcharge")) = True, 0, myReader("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(myReader("EduCess")) = True, 0, myReader("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(myReader("Interest")) = True, 0, myReader("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(myReader("Fees")) = True, 0, myReader("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(myReader("Other")) = True, 0, myReader("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(myReader("TotalTaxDeposited")) = True, 0, myReader("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(myReader("ModeOfDeposite")) = True, "", myReader("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(myReader("BSRCode")) = True, "", myReader("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(myReader("ChallanNo")) = True, "", myReader("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(myReader("DateOfDeposit")) = True, "", myReader("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(myReader("MinorHead")) = True, "", myReader("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(myReader("Interest2")) = True, 0, myReader("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(myReader("Other2")) = True, 0, myReader("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(myReader("MajorHead")) = True, "", myReader("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    ' The pending balance is stored as text, with null shown as "0", as in the
                    ' tagged pass.
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(myReader("PendingBalance")) = True, 0, myReader("PendingBalance"))
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(myReader("LastTotalTaxDeposited")) = True, 0, myReader("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(myReader("LastBSRCode")) = True, "", myReader("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(myReader("LastChallanNo")) = True, "", myReader("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(myReader("LastDateOfDeposit")) = True, "", myReader("LastDateOfDeposit"))
                    End If

                    ' The date, cheque and bank columns 25 to 29 are filled the same way as for
                    ' tagged rows.
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(myReader("ChallanDate")) = True, "", myReader("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(myReader("ChequeNo")) = True, "", myReader("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(myReader("ChequeDate")) = True, "", myReader("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(myReader("DrawanOnBank")) = True, "", myReader("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(myReader("ReceivingBank")) = True, "", myReader("ReceivingBank"))
                    ' The row cursor advances only after the whole row has been written.
                    i = i + 1
                Loop
                ' This close ends the untagged pass on SQL Server. i now equals the total number
                ' of challan rows in the grid.
                myReader.Close()
            Else
                ' The MySQL untagged pass writes the same columns and colours as the SQL Server
                ' loop above.
                myReaderMysql = GetReaderMysql(strSelectQuery)
                Do While myReaderMysql.Read = True
                    ' The same growth rule keeps one spare row past the row being written.
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If

                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(myReaderMysql("ChallanMatchStatus")) = True, "", myReaderMysql("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(myReaderMysql("ChallanID")) = True, "", myReaderMysql("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(myReaderMysql("UpdationMode")) = True, "", myReaderMysql("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(myReaderMysql("TDSSection")) = True, "", myReaderMysql("TDSSection"))
                    ' Val turns null into 0 for the numeric columns, as in the SQL Server loop.
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(myReaderMysql("TDS")) = True, 0, myReaderMysql("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(myReaderMysql("Surcharge")) = True, 0, myReaderMysql("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(myReaderMysql("EduCess")) = True, 0, myReaderMysql("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(myReaderMysql("Interest")) = True, 0, myReaderMysql("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(myReaderMysql("Fees")) = True, 0, myReaderMysql("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(myReaderMysql("Other")) = True, 0, myReaderMysql("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(myReaderMysql("TotalTaxDeposited")) = True, 0, myReaderMysql("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(myReaderMysql("ModeOfDeposite")) = True, "", myReaderMysql("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(myReaderMysql("BSRCode")) = True, "", myReaderMysql("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(myReaderMysql("ChallanNo")) = True, "", myReaderMysql("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(myReaderMysql("DateOfDeposit")) = True, "", myReaderMysql("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(myReaderMysql("MinorHead")) = True, "", myReaderMysql("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(myReaderMysql("Interest2")) = True, 0, myReaderMysql("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(myReaderMysql("Other2")) = True, 0, myReaderMysql("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(myReaderMysql("MajorHead")) = True, "", myReaderMysql("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(myReaderMysql("PendingBalance")) = True, 0, myReaderMysql("PendingBalance"))
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(myReaderMysql("LastTotalTaxDeposited")) = True, 0, myReaderMysql("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(myReaderMysql("LastBSRCode")) = True, "", myReaderMysql("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(myReaderMysql("LastChallanNo")) = True, "", myReaderMysql("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(myReaderMysql("LastDateOfDeposit")) = True, "", myReaderMysql("LastDateOfDeposit"))
                    End If

                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(myReaderMysql("ChallanDate")) = True, "", myReaderMysql("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(myReaderMysql("ChequeNo")) = True, "", myReaderMysql("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(myReaderMysql("ChequeDate")) = True, "", myReaderMysql("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(myReaderMysql("DrawanOnBank")) = True, "", myReaderMysql("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(myReaderMysql("ReceivingBank")) = True, "", myReaderMysql("ReceivingBank"))
                    ' The shared row cursor advances once per challan read.
                    i = i + 1
                Loop
                ' After this close, i is the total number of rows written by both passes.
                myReaderMysql.Close()

            End If

        Else
            ' Return types other than Original skip the tag lookup and the branch filter. All
            ' form-144 challans for the assessee, FY and return type are listed, narrowed by
            ' quarter when one is chosen.
            If cboQuarter.Text = "All" Then
                ' The assessee number again passes through Val, and the FY and return-type texts
                ' have their single quotes doubled.
                strSelectQuery = "Select * From " & strTDSChallanTable & "  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & lblFY.Text.Replace("'", "''") & "'  And ReturnType ='" & cboReturnType.Text.Replace("'", "''") & "' And FormType='144'"
            Else
                strSelectQuery = "Select * From " & strTDSChallanTable & "  Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY = '" & lblFY.Text.Replace("'", "''") & "'  And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "' And ReturnType ='" & cboReturnType.Text.Replace("'", "''") & "' And FormType='144'"
            End If
            ' Rows are written from the top again. RowCount is reset first, so no earlier row,
            ' text or colour is left below the new ones.
            sprChallan_Sheet1.RowCount = 0
            ' The grid restarts at 20 blank rows, as in the Original path.
            sprChallan_Sheet1.RowCount = 20
            ' This path has only one pass, so rows are written from 0 with no earlier rows to
            ' append after.
            i = 0
            If blnIsMySql = False Then
                ' The SQL Server loop here and the MySQL loop that follows write the same columns.
                myReader = GetReader(strSelectQuery)
                Do While myReader.Read = True
                    ' Rows are added one at a time once i reaches the last of the preset rows,
                    ' leaving one spare row at the end.
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If

                    ' Status letters M and P and U-or-blank set the row colour from the legend
                    ' labels, as in the Original passes.
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(myReader("ChallanMatchStatus")) = True, "", myReader("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(myReader("ChallanID")) = True, "", myReader("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(myReader("UpdationMode")) = True, "", myReader("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(myReader("TDSSection")) = True, "", myReader("TDSSection"))
                    ' Val makes columns 4 to 10 numeric, with null read as 0.
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(myReader("TDS")) = True, 0, myReader("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(myReader("Surcharge")) = True, 0, myReader("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(myReader("EduCess")) = True, 0, myReader("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(myReader("Interest")) = True, 0, myReader("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(myReader("Fees")) = True, 0, myReader("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(myReader("Other")) = True, 0, myReader("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(myReader("TotalTaxDeposited")) = True, 0, myReader("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(myReader("ModeOfDeposite")) = True, "", myReader("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(myReader("BSRCode")) = True, "", myReader("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(myReader("ChallanNo")) = True, "", myReader("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(myReader("DateOfDeposit")) = True, "", myReader("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(myReader("MinorHead")) = True, "", myReader("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(myReader("Interest2")) = True, 0, myReader("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(myReader("Other2")) = True, 0, myReader("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(myReader("ChequeNo")) = True, "", myReader("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(myReader("MajorHead")) = True, "", myReader("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    ' Column 20 holds the pending balance as text, with null shown as "0".
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(myReader("PendingBalance")) = True, 0, myReader("PendingBalance"))

                    ' Only a Revised return fills columns 21 to 24 from the Last* columns. For
                    ' other return types those cells stay blank, because the grid was reset before
                    ' loading.
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(myReader("LastTotalTaxDeposited")) = True, 0, myReader("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(myReader("LastBSRCode")) = True, "", myReader("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(myReader("LastChallanNo")) = True, "", myReader("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(myReader("LastDateOfDeposit")) = True, "", myReader("LastDateOfDeposit"))
                    End If

                    ' Columns 25 to 29 take the challan date, cheque and bank fields as text.
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(myReader("ChallanDate")) = True, "", myReader("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(myReader("ChequeNo")) = True, "", myReader("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(myReader("ChequeDate")) = True, "", myReader("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(myReader("DrawanOnBank")) = True, "", myReader("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(myReader("ReceivingBank")) = True, "", myReader("ReceivingBank"))
                    ' The row cursor moves to the next row only after every column is written.
                    i = i + 1
                Loop
                ' Closing the reader here leaves i equal to the number of challans listed.
                myReader.Close()
            Else
                ' This MySQL loop follows the same column order as the SQL Server loop above.
                myReaderMysql = GetReaderMysql(strSelectQuery)
                Do While myReaderMysql.Read = True
                    ' The growth rule matches every other loop in this method.
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If

                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(myReaderMysql("ChallanMatchStatus")) = True, "", myReaderMysql("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(myReaderMysql("ChallanID")) = True, "", myReaderMysql("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(myReaderMysql("UpdationMode")) = True, "", myReaderMysql("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(myReaderMysql("TDSSection")) = True, "", myReaderMysql("TDSSection"))
                    ' The numeric columns pass through Val, so null and non-numeric values both
                    ' become 0.
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(myReaderMysql("TDS")) = True, 0, myReaderMysql("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(myReaderMysql("Surcharge")) = True, 0, myReaderMysql("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(myReaderMysql("EduCess")) = True, 0, myReaderMysql("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(myReaderMysql("Interest")) = True, 0, myReaderMysql("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(myReaderMysql("Fees")) = True, 0, myReaderMysql("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(myReaderMysql("Other")) = True, 0, myReaderMysql("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(myReaderMysql("TotalTaxDeposited")) = True, 0, myReaderMysql("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(myReaderMysql("ModeOfDeposite")) = True, "", myReaderMysql("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(myReaderMysql("BSRCode")) = True, "", myReaderMysql("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(myReaderMysql("ChallanNo")) = True, "", myReaderMysql("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(myReaderMysql("DateOfDeposit")) = True, "", myReaderMysql("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(myReaderMysql("MinorHead")) = True, "", myReaderMysql("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(myReaderMysql("Interest2")) = True, 0, myReaderMysql("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(myReaderMysql("Other2")) = True, 0, myReaderMysql("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(myReaderMysql("ChequeNo")) = True, "", myReaderMysql("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(myReaderMysql("MajorHead")) = True, "", myReaderMysql("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(myReaderMysql("PendingBalance")) = True, 0, myReaderMysql("PendingBalance"))

                    ' For a Revised return, the earlier deposit figures from the Last* columns go
                    ' into columns 21 to 24.
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(myReaderMysql("LastTotalTaxDeposited")) = True, 0, myReaderMysql("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(myReaderMysql("LastBSRCode")) = True, "", myReaderMysql("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(myReaderMysql("LastChallanNo")) = True, "", myReaderMysql("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(myReaderMysql("LastDateOfDeposit")) = True, "", myReaderMysql("LastDateOfDeposit"))
                    End If

                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(myReaderMysql("ChallanDate")) = True, "", myReaderMysql("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(myReaderMysql("ChequeNo")) = True, "", myReaderMysql("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(myReaderMysql("ChequeDate")) = True, "", myReaderMysql("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(myReaderMysql("DrawanOnBank")) = True, "", myReaderMysql("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(myReaderMysql("ReceivingBank")) = True, "", myReaderMysql("ReceivingBank"))
                    ' The shared cursor advances once per challan row.
                    i = i + 1
                Loop
                ' This close ends the MySQL single-pass listing, with i equal to the rows written.
                myReaderMysql.Close()
            End If


        End If

        ' NonEmptyRowCount counts up to the last row holding data, so the preset blank rows and
        ' the spare row add no items. With three challans loaded, the list becomes All,
        ' NotPrepared, 1, 2, 3.
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' Each number is the 1-based grid row, so entry "n" refers to sheet row n - 1.
            cboChallanID.Items.Add((i + 1).ToString)
        Next

        ' blnFormLoad is True only while the index is set. Any code that reads it during the
        ' SelectedIndexChanged event raised by this assignment sees True, and the flag is False
        ' again before the method returns.
        blnFormLoad = True
        ' Index 0 is always "All", because the list was cleared and that entry was added first.
        cboChallanID.SelectedIndex = 0
        ' The flag is turned off straight away, so later user selections see False.
        blnFormLoad = False
    End Sub

End Class
