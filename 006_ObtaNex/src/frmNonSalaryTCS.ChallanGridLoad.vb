' Fills the challan grid on this form and rebuilds the challan picker from the return type,
' quarter, branch and financial year chosen on screen. For an Original return it first gathers the
' challan IDs tagged on the year's TCS transaction rows, shows those challans, and then adds any
' other 27EQ challans of the same assessee below them. For any other return type it lists every
' 27EQ challan of the assessee that fits the year, quarter and return type. Every query runs on
' either SQL Server or MySQL, chosen by blnIsMySql. Each branch copies record fields into fixed
' grid columns and colours rows from the legend labels.
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Parsing
Imports HtmlAgilityPack
Imports System.Web
Imports System.IO                               'System.IO contains stream reader
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports System.Security.Cryptography
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Text.Encoding
Imports System.Math
Imports WebDriver
Imports RestSharp
Imports Newtonsoft.Json
Imports MySql.Data.MySqlClient
Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds sprChallan_Sheet1 and cboChallanID from the current filter controls. It reads
    ''' lblFY, lblAssesseeNo, cboReturnType, cboQuarter and cboBranch, so those must be set before
    ''' it is called. Both grid and combo are cleared first, so calling it again replaces the
    ''' earlier content and does not add to it.
    ''' </summary>
    Private Sub LoadChallanDetails()
        ' Any runtime error in any step jumps to err_Handler, which shows a message and leaves the
        ' method. The grid keeps whatever rows were written before the failure.
        On Error GoTo err_Handler

        ' strTransTable is quoted for the active engine. strChallanTableName is one table shared
        ' by all years, so each challan query narrows by FY, or by an explicit ID list.
        Dim strQuery, strTransTable, strChallanTableName As String
        Dim i As Integer
        ' Comma-separated list of tagged challan IDs, built only on the Original path. While it is
        ' empty, the IN and NOT IN queries are skipped.
        Dim strChallanIDs As String = ""
        ' The selection is cleared before the items are removed. The two fixed entries below
        ' always take indexes 0 and 1, ahead of the row numbers added at the end.
        cboChallanID.SelectedIndex = -1
        cboChallanID.Items.Clear()
        cboChallanID.Items.Add("All")
        cboChallanID.Items.Add("NotPrepared")
        ' The transaction table name carries the financial year as a suffix. Brackets quote it for
        ' SQL Server and backticks for MySQL, because the suffix can contain characters such as
        ' '-' that an unquoted identifier does not allow.
        If blnIsMySql = False Then
            strTransTable = "[TDS_NonSalaryTCSTransaction_" & lblFY.Text & "]"
        Else    'if it is mysql
            strTransTable = "`TDS_NonSalaryTCSTransaction_" & lblFY.Text & "`"
        End If
        ' Challan rows are not split by year into separate tables. The FY column in the WHERE
        ' clauses keeps one year's challans apart from another's.
        strChallanTableName = "TDS_ComputationChallan"
        ' Both table checks run before any query is built against those tables. The transaction
        ' check gets an empty string argument.
        CheckTDSComputationChallanTable()
        CheckTDSNonSalaryTCSTransactionTable("")
        ' An empty branch is treated the same as "All", so no Branch condition is added. Only a
        ' named branch narrows the transaction rows.
        If cboBranch.Text = "All" Or cboBranch.Text = "" Then
            If cboQuarter.Text = "All" Then
                ' Collects each distinct challan ID tagged on this assessee's transactions for the
                ' chosen return type, across all quarters. AssesseeNo is inserted as a bare
                ' number, so lblAssesseeNo must hold a numeric value.
                strQuery = "Select Distinct TagedChallanID From " & strTransTable & " Where AssesseeNo =" & lblAssesseeNo.Text & "" _
               & "   And ReturnType = '" & cboReturnType.Text & "' "
            Else
                ' Same collection as above, narrowed to one quarter. The quarter text is compared
                ' as a string, exactly as shown in cboQuarter.
                strQuery = "Select Distinct TagedChallanID From " & strTransTable & " Where AssesseeNo =" & lblAssesseeNo.Text & "" _
               & " And  Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
            End If
        Else
            If cboQuarter.Text = "All" Then
                ' All quarters for a single branch. The branch text has each single quote doubled,
                ' so a name such as O'Neil Road still ends up inside one SQL string literal.
                strQuery = "Select Distinct TagedChallanID From " & strTransTable & " Where AssesseeNo =" & lblAssesseeNo.Text & "" _
               & "   And ReturnType = '" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text.Replace("'", "''") & "'"
            Else
                ' Both quarter and branch narrow the tagged IDs. This is the tightest of the four
                ' filter combinations.
                strQuery = "Select Distinct TagedChallanID From " & strTransTable & " Where AssesseeNo =" & lblAssesseeNo.Text & "" _
               & "  And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text.Replace("'", "''") & "'"
            End If
        End If
        ' The connection is checked once, here, before the first reader is opened. Later readers
        ' in this method rely on that same check.
        DataGateway.CheckDatabaseConnection()
        ' Only an Original return goes through the tagged-ID step. Every other return type skips
        ' to the plain challan listing in the Else branch.
        If cboReturnType.Text = "Original" Then
            If blnIsMySql = False Then
                ' The SQL Server reader is opened on the query built above. It is closed once the
                ' ID list has been collected.
                Dim rsTemp As SqlDataReader = GetReader(strQuery)
                While rsTemp.Read
                    ' Val turns the ID into a number so that untagged rows can be dropped. For
                    ' example, tagged values 5, 0 and 12 give the list "5,12". Zero, or any text
                    ' that does not start with a number, is skipped.
                    If Val(rsTemp.Item("TagedChallanID")) > 0 Then
                        If strChallanIDs = "" Then
                            ' The first accepted ID starts the list without a leading comma. This
                            ' keeps the later IN (...) clause well formed.
                            strChallanIDs = rsTemp.Item("TagedChallanID").ToString
                        Else
                            strChallanIDs = strChallanIDs & "," & rsTemp.Item("TagedChallanID").ToString
                        End If
                    End If
                End While
                ' The reader is closed before the next query opens a new one on the connection.
                rsTemp.Close()
            Else   'if it is mysql
                ' MySQL version of the same ID collection. It keeps the same Val > 0 rule, so both
                ' engines build identical lists.
                Dim rsTemp As MySqlDataReader = GetReaderMysql(strQuery)
                While rsTemp.Read
                    If Val(rsTemp.Item("TagedChallanID")) > 0 Then
                        If strChallanIDs = "" Then
                            strChallanIDs = rsTemp("TagedChallanID").ToString
                        Else
                            strChallanIDs = strChallanIDs & "," & rsTemp("TagedChallanID").ToString
                        End If
                    End If
                End While
                rsTemp.Close()
            End If

            ' RowCount is set to 0 and then to 20. This drops every earlier row and its colour,
            ' and starts again from 20 blank rows.
            sprChallan_Sheet1.RowCount = 0
            sprChallan_Sheet1.RowCount = 20
            i = 0
            ' If no transaction carries a tagged ID, the IN query is skipped. The grid is then
            ' filled only by the 27EQ query that follows.
            If strChallanIDs <> "" Then
                ' This query picks challans by ID alone, with no FY, quarter or form type
                ' condition. Any challan tagged on a transaction is shown here, whatever those
                ' columns hold.
                strQuery = "Select * From " & strChallanTableName & "  Where ChallanID IN " _
                & "(" & strChallanIDs & ")"
                ' Every row-filling loop in this method is written twice, once for each engine. A
                ' change to the column layout has to be made in all eight copies.
                If blnIsMySql = False Then
                    Dim rsTemp As SqlDataReader = GetReader(strQuery)
                    While rsTemp.Read()
                        ' The sheet grows by one row whenever the row being filled reaches the
                        ' last one. This keeps at least one empty row below the data. For example,
                        ' at i = 19 with 20 rows, RowCount becomes 21.
                        If i >= sprChallan_Sheet1.RowCount - 1 Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If
                        ' Column 0 holds the match status, and a NULL status becomes an empty
                        ' string. The Select Case below reads this cell back to choose the row
                        ' colour.
                        sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rsTemp.Item("ChallanMatchStatus")) = True, "", rsTemp.Item("ChallanMatchStatus"))
                        ' Row colours are copied from the legend labels on the form, so changing
                        ' those labels changes the grid as well. A status other than M, P, U or
                        ' empty leaves the row colour unchanged.
                        Select Case sprChallan_Sheet1.Cells(i, 0).Text
                            Case "M"
                                sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                            Case "P"
                                sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                            ' A NULL status, stored as an empty string, gets the same colour as
                            ' "U" (unmatched).
                            Case "U", ""
                                sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        End Select
                        ' Column 1 holds ChallanID. Its sheet row number, counting from 1, is what
                        ' cboChallanID later lists.
                        sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rsTemp.Item("ChallanID")) = True, "", rsTemp.Item("ChallanID"))
                        sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rsTemp.Item("UpdationMode")) = True, "", rsTemp.Item("UpdationMode"))
                        sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rsTemp.Item("TDSSection")) = True, "", rsTemp.Item("TDSSection"))
                        ' Columns 4 to 10 pass through Val, so a NULL amount shows as 0 and the
                        ' cell holds a number rather than text.
                        sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rsTemp.Item("TDS")) = True, 0, rsTemp.Item("TDS")))
                        sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rsTemp.Item("Surcharge")) = True, 0, rsTemp.Item("Surcharge")))
                        sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rsTemp.Item("EduCess")) = True, 0, rsTemp.Item("EduCess")))
                        sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rsTemp.Item("Interest")) = True, 0, rsTemp.Item("Interest")))
                        sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rsTemp.Item("Fees")) = True, 0, rsTemp.Item("Fees")))
                        sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rsTemp.Item("Other")) = True, 0, rsTemp.Item("Other")))
                        sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rsTemp.Item("TotalTaxDeposited")) = True, 0, rsTemp.Item("TotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rsTemp.Item("ModeOfDeposite")) = True, "", rsTemp.Item("ModeOfDeposite"))
                        sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rsTemp.Item("BSRCode")) = True, "", rsTemp.Item("BSRCode"))
                        sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rsTemp.Item("ChallanNo")) = True, "", rsTemp.Item("ChallanNo"))
                        sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rsTemp.Item("DateOfDeposit")) = True, "", rsTemp.Item("DateOfDeposit"))
                        sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rsTemp.Item("MinorHead")) = True, "", rsTemp.Item("MinorHead"))
                        ' Interest2 and Other2 are stored without Val. A non-null value keeps the
                        ' type the reader returns, and only NULL turns into 0.
                        sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rsTemp.Item("Interest2")) = True, 0, rsTemp.Item("Interest2"))
                        sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rsTemp.Item("Other2")) = True, 0, rsTemp.Item("Other2"))
                        sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsTemp.Item("MajorHead")) = True, "", rsTemp.Item("MajorHead"))
                        ' Column 19 is always blanked and never filled from the record.
                        sprChallan_Sheet1.Cells(i, 19).Text = ""
                        ' PendingBalance is written as cell text. A NULL becomes the text "0", not
                        ' an empty cell.
                        sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rsTemp.Item("PendingBalance")) = True, 0, rsTemp.Item("PendingBalance"))
                        ' Inside the Original branch the return type is "Original", so this test
                        ' never passes here and columns 21 to 24 stay empty. It only takes effect
                        ' in the non-Original loops further down.
                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rsTemp.Item("LastTotalTaxDeposited")) = True, 0, rsTemp.Item("LastTotalTaxDeposited"))
                            sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rsTemp.Item("LastBSRCode")) = True, "", rsTemp.Item("LastBSRCode"))
                            sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rsTemp.Item("LastChallanNo")) = True, "", rsTemp.Item("LastChallanNo"))
                            sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rsTemp.Item("LastDateOfDeposit")) = True, "", rsTemp.Item("LastDateOfDeposit"))
                        End If
                        ' Columns 25 to 29 hold the challan and cheque details as text, with NULL
                        ' shown as an empty string.
                        sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rsTemp.Item("ChallanDate")) = True, "", rsTemp.Item("ChallanDate"))
                        sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rsTemp.Item("ChequeNo")) = True, "", rsTemp.Item("ChequeNo"))
                        sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rsTemp.Item("ChequeDate")) = True, "", rsTemp.Item("ChequeDate"))
                        sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rsTemp.Item("DrawanOnBank")) = True, "", rsTemp.Item("DrawanOnBank"))
                        sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rsTemp.Item("ReceivingBank")) = True, "", rsTemp.Item("ReceivingBank"))
                        i = i + 1
                    End While
                    ' The sheet keeps its rows after the reader closes. i is not reset, so the
                    ' next query appends below the tagged challans.
                    rsTemp.Close()
                Else 'if it is mySql
                    ' MySQL copy of the tagged-challan loop, with the same columns and colour
                    ' rules as the SQL Server loop above.
                    Dim rsTemp As MySqlDataReader = GetReaderMysql(strQuery)
                    While rsTemp.Read()
                        ' The same grow-by-one rule as the SQL Server loop, so both engines leave
                        ' the same spare row at the bottom.
                        If i >= sprChallan_Sheet1.RowCount - 1 Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If
                        ' The status cell is written first because the colour choice below reads
                        ' it back from the grid.
                        sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rsTemp.Item("ChallanMatchStatus")) = True, "", rsTemp.Item("ChallanMatchStatus"))
                        Select Case sprChallan_Sheet1.Cells(i, 0).Text
                            Case "M"
                                sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                            Case "P"
                                sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                            Case "U", ""
                                sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        End Select
                        sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rsTemp.Item("ChallanID")) = True, "", rsTemp.Item("ChallanID"))
                        sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rsTemp.Item("UpdationMode")) = True, "", rsTemp.Item("UpdationMode"))
                        sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rsTemp.Item("TDSSection")) = True, "", rsTemp.Item("TDSSection"))
                        sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rsTemp.Item("TDS")) = True, 0, rsTemp.Item("TDS")))
                        sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rsTemp.Item("Surcharge")) = True, 0, rsTemp.Item("Surcharge")))
                        sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rsTemp.Item("EduCess")) = True, 0, rsTemp.Item("EduCess")))
                        sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rsTemp.Item("Interest")) = True, 0, rsTemp.Item("Interest")))
                        sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rsTemp.Item("Fees")) = True, 0, rsTemp.Item("Fees")))
                        sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rsTemp.Item("Other")) = True, 0, rsTemp.Item("Other")))
                        sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rsTemp.Item("TotalTaxDeposited")) = True, 0, rsTemp.Item("TotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rsTemp.Item("ModeOfDeposite")) = True, "", rsTemp.Item("ModeOfDeposite"))
                        sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rsTemp.Item("BSRCode")) = True, "", rsTemp.Item("BSRCode"))
                        sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rsTemp.Item("ChallanNo")) = True, "", rsTemp.Item("ChallanNo"))
                        sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rsTemp.Item("DateOfDeposit")) = True, "", rsTemp.Item("DateOfDeposit"))
                        sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rsTemp.Item("MinorHead")) = True, "", rsTemp.Item("MinorHead"))
                        sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rsTemp.Item("Interest2")) = True, 0, rsTemp.Item("Interest2"))
                        sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rsTemp.Item("Other2")) = True, 0, rsTemp.Item("Other2"))
                        sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsTemp.Item("MajorHead")) = True, "", rsTemp.Item("MajorHead"))
                        sprChallan_Sheet1.Cells(i, 19).Text = ""
                        sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rsTemp.Item("PendingBalance")) = True, 0, rsTemp.Item("PendingBalance"))
                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rsTemp.Item("LastTotalTaxDeposited")) = True, 0, rsTemp.Item("LastTotalTaxDeposited"))
                            sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rsTemp.Item("LastBSRCode")) = True, "", rsTemp.Item("LastBSRCode"))
                            sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rsTemp.Item("LastChallanNo")) = True, "", rsTemp.Item("LastChallanNo"))
                            sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rsTemp.Item("LastDateOfDeposit")) = True, "", rsTemp.Item("LastDateOfDeposit"))
                        End If
                        sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rsTemp.Item("ChallanDate")) = True, "", rsTemp.Item("ChallanDate"))
                        sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rsTemp.Item("ChequeNo")) = True, "", rsTemp.Item("ChequeNo"))
                        sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rsTemp.Item("ChequeDate")) = True, "", rsTemp.Item("ChequeDate"))
                        sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rsTemp.Item("DrawanOnBank")) = True, "", rsTemp.Item("DrawanOnBank"))
                        sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rsTemp.Item("ReceivingBank")) = True, "", rsTemp.Item("ReceivingBank"))
                        i = i + 1
                    End While
                    rsTemp.Close()
                End If
            End If

            'Checking if any other challan has been added only for BalanceTransfer
            If strChallanIDs <> "" Then
                ' Adds the 27EQ challans of this assessee, year and return type that are not
                ' already tagged. The NOT IN list reuses strChallanIDs, so no challan appears
                ' twice. A quarter condition is added only when a single quarter is chosen.
                strQuery = "Select * From " & strChallanTableName & "  Where AssesseeNo =" & lblAssesseeNo.Text & "" _
                               & " And FY = '" & lblFY.Text & "'" & If(cboQuarter.Text = "All", "", "  And Quarter ='" & cboQuarter.Text & "'") _
                               & " And ReturnType ='" & cboReturnType.Text & "'" _
                               & " And FormType ='27EQ'" _
                               & " And ChallanID NOT IN(" & strChallanIDs & ")"
            Else
                ' With no tagged IDs there is nothing to exclude. All 27EQ challans for the
                ' filters become the full content of the grid.
                If cboQuarter.Text = "All" Then
                    strQuery = "Select * From " & strChallanTableName & "  Where AssesseeNo =" & lblAssesseeNo.Text & "" _
                              & " And FY = '" & lblFY.Text & "'" _
                              & "  And FormType ='27EQ'" _
                              & " And ReturnType ='" & cboReturnType.Text & "'"
                Else
                    ' The single-quarter form of the query above. It has no branch condition,
                    ' because challan rows are filtered only on the transaction side.
                    strQuery = "Select * From " & strChallanTableName & "  Where AssesseeNo =" & lblAssesseeNo.Text & "" _
                               & " And FY = '" & lblFY.Text & "'" _
                               & "  And FormType ='27EQ'" _
                               & " And Quarter ='" & cboQuarter.Text & "' And ReturnType ='" & cboReturnType.Text & "'"
                End If
            End If
            ' This second pass keeps writing from the current i, after the tagged rows. If no IDs
            ' were tagged, i is still 0 and the pass starts at the top.
            If blnIsMySql = False Then
                Dim rsTemp As SqlDataReader = GetReader(strQuery)
                While rsTemp.Read
                    ' Appended rows use the same growth rule, so the spare empty row stays at the
                    ' bottom after both passes.
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    ' Untagged challans are coloured by their own match status, the same way as
                    ' tagged ones, so the two groups are told apart only by their order in the
                    ' grid.
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rsTemp.Item("ChallanMatchStatus")) = True, "", rsTemp.Item("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rsTemp.Item("ChallanID")) = True, "", rsTemp.Item("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rsTemp.Item("UpdationMode")) = True, "", rsTemp.Item("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rsTemp.Item("TDSSection")) = True, "", rsTemp.Item("TDSSection"))
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rsTemp.Item("TDS")) = True, 0, rsTemp.Item("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rsTemp.Item("Surcharge")) = True, 0, rsTemp.Item("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rsTemp.Item("EduCess")) = True, 0, rsTemp.Item("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rsTemp.Item("Interest")) = True, 0, rsTemp.Item("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rsTemp.Item("Fees")) = True, 0, rsTemp.Item("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rsTemp.Item("Other")) = True, 0, rsTemp.Item("Other")))
                    ' TotalTaxDeposited goes to column 10 as a number, like the other amount
                    ' columns from 4 onward.
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rsTemp.Item("TotalTaxDeposited")) = True, 0, rsTemp.Item("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rsTemp.Item("ModeOfDeposite")) = True, "", rsTemp.Item("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rsTemp.Item("BSRCode")) = True, "", rsTemp.Item("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rsTemp.Item("ChallanNo")) = True, "", rsTemp.Item("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rsTemp.Item("DateOfDeposit")) = True, "", rsTemp.Item("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rsTemp.Item("MinorHead")) = True, "", rsTemp.Item("MinorHead"))
                    ' As in the loops above, Interest2 is stored without Val, so its cell type
                    ' follows the database column.
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rsTemp.Item("Interest2")) = True, 0, rsTemp.Item("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rsTemp.Item("Other2")) = True, 0, rsTemp.Item("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsTemp.Item("MajorHead")) = True, "", rsTemp.Item("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    ' PendingBalance again falls back to 0 as text when it is NULL.
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rsTemp.Item("PendingBalance")) = True, 0, rsTemp.Item("PendingBalance"))
                    ' This is still the Original path, so the Revised columns are not written for
                    ' these appended rows either.
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rsTemp.Item("LastTotalTaxDeposited")) = True, 0, rsTemp.Item("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rsTemp.Item("LastBSRCode")) = True, "", rsTemp.Item("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rsTemp.Item("LastChallanNo")) = True, "", rsTemp.Item("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rsTemp.Item("LastDateOfDeposit")) = True, "", rsTemp.Item("LastDateOfDeposit"))
                    End If
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rsTemp.Item("ChallanDate")) = True, "", rsTemp.Item("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rsTemp.Item("ChequeNo")) = True, "", rsTemp.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rsTemp.Item("ChequeDate")) = True, "", rsTemp.Item("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rsTemp.Item("DrawanOnBank")) = True, "", rsTemp.Item("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rsTemp.Item("ReceivingBank")) = True, "", rsTemp.Item("ReceivingBank"))
                    ' i counts every row written across both passes. It is not used after this,
                    ' because the combo is built from NonEmptyRowCount instead.
                    i = i + 1
                End While
                rsTemp.Close()
            Else   'If it is mysql
                ' MySQL copy of the untagged-challan pass, reading the same columns in the same
                ' order.
                Dim rsTemp As MySqlDataReader = GetReaderMysql(strQuery)
                While rsTemp.Read
                    ' The same growth check as in every other loop, so the row count stays one
                    ' ahead of the data.
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    ' The status colouring is the same as in the three loops before it.
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rsTemp.Item("ChallanMatchStatus")) = True, "", rsTemp.Item("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rsTemp.Item("ChallanID")) = True, "", rsTemp.Item("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rsTemp.Item("UpdationMode")) = True, "", rsTemp.Item("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rsTemp.Item("TDSSection")) = True, "", rsTemp.Item("TDSSection"))
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rsTemp.Item("TDS")) = True, 0, rsTemp.Item("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rsTemp.Item("Surcharge")) = True, 0, rsTemp.Item("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rsTemp.Item("EduCess")) = True, 0, rsTemp.Item("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rsTemp.Item("Interest")) = True, 0, rsTemp.Item("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rsTemp.Item("Fees")) = True, 0, rsTemp.Item("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rsTemp.Item("Other")) = True, 0, rsTemp.Item("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rsTemp.Item("TotalTaxDeposited")) = True, 0, rsTemp.Item("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rsTemp.Item("ModeOfDeposite")) = True, "", rsTemp.Item("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rsTemp.Item("BSRCode")) = True, "", rsTemp.Item("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rsTemp.Item("ChallanNo")) = True, "", rsTemp.Item("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rsTemp.Item("DateOfDeposit")) = True, "", rsTemp.Item("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rsTemp.Item("MinorHead")) = True, "", rsTemp.Item("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rsTemp.Item("Interest2")) = True, 0, rsTemp.Item("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rsTemp.Item("Other2")) = True, 0, rsTemp.Item("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsTemp.Item("MajorHead")) = True, "", rsTemp.Item("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    ' A NULL pending balance is written as the text "0", the same as in the SQL
                    ' Server copy.
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rsTemp.Item("PendingBalance")) = True, 0, rsTemp.Item("PendingBalance"))
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rsTemp.Item("LastTotalTaxDeposited")) = True, 0, rsTemp.Item("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rsTemp.Item("LastBSRCode")) = True, "", rsTemp.Item("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rsTemp.Item("LastChallanNo")) = True, "", rsTemp.Item("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rsTemp.Item("LastDateOfDeposit")) = True, "", rsTemp.Item("LastDateOfDeposit"))
                    End If
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rsTemp.Item("ChallanDate")) = True, "", rsTemp.Item("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rsTemp.Item("ChequeNo")) = True, "", rsTemp.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rsTemp.Item("ChequeDate")) = True, "", rsTemp.Item("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rsTemp.Item("DrawanOnBank")) = True, "", rsTemp.Item("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rsTemp.Item("ReceivingBank")) = True, "", rsTemp.Item("ReceivingBank"))
                    ' The row index moves on only after every column of this record has been
                    ' written.
                    i = i + 1
                End While
                ' The reader closes here. After this point both passes of the Original path are
                ' done.
                rsTemp.Close()
            End If

        Else
            ' Any return type other than Original lists challans straight from the challan table.
            ' It does not look at transaction tags or at the branch filter.
            If cboQuarter.Text = "All" Then
                ' All quarters: every 27EQ challan of the assessee for this FY and return type.
                strQuery = "Select * From " & strChallanTableName & "  Where AssesseeNo =" & lblAssesseeNo.Text & "" _
                            & " And FY = '" & lblFY.Text & "'" _
                            & "  And ReturnType ='" & cboReturnType.Text & "' And FormType='27EQ'"
            Else
                ' The same listing limited to the chosen quarter.
                strQuery = "Select * From " & strChallanTableName & "  Where AssesseeNo=" & lblAssesseeNo.Text & "" _
                              & " And FY = '" & lblFY.Text & "'" _
                            & "  And Quarter ='" & cboQuarter.Text & "' And ReturnType ='" & cboReturnType.Text & "' And FormType='27EQ'"
            End If
            ' The grid is reset to 20 blank rows here as well, so nothing from an earlier load is
            ' left behind.
            sprChallan_Sheet1.RowCount = 0
            sprChallan_Sheet1.RowCount = 20
            i = 0
            ' A single pass fills the grid on this path, starting at row 0.
            If blnIsMySql = False Then
                Dim rsTemp As SqlDataReader = GetReader(strQuery)
                While rsTemp.Read
                    ' The row count grows one record ahead of the data, as in the Original path.
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    ' The status cell and the row colour follow the same M, P, U rules as on the
                    ' Original path.
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rsTemp.Item("ChallanMatchStatus")) = True, "", rsTemp.Item("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rsTemp.Item("ChallanID")) = True, "", rsTemp.Item("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rsTemp.Item("UpdationMode")) = True, "", rsTemp.Item("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rsTemp.Item("TDSSection")) = True, "", rsTemp.Item("TDSSection"))
                    ' Amount columns 4 to 10 are converted with Val, and a NULL becomes 0.
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rsTemp.Item("TDS")) = True, 0, rsTemp.Item("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rsTemp.Item("Surcharge")) = True, 0, rsTemp.Item("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rsTemp.Item("EduCess")) = True, 0, rsTemp.Item("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rsTemp.Item("Interest")) = True, 0, rsTemp.Item("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rsTemp.Item("Fees")) = True, 0, rsTemp.Item("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rsTemp.Item("Other")) = True, 0, rsTemp.Item("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rsTemp.Item("TotalTaxDeposited")) = True, 0, rsTemp.Item("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rsTemp.Item("ModeOfDeposite")) = True, "", rsTemp.Item("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rsTemp.Item("BSRCode")) = True, "", rsTemp.Item("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rsTemp.Item("ChallanNo")) = True, "", rsTemp.Item("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rsTemp.Item("DateOfDeposit")) = True, "", rsTemp.Item("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rsTemp.Item("MinorHead")) = True, "", rsTemp.Item("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rsTemp.Item("Interest2")) = True, 0, rsTemp.Item("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rsTemp.Item("Other2")) = True, 0, rsTemp.Item("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsTemp.Item("ChequeNo")) = True, "", rsTemp.Item("ChequeNo"))
                    ' Column 18 is written on both this line and the one before it. The MajorHead
                    ' value written here is the one that stays.
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsTemp.Item("MajorHead")) = True, "", rsTemp.Item("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rsTemp.Item("PendingBalance")) = True, 0, rsTemp.Item("PendingBalance"))
                    ' On this path a Revised return does reach this block, so columns 21 to 24
                    ' show the earlier total, BSR code, challan number and deposit date.
                    If cboReturnType.Text = "Revised" Then
                        ' A NULL LastTotalTaxDeposited becomes the text "0". The other three Last
                        ' fields fall back to an empty string.
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rsTemp.Item("LastTotalTaxDeposited")) = True, 0, rsTemp.Item("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rsTemp.Item("LastBSRCode")) = True, "", rsTemp.Item("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rsTemp.Item("LastChallanNo")) = True, "", rsTemp.Item("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rsTemp.Item("LastDateOfDeposit")) = True, "", rsTemp.Item("LastDateOfDeposit"))
                    End If
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rsTemp.Item("ChallanDate")) = True, "", rsTemp.Item("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rsTemp.Item("ChequeNo")) = True, "", rsTemp.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rsTemp.Item("ChequeDate")) = True, "", rsTemp.Item("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rsTemp.Item("DrawanOnBank")) = True, "", rsTemp.Item("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rsTemp.Item("ReceivingBank")) = True, "", rsTemp.Item("ReceivingBank"))
                    ' The row index moves on once the record is complete.
                    i = i + 1
                End While
                rsTemp.Close()
            Else   'if it is mysql
                ' MySQL copy of the non-Original listing.
                Dim rsTemp As MySqlDataReader = GetReaderMysql(strQuery)
                While rsTemp.Read
                    ' The same growth rule keeps a spare row below the last challan.
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    ' Status text and row colour, as in every other loop.
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rsTemp.Item("ChallanMatchStatus")) = True, "", rsTemp.Item("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rsTemp.Item("ChallanID")) = True, "", rsTemp.Item("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rsTemp.Item("UpdationMode")) = True, "", rsTemp.Item("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rsTemp.Item("TDSSection")) = True, "", rsTemp.Item("TDSSection"))
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rsTemp.Item("TDS")) = True, 0, rsTemp.Item("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rsTemp.Item("Surcharge")) = True, 0, rsTemp.Item("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rsTemp.Item("EduCess")) = True, 0, rsTemp.Item("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rsTemp.Item("Interest")) = True, 0, rsTemp.Item("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rsTemp.Item("Fees")) = True, 0, rsTemp.Item("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rsTemp.Item("Other")) = True, 0, rsTemp.Item("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rsTemp.Item("TotalTaxDeposited")) = True, 0, rsTemp.Item("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rsTemp.Item("ModeOfDeposite")) = True, "", rsTemp.Item("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rsTemp.Item("BSRCode")) = True, "", rsTemp.Item("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rsTemp.Item("ChallanNo")) = True, "", rsTemp.Item("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rsTemp.Item("DateOfDeposit")) = True, "", rsTemp.Item("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rsTemp.Item("MinorHead")) = True, "", rsTemp.Item("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rsTemp.Item("Interest2")) = True, 0, rsTemp.Item("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rsTemp.Item("Other2")) = True, 0, rsTemp.Item("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsTemp.Item("ChequeNo")) = True, "", rsTemp.Item("ChequeNo"))
                    ' As in the SQL Server copy, the MajorHead value is what column 18 ends up
                    ' holding.
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsTemp.Item("MajorHead")) = True, "", rsTemp.Item("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rsTemp.Item("PendingBalance")) = True, 0, rsTemp.Item("PendingBalance"))
                    ' The Revised columns are filled here for MySQL in the same way as for SQL
                    ' Server.
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rsTemp.Item("LastTotalTaxDeposited")) = True, 0, rsTemp.Item("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rsTemp.Item("LastBSRCode")) = True, "", rsTemp.Item("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rsTemp.Item("LastChallanNo")) = True, "", rsTemp.Item("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rsTemp.Item("LastDateOfDeposit")) = True, "", rsTemp.Item("LastDateOfDeposit"))
                    End If
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rsTemp.Item("ChallanDate")) = True, "", rsTemp.Item("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rsTemp.Item("ChequeNo")) = True, "", rsTemp.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rsTemp.Item("ChequeDate")) = True, "", rsTemp.Item("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rsTemp.Item("DrawanOnBank")) = True, "", rsTemp.Item("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rsTemp.Item("ReceivingBank")) = True, "", rsTemp.Item("ReceivingBank"))
                    i = i + 1
                End While
                ' After this reader closes, the grid holds the complete result for whichever path
                ' ran.
                rsTemp.Close()
            End If

        End If
        ' The picker gets one entry for each non-empty grid row, numbered from 1 after "All" and
        ' "NotPrepared". For example, 3 filled rows give the entries 1, 2 and 3 at combo indexes
        ' 2, 3 and 4. The numbers are row positions, not ChallanID values.
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            cboChallanID.Items.Add((i + 1).ToString)
        Next
        ' blnFormLoad is True only while the selection below is set and goes back to False
        ' straight after. Setting SelectedIndex raises the combo's SelectedIndexChanged event
        ' during that window.
        blnFormLoad = True
        ' Index 0 always exists because "All" is added at the start. The picker therefore ends on
        ' "All" after each load.
        cboChallanID.SelectedIndex = 0
        blnFormLoad = False
' Both the normal exit and the error path leave the method through this label.
exit_Sub:
        Exit Sub
err_Handler:
        ' The message names the form and method and adds the runtime error text. It is shown as an
        ' information box, and after it the method simply ends.
        MsgBox("Error at frmNonSalaryTCS : LoadChallanDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state before leaving through exit_Sub, so the next call starts
        ' with no pending error.
        Resume exit_Sub
    End Sub
End Class
