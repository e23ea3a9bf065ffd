' Fills the challan grid of the non-salary TDS form and rebuilds the challan picker from the grid.
' LoadChallanDetails picks the transaction table for the tax year, builds filters from the branch,
' quarter and return type selectors, and reads from SQL Server or MySQL depending on blnIsMySql,
' with every read written out once per provider. For an Original return it first lists the
' challans whose IDs are tagged on transactions, then appends the other form 140 challans for the
' assessee and financial year. For any other return type it lists all matching form 140 challans
' in one pass. Each record becomes one grid row in a fixed 30-column layout, colored by its match
' status, and the challan combo ends up holding All, NotPrepared and one serial number per filled
' row.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
Imports System.Data.OleDb
Imports RestSharp
Imports Newtonsoft.Json
Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

#Region "Challan Details"

    ''' <summary>
    ''' Rebuilds sprChallan_Sheet1 and cboChallanID from the database using the current values of
    ''' cboBranch, cboQuarter, cboReturnType, lblAssesseeNo, lblFY and strTaxYear, so those controls
    ''' must be filled before this is called. The grid is reset before it is filled, so calling it
    ''' again replaces earlier rows rather than adding to them.
    ''' </summary>
    Private Sub LoadChallanDetails()
        ' The selection is cleared before the items are emptied, so nothing stays selected while
        ' the list is rebuilt. The two fixed entries are added first, so "All" is index 0 and
        ' "NotPrepared" is index 1, and the row numbers added at the end come after them.
        cboChallanID.SelectedIndex = -1
        cboChallanID.Items.Clear()
        cboChallanID.Items.Add("All")
        cboChallanID.Items.Add("NotPrepared")

        Dim strSQL As String
        Dim strTagedChall As String = ""
        ' i is the next grid row to write. In the Original path it is shared by the tagged-challan
        ' read and the untagged-challan read, so the second set of rows lands directly below the
        ' first.
        Dim i As Integer = 0

        Dim strTableName As String
        ' The transaction table name carries the tax year, so each year has its own table. SQL
        ' Server quotes the name with square brackets and MySQL with backticks; for a tax year
        ' value of 2023 the SQL Server name would read [TDSForm140_NonSalaryTDSTransaction_2023].
        If blnIsMySql = False Then
            strTableName = "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
        Else
            strTableName = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
        End If
        ' The challan table has one fixed name for every year, so the queries on it narrow by FY,
        ' FormType, ReturnType and AssesseeNo instead of by table.
        Dim strChallanTable As String = "TDS_ComputationChallan"

        ' Both checks run before any query below reads from the challan table or the year's
        ' transaction table.
        Call CheckTDSComputationChallanTable()
        Call CheckTDSNonSalaryTDSTransactionTable("")

        ' A branch of "All" or an empty branch adds no Branch filter, and a quarter of "All" adds
        ' no Quarter filter, which gives four variants of the same query. AssesseeNo is appended
        ' without quotes, so it is compared as a number. Text values have each apostrophe doubled
        ' so a name such as O'Neil stays inside its SQL string literal.
        If cboBranch.Text = "All" Or cboBranch.Text = "" Then
            If cboQuarter.Text = "All" Then
                ' DISTINCT returns each tagged challan ID once, however many transactions carry
                ' it.
                strSQL = "Select Distinct TagedChallanID From " & strTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & "   And ReturnType = '" & Replace(cboReturnType.Text, "'", "''") & "' "
            Else
                strSQL = "Select Distinct TagedChallanID From " & strTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And  Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(cboReturnType.Text, "'", "''") & "'"
            End If
        Else
            If cboQuarter.Text = "All" Then
                strSQL = "Select Distinct TagedChallanID From " & strTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & "   And ReturnType = '" & Replace(cboReturnType.Text, "'", "''") & "' And Branch ='" & Replace(cboBranch.Text, "'", "''") & "'"
            Else
                strSQL = "Select Distinct TagedChallanID From " & strTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & "  And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(cboReturnType.Text, "'", "''") & "' And Branch ='" & Replace(cboBranch.Text, "'", "''") & "'"
            End If
        End If

        ' The connection is checked before the first reader is opened below.
        Call CheckDatabaseConnection()

        ' Only an Original return looks at which challans are tagged on transactions. Every other
        ' return type goes to the Else branch, which lists the challans without regard to tagging.
        If cboReturnType.Text = "Original" Then

            If blnIsMySql = False Then
                Dim targaedrst As SqlClient.SqlDataReader
                targaedrst = GetReader(strSQL)

                ' The tagged IDs are joined into one comma-separated list for the IN clause below.
                ' Only values that Val reads as greater than zero are kept, so a zero ID is
                ' dropped; for example, rows holding 0, 5 and 12 give "5,12".
                Do While targaedrst.Read
                    If Val(targaedrst.Item("TagedChallanID")) > 0 Then
                        If strTagedChall = "" Then
                            strTagedChall = targaedrst.Item("TagedChallanID").ToString
                        Else
                            strTagedChall = strTagedChall & "," & targaedrst.Item("TagedChallanID").ToString
                        End If
                    End If
                Loop
                ' The reader is closed before the next query opens another one.
                targaedrst.Close()
            Else
                Dim targaedrstmysql As MySql.Data.MySqlClient.MySqlDataReader
                targaedrstmysql = GetReaderMysql(strSQL)

                ' Same list-building as the SQL Server loop above, using the MySQL reader.
                Do While targaedrstmysql.Read
                    If Val(targaedrstmysql.Item("TagedChallanID")) > 0 Then
                        If strTagedChall = "" Then
                            strTagedChall = targaedrstmysql.Item("TagedChallanID").ToString
                        Else
                            strTagedChall = strTagedChall & "," & targaedrstmysql.Item("TagedChallanID").ToString
                        End If
                    End If
                Loop
                targaedrstmysql.Close()
            End If
            ' Setting the count to 0 and then to 20 leaves 20 blank rows, which clears every value
            ' and row color left by an earlier load.
            sprChallan_Sheet1.RowCount = 0
            sprChallan_Sheet1.RowCount = 20
            i = 0
            ' The IN query runs only when at least one tagged ID was found, since an empty IN ()
            ' list is not valid SQL. These rows are picked by ID alone, with no FY, quarter,
            ' return type or form filter.
            If strTagedChall <> "" Then
                strSQL = "Select * From " & strChallanTable & "  Where ChallanID IN (" & strTagedChall & ") "

                If blnIsMySql = False Then
                    Dim drChallan As SqlClient.SqlDataReader
                    drChallan = GetReader(strSQL)

                    Do While drChallan.Read = True

                        ' The grid grows by one row whenever the row about to be written is its
                        ' last row, so one empty row always stays below the data. For example,
                        ' with 20 rows, writing row 19 first raises the count to 21, and row 20
                        ' stays blank.
                        If i >= sprChallan_Sheet1.RowCount - 1 Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If

                        ' Column 0 holds the match status code. The Select below colors the whole
                        ' row from it: M takes the color of lblMatch, P the color of
                        ' lblPartialMAtch, and U or a NULL status (shown as blank) the color of
                        ' lblUnmatch. Any other code leaves the row in its default color.
                        sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(drChallan.Item("ChallanMatchStatus")) = True, "", (drChallan.Item("ChallanMatchStatus")))

                        Select Case sprChallan_Sheet1.Cells(i, 0).Text
                            Case "M"
                                sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                            Case "P"
                                sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                            Case "U", ""
                                sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        End Select

                        ' Columns 1 to 3 take the challan ID, updation mode and TDS section as
                        ' text, with NULL shown as blank.
                        sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(drChallan.Item("ChallanID")) = True, "", drChallan.Item("ChallanID"))

                        sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(drChallan.Item("UpdationMode")) = True, "", drChallan.Item("UpdationMode"))
                        sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(drChallan.Item("TDSSection")) = True, "", drChallan.Item("TDSSection"))

                        ' Columns 4 to 10 hold the amounts as numbers. Val turns the database
                        ' value into a Double, and NULL becomes 0; for example, a stored "1500.75"
                        ' becomes 1500.75. These cells take Value rather than Text, so the grid
                        ' holds numbers.
                        sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(drChallan.Item("TDS")) = True, 0, drChallan.Item("TDS")))
                        sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(drChallan.Item("Surcharge")) = True, 0, drChallan.Item("Surcharge")))
                        sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(drChallan.Item("EduCess")) = True, 0, drChallan.Item("EduCess")))
                        sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(drChallan.Item("Interest")) = True, 0, drChallan.Item("Interest")))
                        sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(drChallan.Item("Fees")) = True, 0, drChallan.Item("Fees")))
                        sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(drChallan.Item("Other")) = True, 0, drChallan.Item("Other")))
                        sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(drChallan.Item("TotalTaxDeposited")) = True, 0, drChallan.Item("TotalTaxDeposited")))
                        ' Columns 11 to 15 take the deposit mode, BSR code, challan number,
                        ' deposit date and minor head as text, with NULL shown as blank.
                        sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(drChallan.Item("ModeOfDeposite")) = True, "", drChallan.Item("ModeOfDeposite"))
                        sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(drChallan.Item("BSRCode")) = True, "", drChallan.Item("BSRCode"))
                        sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(drChallan.Item("ChallanNo")) = True, "", drChallan.Item("ChallanNo"))
                        sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(drChallan.Item("DateOfDeposit")) = True, "", drChallan.Item("DateOfDeposit"))
                        sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(drChallan.Item("MinorHead")) = True, "", drChallan.Item("MinorHead"))
                        ' Columns 16 and 17 receive the raw database value, or 0 for NULL, without
                        ' Val, so their cells keep whatever type the provider returns.
                        sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(drChallan.Item("Interest2")) = True, 0, drChallan.Item("Interest2"))
                        sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(drChallan.Item("Other2")) = True, 0, drChallan.Item("Other2"))
                        sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(drChallan.Item("MajorHead")) = True, "", drChallan.Item("MajorHead"))
                        ' Column 19 is always left blank here. Column 20 shows the pending balance
                        ' as text, or "0" when it is NULL.
                        sprChallan_Sheet1.Cells(i, 19).Text = ""
                        sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(drChallan.Item("PendingBalance")) = True, 0, drChallan.Item("PendingBalance"))

                        ' Columns 21 to 24 are filled only for a Revised return. They hold the
                        ' earlier total deposited, BSR code, challan number and deposit date, and
                        ' otherwise stay blank after the reset.
                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(drChallan.Item("LastTotalTaxDeposited")) = True, 0, drChallan.Item("LastTotalTaxDeposited"))
                            sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(drChallan.Item("LastBSRCode")) = True, "", drChallan.Item("LastBSRCode"))
                            sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(drChallan.Item("LastChallanNo")) = True, "", drChallan.Item("LastChallanNo"))
                            sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(drChallan.Item("LastDateOfDeposit")) = True, "", drChallan.Item("LastDateOfDeposit"))

                        End If


                        ' Columns 25 to 29 take the challan date and the cheque and bank details,
                        ' with NULL shown as blank.
                        sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(drChallan.Item("ChallanDate")) = True, "", drChallan.Item("ChallanDate"))
                        sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(drChallan.Item("ChequeNo")) = True, "", drChallan.Item("ChequeNo"))
                        sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(drChallan.Item("ChequeDate")) = True, "", drChallan.Item("ChequeDate"))
                        sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(drChallan.Item("DrawanOnBank")) = True, "", drChallan.Item("DrawanOnBank"))
                        sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(drChallan.Item("ReceivingBank")) = True, "", drChallan.Item("ReceivingBank"))

                        ' The row index moves on only after a record has been written, so the rows
                        ' stay contiguous from row 0.
                        i = i + 1
                    Loop
                    ' The reader is closed before the untagged-challan query below opens another
                    ' one.
                    drChallan.Close()

                Else
                    ' Same 30-column mapping as the SQL Server loop above, using the MySQL reader.
                    ' A column change has to be made in both loops, and in the loops further down,
                    ' to keep the providers in step.
                    Dim drChallanmysql As MySql.Data.MySqlClient.MySqlDataReader
                    drChallanmysql = GetReaderMysql(strSQL)

                    Do While drChallanmysql.Read = True

                        If i >= sprChallan_Sheet1.RowCount - 1 Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If

                        sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(drChallanmysql.Item("ChallanMatchStatus")) = True, "", (drChallanmysql.Item("ChallanMatchStatus")))

                        Select Case sprChallan_Sheet1.Cells(i, 0).Text
                            Case "M"
                                sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                            Case "P"
                                sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                            Case "U", ""
                                sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        End Select

                        sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(drChallanmysql.Item("ChallanID")) = True, "", drChallanmysql.Item("ChallanID"))

                        sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(drChallanmysql.Item("UpdationMode")) = True, "", drChallanmysql.Item("UpdationMode"))
                        sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(drChallanmysql.Item("TDSSection")) = True, "", drChallanmysql.Item("TDSSection"))

                        sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(drChallanmysql.Item("TDS")) = True, 0, drChallanmysql.Item("TDS")))
                        sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(drChallanmysql.Item("Surcharge")) = True, 0, drChallanmysql.Item("Surcharge")))
                        sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(drChallanmysql.Item("EduCess")) = True, 0, drChallanmysql.Item("EduCess")))
                        sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(drChallanmysql.Item("Interest")) = True, 0, drChallanmysql.Item("Interest")))
                        sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(drChallanmysql.Item("Fees")) = True, 0, drChallanmysql.Item("Fees")))
                        sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(drChallanmysql.Item("Other")) = True, 0, drChallanmysql.Item("Other")))
                        sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(drChallanmysql.Item("TotalTaxDeposited")) = True, 0, drChallanmysql.Item("TotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(drChallanmysql.Item("ModeOfDeposite")) = True, "", drChallanmysql.Item("ModeOfDeposite"))
                        sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(drChallanmysql.Item("BSRCode")) = True, "", drChallanmysql.Item("BSRCode"))
                        sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(drChallanmysql.Item("ChallanNo")) = True, "", drChallanmysql.Item("ChallanNo"))
                        sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(drChallanmysql.Item("DateOfDeposit")) = True, "", drChallanmysql.Item("DateOfDeposit"))
                        sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(drChallanmysql.Item("MinorHead")) = True, "", drChallanmysql.Item("MinorHead"))
                        sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(drChallanmysql.Item("Interest2")) = True, 0, drChallanmysql.Item("Interest2"))
                        sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(drChallanmysql.Item("Other2")) = True, 0, drChallanmysql.Item("Other2"))
                        sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(drChallanmysql.Item("MajorHead")) = True, "", drChallanmysql.Item("MajorHead"))
                        sprChallan_Sheet1.Cells(i, 19).Text = ""
                        sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(drChallanmysql.Item("PendingBalance")) = True, 0, drChallanmysql.Item("PendingBalance"))

                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(drChallanmysql.Item("LastTotalTaxDeposited")) = True, 0, drChallanmysql.Item("LastTotalTaxDeposited"))
                            sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(drChallanmysql.Item("LastBSRCode")) = True, "", drChallanmysql.Item("LastBSRCode"))
                            sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(drChallanmysql.Item("LastChallanNo")) = True, "", drChallanmysql.Item("LastChallanNo"))
                            sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(drChallanmysql.Item("LastDateOfDeposit")) = True, "", drChallanmysql.Item("LastDateOfDeposit"))

                        End If


                        sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(drChallanmysql.Item("ChallanDate")) = True, "", drChallanmysql.Item("ChallanDate"))
                        sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(drChallanmysql.Item("ChequeNo")) = True, "", drChallanmysql.Item("ChequeNo"))
                        sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(drChallanmysql.Item("ChequeDate")) = True, "", drChallanmysql.Item("ChequeDate"))
                        sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(drChallanmysql.Item("DrawanOnBank")) = True, "", drChallanmysql.Item("DrawanOnBank"))
                        sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(drChallanmysql.Item("ReceivingBank")) = True, "", drChallanmysql.Item("ReceivingBank"))

                        i = i + 1
                    Loop
                    ' Closed here for the same reason as the SQL Server reader, before the next
                    ' query runs.
                    drChallanmysql.Close()
                End If

            End If
            ' The second read appends the assessee's other form 140 challans for the financial
            ' year and return type. When tagged IDs exist, NOT IN removes them so no challan
            ' appears twice. With no tagged IDs, every matching challan is read instead. Neither
            ' variant filters by branch, and the quarter filter is added only when a single
            ' quarter is chosen.
            If strTagedChall <> "" Then
                If cboQuarter.Text = "All" Then
                    strSQL = "Select * From " & strChallanTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & Replace(lblFY.Text, "'", "''") & "' And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "' And FormType ='140' And ChallanID NOT IN(" & strTagedChall & ") "
                Else
                    strSQL = "Select * From " & strChallanTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & Replace(lblFY.Text, "'", "''") & "'  And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "' And FormType ='140' And ChallanID NOT IN(" & strTagedChall & ") "
                End If
            Else
                If cboQuarter.Text = "All" Then
                    strSQL = "Select * From " & strChallanTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & Replace(lblFY.Text, "'", "''") & "'  And FormType ='140' And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "'"
                Else
                    strSQL = "Select * From " & strChallanTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & Replace(lblFY.Text, "'", "''") & "'  And FormType ='140' And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "'"
                End If
            End If

            ' i is not reset here, so these rows are written after the tagged challans. For
            ' example, with 3 tagged challans they start at row 3.
            If blnIsMySql = False Then
                Dim drChallan As SqlClient.SqlDataReader
                drChallan = GetReader(strSQL)

                ' The mapping is the same as in the first read: status and row color, then columns
                ' 1 to 29.
                Do While drChallan.Read = True

                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(drChallan.Item("ChallanMatchStatus")) = True, "", (drChallan.Item("ChallanMatchStatus")))

                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select

                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(drChallan.Item("ChallanID")) = True, "", drChallan.Item("ChallanID"))

                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(drChallan.Item("UpdationMode")) = True, "", drChallan.Item("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(drChallan.Item("TDSSection")) = True, "", drChallan.Item("TDSSection"))

                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(drChallan.Item("TDS")) = True, 0, drChallan.Item("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(drChallan.Item("Surcharge")) = True, 0, drChallan.Item("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(drChallan.Item("EduCess")) = True, 0, drChallan.Item("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(drChallan.Item("Interest")) = True, 0, drChallan.Item("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(drChallan.Item("Fees")) = True, 0, drChallan.Item("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(drChallan.Item("Other")) = True, 0, drChallan.Item("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(drChallan.Item("TotalTaxDeposited")) = True, 0, drChallan.Item("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(drChallan.Item("ModeOfDeposite")) = True, "", drChallan.Item("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(drChallan.Item("BSRCode")) = True, "", drChallan.Item("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(drChallan.Item("ChallanNo")) = True, "", drChallan.Item("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(drChallan.Item("DateOfDeposit")) = True, "", drChallan.Item("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(drChallan.Item("MinorHead")) = True, "", drChallan.Item("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(drChallan.Item("Interest2")) = True, 0, drChallan.Item("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(drChallan.Item("Other2")) = True, 0, drChallan.Item("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(drChallan.Item("MajorHead")) = True, "", drChallan.Item("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(drChallan.Item("PendingBalance")) = True, 0, drChallan.Item("PendingBalance"))

                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(drChallan.Item("LastTotalTaxDeposited")) = True, 0, drChallan.Item("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(drChallan.Item("LastBSRCode")) = True, "", drChallan.Item("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(drChallan.Item("LastChallanNo")) = True, "", drChallan.Item("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(drChallan.Item("LastDateOfDeposit")) = True, "", drChallan.Item("LastDateOfDeposit"))


                    End If


                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(drChallan.Item("ChallanDate")) = True, "", drChallan.Item("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(drChallan.Item("ChequeNo")) = True, "", drChallan.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(drChallan.Item("ChequeDate")) = True, "", drChallan.Item("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(drChallan.Item("DrawanOnBank")) = True, "", drChallan.Item("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(drChallan.Item("ReceivingBank")) = True, "", drChallan.Item("ReceivingBank"))

                    i = i + 1
                Loop
                ' The reader is closed before the combo list is rebuilt from the grid.
                drChallan.Close()
            Else
                Dim drChallanmysql As MySql.Data.MySqlClient.MySqlDataReader
                ' Same untagged-challan read through MySQL, written into the grid with the same
                ' column layout.
                drChallanmysql = GetReaderMysql(strSQL)

                Do While drChallanmysql.Read = True

                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(drChallanmysql.Item("ChallanMatchStatus")) = True, "", (drChallanmysql.Item("ChallanMatchStatus")))

                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select

                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(drChallanmysql.Item("ChallanID")) = True, "", drChallanmysql.Item("ChallanID"))

                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(drChallanmysql.Item("UpdationMode")) = True, "", drChallanmysql.Item("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(drChallanmysql.Item("TDSSection")) = True, "", drChallanmysql.Item("TDSSection"))

                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(drChallanmysql.Item("TDS")) = True, 0, drChallanmysql.Item("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(drChallanmysql.Item("Surcharge")) = True, 0, drChallanmysql.Item("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(drChallanmysql.Item("EduCess")) = True, 0, drChallanmysql.Item("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(drChallanmysql.Item("Interest")) = True, 0, drChallanmysql.Item("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(drChallanmysql.Item("Fees")) = True, 0, drChallanmysql.Item("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(drChallanmysql.Item("Other")) = True, 0, drChallanmysql.Item("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(drChallanmysql.Item("TotalTaxDeposited")) = True, 0, drChallanmysql.Item("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(drChallanmysql.Item("ModeOfDeposite")) = True, "", drChallanmysql.Item("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(drChallanmysql.Item("BSRCode")) = True, "", drChallanmysql.Item("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(drChallanmysql.Item("ChallanNo")) = True, "", drChallanmysql.Item("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(drChallanmysql.Item("DateOfDeposit")) = True, "", drChallanmysql.Item("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(drChallanmysql.Item("MinorHead")) = True, "", drChallanmysql.Item("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(drChallanmysql.Item("Interest2")) = True, 0, drChallanmysql.Item("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(drChallanmysql.Item("Other2")) = True, 0, drChallanmysql.Item("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(drChallanmysql.Item("MajorHead")) = True, "", drChallanmysql.Item("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(drChallanmysql.Item("PendingBalance")) = True, 0, drChallanmysql.Item("PendingBalance"))

                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(drChallanmysql.Item("LastTotalTaxDeposited")) = True, 0, drChallanmysql.Item("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(drChallanmysql.Item("LastBSRCode")) = True, "", drChallanmysql.Item("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(drChallanmysql.Item("LastChallanNo")) = True, "", drChallanmysql.Item("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(drChallanmysql.Item("LastDateOfDeposit")) = True, "", drChallanmysql.Item("LastDateOfDeposit"))


                    End If


                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(drChallanmysql.Item("ChallanDate")) = True, "", drChallanmysql.Item("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(drChallanmysql.Item("ChequeNo")) = True, "", drChallanmysql.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(drChallanmysql.Item("ChequeDate")) = True, "", drChallanmysql.Item("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(drChallanmysql.Item("DrawanOnBank")) = True, "", drChallanmysql.Item("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(drChallanmysql.Item("ReceivingBank")) = True, "", drChallanmysql.Item("ReceivingBank"))

                    i = i + 1
                Loop
                drChallanmysql.Close()
            End If
        Else

            ' For a return type other than Original, one query lists all form 140 challans for the
            ' assessee, financial year and return type, narrowed by quarter unless "All" is
            ' chosen. Tagging is not consulted, and no branch filter is applied.
            If cboQuarter.Text = "All" Then
                strSQL = "Select * From " & strChallanTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & Replace(lblFY.Text, "'", "''") & "' And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "' And FormType='140'"
            Else
                strSQL = "Select * From " & strChallanTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And FY = '" & Replace(lblFY.Text, "'", "''") & "' And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "'And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "' And FormType='140'"
            End If
            ' The grid is reset to 20 blank rows and i goes back to 0, as in the Original path,
            ' because this branch fills the grid from the top.
            sprChallan_Sheet1.RowCount = 0
            sprChallan_Sheet1.RowCount = 20
            i = 0
            If blnIsMySql = False Then
                Dim drChallan As SqlClient.SqlDataReader
                drChallan = GetReader(strSQL)

                ' Same per-record mapping as the Original path: the grid grows so one blank row
                ' stays at the end, the status sets the row color, and NULLs become blank text or
                ' 0.
                Do While drChallan.Read = True

                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(drChallan.Item("ChallanMatchStatus")) = True, "", (drChallan.Item("ChallanMatchStatus")))

                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select

                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(drChallan.Item("ChallanID")) = True, "", drChallan.Item("ChallanID"))

                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(drChallan.Item("UpdationMode")) = True, "", drChallan.Item("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(drChallan.Item("TDSSection")) = True, "", drChallan.Item("TDSSection"))

                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(drChallan.Item("TDS")) = True, 0, drChallan.Item("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(drChallan.Item("Surcharge")) = True, 0, drChallan.Item("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(drChallan.Item("EduCess")) = True, 0, drChallan.Item("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(drChallan.Item("Interest")) = True, 0, drChallan.Item("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(drChallan.Item("Fees")) = True, 0, drChallan.Item("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(drChallan.Item("Other")) = True, 0, drChallan.Item("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(drChallan.Item("TotalTaxDeposited")) = True, 0, drChallan.Item("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(drChallan.Item("ModeOfDeposite")) = True, "", drChallan.Item("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(drChallan.Item("BSRCode")) = True, "", drChallan.Item("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(drChallan.Item("ChallanNo")) = True, "", drChallan.Item("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(drChallan.Item("DateOfDeposit")) = True, "", drChallan.Item("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(drChallan.Item("MinorHead")) = True, "", drChallan.Item("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(drChallan.Item("Interest2")) = True, 0, drChallan.Item("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(drChallan.Item("Other2")) = True, 0, drChallan.Item("Other2"))
                    ' Column 18 is assigned twice in a row. The second assignment is the one that
                    ' remains, so the cell shows MajorHead, as in the Original path.
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(drChallan.Item("ChequeNo")) = True, "", drChallan.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(drChallan.Item("MajorHead")) = True, "", drChallan.Item("MajorHead"))

                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(drChallan.Item("PendingBalance")) = True, 0, drChallan.Item("PendingBalance"))


                    ' The Revised columns 21 to 24 are filled here whenever the return type is
                    ' Revised.
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(drChallan.Item("LastTotalTaxDeposited")) = True, 0, drChallan.Item("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(drChallan.Item("LastBSRCode")) = True, "", drChallan.Item("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(drChallan.Item("LastChallanNo")) = True, "", drChallan.Item("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(drChallan.Item("LastDateOfDeposit")) = True, "", drChallan.Item("LastDateOfDeposit"))

                    End If
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(drChallan.Item("ChallanDate")) = True, "", drChallan.Item("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(drChallan.Item("ChequeNo")) = True, "", drChallan.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(drChallan.Item("ChequeDate")) = True, "", drChallan.Item("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(drChallan.Item("DrawanOnBank")) = True, "", drChallan.Item("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(drChallan.Item("ReceivingBank")) = True, "", drChallan.Item("ReceivingBank"))

                    i = i + 1
                Loop
                drChallan.Close()
            Else
                Dim drChallanmysql As MySql.Data.MySqlClient.MySqlDataReader
                drChallanmysql = GetReaderMysql(strSQL)

                ' MySQL version of the single-pass read above, with the same column layout,
                ' including the two assignments to column 18.
                Do While drChallanmysql.Read = True

                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(drChallanmysql.Item("ChallanMatchStatus")) = True, "", (drChallanmysql.Item("ChallanMatchStatus")))

                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select

                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(drChallanmysql.Item("ChallanID")) = True, "", drChallanmysql.Item("ChallanID"))

                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(drChallanmysql.Item("UpdationMode")) = True, "", drChallanmysql.Item("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(drChallanmysql.Item("TDSSection")) = True, "", drChallanmysql.Item("TDSSection"))

                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(drChallanmysql.Item("TDS")) = True, 0, drChallanmysql.Item("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(drChallanmysql.Item("Surcharge")) = True, 0, drChallanmysql.Item("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(drChallanmysql.Item("EduCess")) = True, 0, drChallanmysql.Item("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(drChallanmysql.Item("Interest")) = True, 0, drChallanmysql.Item("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(drChallanmysql.Item("Fees")) = True, 0, drChallanmysql.Item("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(drChallanmysql.Item("Other")) = True, 0, drChallanmysql.Item("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(drChallanmysql.Item("TotalTaxDeposited")) = True, 0, drChallanmysql.Item("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(drChallanmysql.Item("ModeOfDeposite")) = True, "", drChallanmysql.Item("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(drChallanmysql.Item("BSRCode")) = True, "", drChallanmysql.Item("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(drChallanmysql.Item("ChallanNo")) = True, "", drChallanmysql.Item("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(drChallanmysql.Item("DateOfDeposit")) = True, "", drChallanmysql.Item("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(drChallanmysql.Item("MinorHead")) = True, "", drChallanmysql.Item("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(drChallanmysql.Item("Interest2")) = True, 0, drChallanmysql.Item("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(drChallanmysql.Item("Other2")) = True, 0, drChallanmysql.Item("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(drChallanmysql.Item("ChequeNo")) = True, "", drChallanmysql.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(drChallanmysql.Item("MajorHead")) = True, "", drChallanmysql.Item("MajorHead"))

                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(drChallanmysql.Item("PendingBalance")) = True, 0, drChallanmysql.Item("PendingBalance"))


                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(drChallanmysql.Item("LastTotalTaxDeposited")) = True, 0, drChallanmysql.Item("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(drChallanmysql.Item("LastBSRCode")) = True, "", drChallanmysql.Item("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(drChallanmysql.Item("LastChallanNo")) = True, "", drChallanmysql.Item("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(drChallanmysql.Item("LastDateOfDeposit")) = True, "", drChallanmysql.Item("LastDateOfDeposit"))

                    End If
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(drChallanmysql.Item("ChallanDate")) = True, "", drChallanmysql.Item("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(drChallanmysql.Item("ChequeNo")) = True, "", drChallanmysql.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(drChallanmysql.Item("ChequeDate")) = True, "", drChallanmysql.Item("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(drChallanmysql.Item("DrawanOnBank")) = True, "", drChallanmysql.Item("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(drChallanmysql.Item("ReceivingBank")) = True, "", drChallanmysql.Item("ReceivingBank"))

                    i = i + 1
                Loop
                drChallanmysql.Close()
            End If
        End If

        ' One combo entry is added for each grid row that holds data, numbered from 1. These
        ' entries are row serial numbers, not challan IDs: with 4 challans loaded the list reads
        ' All, NotPrepared, 1, 2, 3, 4. The rows are written without gaps from row 0, so the
        ' numbers match the row order.
        Dim j As Integer
        For j = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            cboChallanID.Items.Add((j + 1).ToString)
        Next
        ' blnFormLoad is True only while index 0 ("All") is selected, so code that reads the flag
        ' during this selection can tell it came from loading. The flag is set back to False
        ' straight after.
        blnFormLoad = True
        cboChallanID.SelectedIndex = 0
        blnFormLoad = False
    End Sub


#End Region

End Class
