' Fills the challan grid sprChallan_Sheet1 and the challan selector cboChallanID for the assessee,
' financial year, quarter, branch and return type shown on the form. For an "Original" return it
' first collects the positive TagedChallanID values from the year-specific salary TDS transaction
' table into a comma list. It then loads those challans into the top rows and appends the
' remaining 24Q challans that are not in that list. For any other return type it loads every
' matching 24Q challan directly. Each load has a SQL Server and a MySQL copy, chosen by
' blnIsMySql, with the same column mapping. Finally one numbered selector item is added per filled
' grid row, and "All" is selected while blnFormLoad is raised.
Imports FarPoint.Win.Spread.CellType
Imports Newtonsoft.Json
Imports RestSharp
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports HtmlAgilityPack
Imports System.Web.UI




Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

#Region "Subprocedure"
    ''' <summary>
    ''' Rebuilds both the selector list and the grid from scratch on every call, so it can be rerun
    ''' whenever a filter combo changes. The running row index i is shared by all the loading loops,
    ''' so the challans from a second query land directly after those of the first.
    ''' </summary>
    Private Sub LoadChallanDetails()
        ' Any runtime error in the body jumps to Err_Renamed, which shows the message and leaves.
        ' Rows already written before the failure stay in the grid.
        On Error GoTo Err_Renamed

        ' The index is cleared before the items so no stale selection survives. "All" and
        ' "NotPrepared" are always the first two items, so the numbered challan items added at the
        ' end start at index 2.
        cboChallanID.SelectedIndex = -1
        cboChallanID.Items.Clear()
        cboChallanID.Items.Add("All")
        cboChallanID.Items.Add("NotPrepared")

        Dim strSql As String
        Dim strSalaryTDSTr As String

        ' The transaction table is per financial year: its name is built from lblFY.Text and
        ' quoted with square brackets for SQL Server or backticks for MySQL. For FY label text ABC
        ' the SQL Server name is [TDS_SalaryTDSTransaction_ABC].
        If blnIsMySql = False Then
            strSalaryTDSTr = "[TDS_SalaryTDSTransaction_" & lblFY.Text & "]"
        Else
            strSalaryTDSTr = "`TDS_SalaryTDSTransaction_" & lblFY.Text & "`"
        End If

        Dim strTableName As String
        ' The challan table name is used unquoted and is the same on both engines. It is filtered
        ' by the FY column rather than split per year.
        strTableName = "TDS_ComputationChallan"

        ' Both calls run ahead of every query below, so whatever table preparation they do is in
        ' place before the challan and transaction tables are read.
        Call CheckTDSComputationChallanTable()
        Call CheckTDSSalaryTDSComputationTable("")

        ' Four query shapes cover the branch and quarter filters: a filter whose combo reads "All"
        ' is left out of the WHERE clause. For example, Branch "North", Quarter "Q1" and return
        ' type "Original" give AssesseeNo = <number> And Quarter = 'Q1' And ReturnType =
        ' 'Original' And Branch = 'North'. AssesseeNo is inserted without quotes, so
        ' lblAssesseeNo.Text must hold numeric text. Only the branch text is passed through
        ' SqlText.
        If cboBranch.Text = "All" Then
            If cboQuarter.Text = "All" Then
                strSql = "Select Distinct TagedChallanID From " & strSalaryTDSTr & " Where AssesseeNo =" & lblAssesseeNo.Text & "   And ReturnType = '" & cboReturnType.Text & "' "
            Else
                strSql = "Select Distinct TagedChallanID From " & strSalaryTDSTr & " Where AssesseeNo =" & lblAssesseeNo.Text & " And  Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
            End If
        Else
            If cboQuarter.Text = "All" Then
                strSql = "Select Distinct TagedChallanID From " & strSalaryTDSTr & " Where AssesseeNo =" & lblAssesseeNo.Text & "   And ReturnType = '" & cboReturnType.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "'"
            Else
                strSql = "Select Distinct TagedChallanID From " & strSalaryTDSTr & " Where AssesseeNo =" & lblAssesseeNo.Text & "  And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "' And Branch ='" & SqlText(cboBranch.Text) & "'"
            End If
        End If

        Dim rsList As SqlClient.SqlDataReader
        Dim rsListMysql As MySqlDataReader
        Dim i As Integer
        ' Collects the tagged challan IDs as a comma-separated list, such as "5,12". The list is
        ' later spliced into IN (...) and NOT IN(...) clauses, so it may only hold values that
        ' read as numbers.
        Dim strTagedChallanID As String = ""

        ' Runs before any reader is opened; every query in this method goes through GetReader or
        ' GetReaderMysql after this point.
        Call CheckDatabaseConnection()
        ' Only the exact text "Original" takes the tagged-then-untagged path. Every other
        ' return-type text, "Revised" included, falls to the final Else branch and skips the
        ' transaction lookup entirely.
        If cboReturnType.Text = "Original" Then
            If blnIsMySql = False Then
                rsList = GetReader(strSql)
                While rsList.Read
                    ' Val turns the tag into a number, so zero, blank or non-numeric tags are
                    ' skipped and only positive IDs join the list. If the reader returns 5, 0 and
                    ' 12, the list becomes "5,12". The first ID is taken as-is and later ones are
                    ' prefixed with a comma, so the list never starts or ends with a separator.
                    If Val(rsList.Item("TagedChallanID")) > 0 Then
                        If strTagedChallanID = "" Then
                            strTagedChallanID = rsList.Item("TagedChallanID").ToString
                        Else
                            strTagedChallanID = strTagedChallanID & "," & rsList.Item("TagedChallanID").ToString
                        End If
                    End If
                End While
                ' The reader must be closed before the next GetReader call opens a new one for the
                ' challan query.
                rsList.Close()
            Else
                rsListMysql = GetReaderMysql(strSql)
                While rsListMysql.Read
                    ' The MySQL copy of the same tag collection. Any change to the filtering must
                    ' be made in both copies.
                    If Val(rsListMysql.Item("TagedChallanID")) > 0 Then
                        If strTagedChallanID = "" Then
                            strTagedChallanID = rsListMysql.Item("TagedChallanID").ToString
                        Else
                            strTagedChallanID = strTagedChallanID & "," & rsListMysql.Item("TagedChallanID").ToString
                        End If
                    End If
                End While
                rsListMysql.Close()
            End If
            ' Dropping RowCount to 0 clears any rows from a previous load. Setting it back to 20
            ' gives a fresh block of blank rows, and i restarts at the top.
            With sprChallan_Sheet1
                .RowCount = 0
            End With
            sprChallan_Sheet1.RowCount = 20
            i = 0
            ' Tagged challans are loaded first so they occupy the top rows of the grid. If no
            ' positive tag was found, this pass is skipped and the grid starts with the untagged
            ' challans.
            If strTagedChallanID <> "" Then
                ' Selects by ID only. The FY, quarter, return-type and branch filters were already
                ' applied when the tags were read from the transaction table.
                strSql = "Select * From " & strTableName & "  Where ChallanID IN (" & strTagedChallanID & ")"
                Dim rsChallan As SqlClient.SqlDataReader
                Dim rsChallanMysql As MySqlDataReader
                If blnIsMySql = False Then
                    rsChallan = GetReader(strSql)
                    While rsChallan.Read
                        ' Keeps at least one spare blank row below the row being written. With 20
                        ' rows, rows 0 to 18 are written without growth; at i = 19 the count rises
                        ' to 21, and at i = 20 it rises to 22.
                        If i >= (sprChallan_Sheet1.RowCount - 1) Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If
                        ' Column 0 holds the match status and decides the row colour from the
                        ' legend labels: "M" takes lblMatch's colour, "P" takes lblPartialMAtch's,
                        ' and both "U" and an empty or NULL status take lblUnmatch's. Any other
                        ' status text leaves the row colour unchanged.
                        sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rsChallan.Item("ChallanMatchStatus")), "", rsChallan.Item("ChallanMatchStatus"))

                        Select Case sprChallan_Sheet1.Cells(i, 0).Text
                            Case "M"
                                sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor

                            Case "P"
                                sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor

                            Case "U"
                                sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor

                            Case ""
                                sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        End Select
                        ' Columns 1 to 3 are text. Columns 4 to 10 are amounts passed through Val,
                        ' so a NULL or non-numeric amount shows as 0.
                        sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rsChallan.Item("ChallanID")), "", rsChallan.Item("ChallanID"))
                        sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rsChallan.Item("UpdationMode")), "", rsChallan.Item("UpdationMode"))
                        sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rsChallan.Item("TDSSection")), "", rsChallan.Item("TDSSection"))
                        sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rsChallan.Item("TDS")), 0, rsChallan.Item("TDS")))
                        sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rsChallan.Item("Surcharge")), 0, rsChallan.Item("Surcharge")))
                        sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rsChallan.Item("EduCess")), 0, rsChallan.Item("EduCess")))
                        sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rsChallan.Item("Interest")), 0, rsChallan.Item("Interest")))
                        sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rsChallan.Item("Fees")), 0, rsChallan.Item("Fees")))
                        sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rsChallan.Item("Other")), 0, rsChallan.Item("Other")))
                        sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rsChallan.Item("TotalTaxDeposited")), 0, rsChallan.Item("TotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rsChallan.Item("ModeOfDeposite")), "", rsChallan.Item("ModeOfDeposite"))
                        sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rsChallan.Item("BSRCode")), "", rsChallan.Item("BSRCode"))
                        sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rsChallan.Item("ChallanNo")), "", rsChallan.Item("ChallanNo"))
                        sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rsChallan.Item("DateOfDeposit")), "", rsChallan.Item("DateOfDeposit"))
                        sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rsChallan.Item("MinorHead")), "", rsChallan.Item("MinorHead"))
                        ' Unlike columns 4 to 10, columns 16 and 17 take the raw database value
                        ' without Val, with 0 used only for NULL.
                        sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rsChallan.Item("Interest2")), 0, rsChallan.Item("Interest2"))
                        sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rsChallan.Item("Other2")), 0, rsChallan.Item("Other2"))
                        sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsChallan.Item("MajorHead")), "", rsChallan.Item("MajorHead"))  'Major Head
                        ' Column 19 is always blanked here; nothing read from the challan row goes
                        ' into it.
                        sprChallan_Sheet1.Cells(i, 19).Text = ""
                        ' PendingBalance goes into the cell's Text, not its Value, with "0" used
                        ' for NULL.
                        sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rsChallan.Item("PendingBalance")), 0, rsChallan.Item("PendingBalance"))

                        ' Columns 21 to 24 carry the previous deposit details and are filled only
                        ' when the return-type text is "Revised"; otherwise they stay as left by
                        ' the reset. Because "Revised" never reaches the Original branch, these
                        ' cells are not filled on this path.
                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rsChallan.Item("LastTotalTaxDeposited")), 0, rsChallan.Item("LastTotalTaxDeposited"))
                            sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rsChallan.Item("LastBSRCode")), "", rsChallan.Item("LastBSRCode"))
                            sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rsChallan.Item("LastChallanNo")), "", rsChallan.Item("LastChallanNo"))
                            sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rsChallan.Item("LastDateOfDeposit")), "", rsChallan.Item("LastDateOfDeposit"))
                        End If
                        ' Columns 25 to 29 hold the challan date, cheque number, cheque date,
                        ' drawee bank and receiving bank, each shown as text with an empty string
                        ' for NULL.
                        sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rsChallan.Item("ChallanDate")), "", rsChallan.Item("ChallanDate"))
                        sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rsChallan.Item("ChequeNo")), "", rsChallan.Item("ChequeNo"))
                        sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rsChallan.Item("ChequeDate")), "", rsChallan.Item("ChequeDate"))
                        sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rsChallan.Item("DrawanOnBank")), "", rsChallan.Item("DrawanOnBank"))
                        sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rsChallan.Item("ReceivingBank")), "", rsChallan.Item("ReceivingBank"))
                        ' i is not reset after this loop, so the untagged pass below continues
                        ' from the next free row.
                        i = i + 1
                    End While
                    rsChallan.Close()
                Else
                    ' MySQL mirror of the tagged-challan loop above. It uses the same column
                    ' indexes, colours and NULL defaults, and the two copies must be kept in step.
                    rsChallanMysql = GetReaderMysql(strSql)
                    While rsChallanMysql.Read
                        ' Same spare-row rule as the SQL Server copy: the sheet grows by one
                        ' whenever i reaches the last existing row.
                        If i >= (sprChallan_Sheet1.RowCount - 1) Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If
                        sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rsChallanMysql.Item("ChallanMatchStatus")), "", rsChallanMysql.Item("ChallanMatchStatus"))

                        Select Case sprChallan_Sheet1.Cells(i, 0).Text
                            Case "M"
                                sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor

                            Case "P"
                                sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor

                            Case "U"
                                sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor

                            Case ""
                                sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        End Select
                        sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rsChallanMysql.Item("ChallanID")), "", rsChallanMysql.Item("ChallanID"))
                        sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rsChallanMysql.Item("UpdationMode")), "", rsChallanMysql.Item("UpdationMode"))
                        sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rsChallanMysql.Item("TDSSection")), "", rsChallanMysql.Item("TDSSection"))
                        ' The amount columns again go through Val, so NULL or text becomes 0.
                        sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("TDS")), 0, rsChallanMysql.Item("TDS")))
                        sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("Surcharge")), 0, rsChallanMysql.Item("Surcharge")))
                        sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("EduCess")), 0, rsChallanMysql.Item("EduCess")))
                        sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("Interest")), 0, rsChallanMysql.Item("Interest")))
                        sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("Fees")), 0, rsChallanMysql.Item("Fees")))
                        sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("Other")), 0, rsChallanMysql.Item("Other")))
                        sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("TotalTaxDeposited")), 0, rsChallanMysql.Item("TotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rsChallanMysql.Item("ModeOfDeposite")), "", rsChallanMysql.Item("ModeOfDeposite"))
                        sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rsChallanMysql.Item("BSRCode")), "", rsChallanMysql.Item("BSRCode"))
                        sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rsChallanMysql.Item("ChallanNo")), "", rsChallanMysql.Item("ChallanNo"))
                        sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rsChallanMysql.Item("DateOfDeposit")), "", rsChallanMysql.Item("DateOfDeposit"))
                        sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rsChallanMysql.Item("MinorHead")), "", rsChallanMysql.Item("MinorHead"))
                        sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rsChallanMysql.Item("Interest2")), 0, rsChallanMysql.Item("Interest2"))
                        sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rsChallanMysql.Item("Other2")), 0, rsChallanMysql.Item("Other2"))
                        sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsChallanMysql.Item("MajorHead")), "", rsChallanMysql.Item("MajorHead"))  'Major Head
                        sprChallan_Sheet1.Cells(i, 19).Text = ""
                        sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rsChallanMysql.Item("PendingBalance")), 0, rsChallanMysql.Item("PendingBalance"))

                        ' Filled only when the return-type text is "Revised", as in the SQL Server
                        ' copy.
                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rsChallanMysql.Item("LastTotalTaxDeposited")), 0, rsChallanMysql.Item("LastTotalTaxDeposited"))
                            sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rsChallanMysql.Item("LastBSRCode")), "", rsChallanMysql.Item("LastBSRCode"))
                            sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rsChallanMysql.Item("LastChallanNo")), "", rsChallanMysql.Item("LastChallanNo"))
                            sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rsChallanMysql.Item("LastDateOfDeposit")), "", rsChallanMysql.Item("LastDateOfDeposit"))
                        End If
                        sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rsChallanMysql.Item("ChallanDate")), "", rsChallanMysql.Item("ChallanDate"))
                        sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rsChallanMysql.Item("ChequeNo")), "", rsChallanMysql.Item("ChequeNo"))
                        sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rsChallanMysql.Item("ChequeDate")), "", rsChallanMysql.Item("ChequeDate"))
                        sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rsChallanMysql.Item("DrawanOnBank")), "", rsChallanMysql.Item("DrawanOnBank"))
                        sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rsChallanMysql.Item("ReceivingBank")), "", rsChallanMysql.Item("ReceivingBank"))
                        ' i stays at the next free row for the untagged pass.
                        i = i + 1
                    End While
                    rsChallanMysql.Close()
                End If

            End If
            ' The second pass adds the assessee's 24Q challans for this FY and return type, and
            ' for the selected quarter unless it is "All". When tags exist, NOT IN drops the
            ' challans already shown. For example, tags "5,12" and quarter "Q2" add And Quarter =
            ' 'Q2' … And ChallanID NOT IN(5,12). The branch filter is not applied in this pass.
            If strTagedChallanID <> "" Then
                ' The inline IIf adds the quarter clause only when a specific quarter is chosen,
                ' which matches the explicit If/Else used below when there are no tags.
                strSql = "Select * From " & strTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "'" & IIf(cboQuarter.Text = "All", "", "  And Quarter ='" & cboQuarter.Text & "'") & " And ReturnType ='" & cboReturnType.Text & "' And FormType ='24Q'  And ChallanID NOT IN(" & strTagedChallanID & ")"
            Else
                ' With no tags, there is nothing to exclude, so every matching 24Q challan for the
                ' assessee, FY, return type and optional quarter is listed.
                If cboQuarter.Text = "All" Then
                    strSql = "Select * From " & strTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "' And ReturnType ='" & cboReturnType.Text & "' And FormType ='24Q'"
                Else
                    strSql = "Select * From " & strTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "'  And Quarter ='" & cboQuarter.Text & "' And FormType ='24Q' And ReturnType ='" & cboReturnType.Text & "'"
                End If
            End If

            ' Row writing resumes at i from the tagged pass, or at 0 if that pass was skipped, so
            ' untagged challans always follow the tagged ones.
            If blnIsMySql = False Then
                Dim rsChallan As SqlClient.SqlDataReader
                rsChallan = GetReader(strSql)
                While rsChallan.Read
                    ' Growth check shared with every other loop: one blank row is always kept
                    ' below the last written row.
                    If i >= (sprChallan_Sheet1.RowCount - 1) Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    ' Status colouring follows the same M/P/U/empty rule as the tagged pass.
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rsChallan.Item("ChallanMatchStatus")), "", rsChallan.Item("ChallanMatchStatus"))

                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor

                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor

                        Case "U"
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor

                        Case ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rsChallan.Item("ChallanID")), "", rsChallan.Item("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rsChallan.Item("UpdationMode")), "", rsChallan.Item("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rsChallan.Item("TDSSection")), "", rsChallan.Item("TDSSection"))
                    ' Amount columns 4 to 10 go through Val; NULL or non-numeric values show as 0.
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rsChallan.Item("TDS")), 0, rsChallan.Item("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rsChallan.Item("Surcharge")), 0, rsChallan.Item("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rsChallan.Item("EduCess")), 0, rsChallan.Item("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rsChallan.Item("Interest")), 0, rsChallan.Item("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rsChallan.Item("Fees")), 0, rsChallan.Item("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rsChallan.Item("Other")), 0, rsChallan.Item("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rsChallan.Item("TotalTaxDeposited")), 0, rsChallan.Item("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rsChallan.Item("ModeOfDeposite")), "", rsChallan.Item("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rsChallan.Item("BSRCode")), "", rsChallan.Item("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rsChallan.Item("ChallanNo")), "", rsChallan.Item("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rsChallan.Item("DateOfDeposit")), "", rsChallan.Item("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rsChallan.Item("MinorHead")), "", rsChallan.Item("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rsChallan.Item("Interest2")), 0, rsChallan.Item("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rsChallan.Item("Other2")), 0, rsChallan.Item("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsChallan.Item("MajorHead")), "", rsChallan.Item("MajorHead"))  'Major Head
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rsChallan.Item("PendingBalance")), 0, rsChallan.Item("PendingBalance"))

                    ' Columns 21 to 24 are filled only for the "Revised" return-type text.
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rsChallan.Item("LastTotalTaxDeposited")), 0, rsChallan.Item("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rsChallan.Item("LastBSRCode")), "", rsChallan.Item("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rsChallan.Item("LastChallanNo")), "", rsChallan.Item("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rsChallan.Item("LastDateOfDeposit")), "", rsChallan.Item("LastDateOfDeposit"))
                    End If
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rsChallan.Item("ChallanDate")), "", rsChallan.Item("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rsChallan.Item("ChequeNo")), "", rsChallan.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rsChallan.Item("ChequeDate")), "", rsChallan.Item("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rsChallan.Item("DrawanOnBank")), "", rsChallan.Item("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rsChallan.Item("ReceivingBank")), "", rsChallan.Item("ReceivingBank"))
                    ' The advanced i is what the selector count at the end relies on, through the
                    ' filled rows.
                    i = i + 1
                End While
                rsChallan.Close()
            Else
                Dim rsChallanMysql As MySqlDataReader
                ' MySQL mirror of the untagged pass, with the same mapping and defaults as the SQL
                ' Server copy above.
                rsChallanMysql = GetReaderMysql(strSql)
                While rsChallanMysql.Read
                    If i >= (sprChallan_Sheet1.RowCount - 1) Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rsChallanMysql.Item("ChallanMatchStatus")), "", rsChallanMysql.Item("ChallanMatchStatus"))

                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor

                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor

                        Case "U"
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor

                        Case ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rsChallanMysql.Item("ChallanID")), "", rsChallanMysql.Item("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rsChallanMysql.Item("UpdationMode")), "", rsChallanMysql.Item("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rsChallanMysql.Item("TDSSection")), "", rsChallanMysql.Item("TDSSection"))
                    ' Amount columns pass through Val here as in the other copies.
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("TDS")), 0, rsChallanMysql.Item("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("Surcharge")), 0, rsChallanMysql.Item("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("EduCess")), 0, rsChallanMysql.Item("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("Interest")), 0, rsChallanMysql.Item("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("Fees")), 0, rsChallanMysql.Item("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("Other")), 0, rsChallanMysql.Item("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("TotalTaxDeposited")), 0, rsChallanMysql.Item("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rsChallanMysql.Item("ModeOfDeposite")), "", rsChallanMysql.Item("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rsChallanMysql.Item("BSRCode")), "", rsChallanMysql.Item("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rsChallanMysql.Item("ChallanNo")), "", rsChallanMysql.Item("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rsChallanMysql.Item("DateOfDeposit")), "", rsChallanMysql.Item("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rsChallanMysql.Item("MinorHead")), "", rsChallanMysql.Item("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rsChallanMysql.Item("Interest2")), 0, rsChallanMysql.Item("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rsChallanMysql.Item("Other2")), 0, rsChallanMysql.Item("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsChallanMysql.Item("MajorHead")), "", rsChallanMysql.Item("MajorHead"))  'Major Head
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rsChallanMysql.Item("PendingBalance")), 0, rsChallanMysql.Item("PendingBalance"))

                    ' Filled only for the "Revised" return-type text.
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rsChallanMysql.Item("LastTotalTaxDeposited")), 0, rsChallanMysql.Item("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rsChallanMysql.Item("LastBSRCode")), "", rsChallanMysql.Item("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rsChallanMysql.Item("LastChallanNo")), "", rsChallanMysql.Item("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rsChallanMysql.Item("LastDateOfDeposit")), "", rsChallanMysql.Item("LastDateOfDeposit"))
                    End If
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rsChallanMysql.Item("ChallanDate")), "", rsChallanMysql.Item("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rsChallanMysql.Item("ChequeNo")), "", rsChallanMysql.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rsChallanMysql.Item("ChequeDate")), "", rsChallanMysql.Item("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rsChallanMysql.Item("DrawanOnBank")), "", rsChallanMysql.Item("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rsChallanMysql.Item("ReceivingBank")), "", rsChallanMysql.Item("ReceivingBank"))
                    ' Row index advanced once per challan row read.
                    i = i + 1
                End While
                rsChallanMysql.Close()
            End If
        Else
            'now select suplimentary return data
            If cboQuarter.Text = "All" Then
                ' Path for every return type other than "Original": all 24Q challans for the
                ' assessee, FY and return type, plus the quarter unless it is "All". There is no
                ' tag lookup and no branch filter here.
                strSql = "Select * From " & strTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "' And ReturnType ='" & cboReturnType.Text & "' And FormType='24Q' "
            Else
                strSql = "Select * From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "' And Quarter ='" & cboQuarter.Text & "'And ReturnType ='" & cboReturnType.Text & "' And FormType='24Q'"
            End If

            ' The grid is reset the same way as in the Original path: clear to 0 rows, refill with
            ' 20 blank rows and restart i at 0.
            sprChallan_Sheet1.RowCount = 0
            sprChallan_Sheet1.RowCount = 20
            i = 0
            If blnIsMySql = False Then
                Dim rsChallan As SqlClient.SqlDataReader
                rsChallan = GetReader(strSql)
                ' Single SQL Server pass; row growth and status colouring follow the same rules as
                ' the other loops.
                While rsChallan.Read
                    If i >= (sprChallan_Sheet1.RowCount - 1) Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rsChallan.Item("ChallanMatchStatus")), "", rsChallan.Item("ChallanMatchStatus"))

                    ' "M", "P", "U" and an empty status pick the legend colours; any other status
                    ' keeps the current row colour.
                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor

                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor

                        Case "U"
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor

                        Case ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rsChallan.Item("ChallanID")), "", rsChallan.Item("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rsChallan.Item("UpdationMode")), "", rsChallan.Item("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rsChallan.Item("TDSSection")), "", rsChallan.Item("TDSSection"))
                    ' Amount columns 4 to 10 are converted with Val, so NULL or text shows as 0.
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rsChallan.Item("TDS")), 0, rsChallan.Item("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rsChallan.Item("Surcharge")), 0, rsChallan.Item("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rsChallan.Item("EduCess")), 0, rsChallan.Item("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rsChallan.Item("Interest")), 0, rsChallan.Item("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rsChallan.Item("Fees")), 0, rsChallan.Item("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rsChallan.Item("Other")), 0, rsChallan.Item("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rsChallan.Item("TotalTaxDeposited")), 0, rsChallan.Item("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rsChallan.Item("ModeOfDeposite")), "", rsChallan.Item("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rsChallan.Item("BSRCode")), "", rsChallan.Item("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rsChallan.Item("ChallanNo")), "", rsChallan.Item("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rsChallan.Item("DateOfDeposit")), "", rsChallan.Item("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rsChallan.Item("MinorHead")), "", rsChallan.Item("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rsChallan.Item("Interest2")), 0, rsChallan.Item("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rsChallan.Item("Other2")), 0, rsChallan.Item("Other2"))
                    ' Column 18 is written twice in a row. The later write leaves MajorHead in the
                    ' cell, and ChequeNo still appears in column 26 below.
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsChallan.Item("ChequeNo")), "", rsChallan.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsChallan.Item("MajorHead")), "", rsChallan.Item("MajorHead"))  'Major Head
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rsChallan.Item("PendingBalance")), 0, rsChallan.Item("PendingBalance"))

                    ' On this path "Revised" can occur, so columns 21 to 24 get the previous
                    ' total, BSR code, challan number and deposit date.
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rsChallan.Item("LastTotalTaxDeposited")), 0, rsChallan.Item("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rsChallan.Item("LastBSRCode")), "", rsChallan.Item("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rsChallan.Item("LastChallanNo")), "", rsChallan.Item("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rsChallan.Item("LastDateOfDeposit")), "", rsChallan.Item("LastDateOfDeposit"))
                    End If
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rsChallan.Item("ChallanDate")), "", rsChallan.Item("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rsChallan.Item("ChequeNo")), "", rsChallan.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rsChallan.Item("ChequeDate")), "", rsChallan.Item("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rsChallan.Item("DrawanOnBank")), "", rsChallan.Item("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rsChallan.Item("ReceivingBank")), "", rsChallan.Item("ReceivingBank"))
                    ' One grid row per challan returned by the query.
                    i = i + 1
                End While
                rsChallan.Close()
            Else
                Dim rsChallanMysql As MySqlDataReader
                ' MySQL mirror of this branch; keep its column mapping identical to the SQL Server
                ' copy.
                rsChallanMysql = GetReaderMysql(strSql)
                While rsChallanMysql.Read
                    If i >= (sprChallan_Sheet1.RowCount - 1) Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rsChallanMysql.Item("ChallanMatchStatus")), "", rsChallanMysql.Item("ChallanMatchStatus"))

                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor

                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor

                        Case "U"
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor

                        Case ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rsChallanMysql.Item("ChallanID")), "", rsChallanMysql.Item("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rsChallanMysql.Item("UpdationMode")), "", rsChallanMysql.Item("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rsChallanMysql.Item("TDSSection")), "", rsChallanMysql.Item("TDSSection"))
                    ' Val conversion for the amount columns, as in every other copy.
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("TDS")), 0, rsChallanMysql.Item("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("Surcharge")), 0, rsChallanMysql.Item("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("EduCess")), 0, rsChallanMysql.Item("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("Interest")), 0, rsChallanMysql.Item("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("Fees")), 0, rsChallanMysql.Item("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("Other")), 0, rsChallanMysql.Item("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rsChallanMysql.Item("TotalTaxDeposited")), 0, rsChallanMysql.Item("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rsChallanMysql.Item("ModeOfDeposite")), "", rsChallanMysql.Item("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rsChallanMysql.Item("BSRCode")), "", rsChallanMysql.Item("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rsChallanMysql.Item("ChallanNo")), "", rsChallanMysql.Item("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rsChallanMysql.Item("DateOfDeposit")), "", rsChallanMysql.Item("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rsChallanMysql.Item("MinorHead")), "", rsChallanMysql.Item("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rsChallanMysql.Item("Interest2")), 0, rsChallanMysql.Item("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rsChallanMysql.Item("Other2")), 0, rsChallanMysql.Item("Other2"))
                    ' As in the SQL Server copy, the MajorHead write that follows decides what
                    ' column 18 finally holds.
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsChallanMysql.Item("ChequeNo")), "", rsChallanMysql.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rsChallanMysql.Item("MajorHead")), "", rsChallanMysql.Item("MajorHead"))  'Major Head
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rsChallanMysql.Item("PendingBalance")), 0, rsChallanMysql.Item("PendingBalance"))

                    ' Last-deposit columns filled only for the "Revised" return-type text.
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rsChallanMysql.Item("LastTotalTaxDeposited")), 0, rsChallanMysql.Item("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rsChallanMysql.Item("LastBSRCode")), "", rsChallanMysql.Item("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rsChallanMysql.Item("LastChallanNo")), "", rsChallanMysql.Item("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rsChallanMysql.Item("LastDateOfDeposit")), "", rsChallanMysql.Item("LastDateOfDeposit"))

                    End If
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rsChallanMysql.Item("ChallanDate")), "", rsChallanMysql.Item("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rsChallanMysql.Item("ChequeNo")), "", rsChallanMysql.Item("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rsChallanMysql.Item("ChequeDate")), "", rsChallanMysql.Item("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rsChallanMysql.Item("DrawanOnBank")), "", rsChallanMysql.Item("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rsChallanMysql.Item("ReceivingBank")), "", rsChallanMysql.Item("ReceivingBank"))
                    ' Row index advanced for each challan read.
                    i = i + 1
                End While
                rsChallanMysql.Close()
            End If
        End If

        ' Adds one numbered item per grid row up to the last row holding data, so the blank spare
        ' rows add no items. With three challans loaded the list reads All, NotPrepared, 1, 2, 3,
        ' and item k sits at combo index k + 1, which shows grid row k - 1.
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            cboChallanID.Items.Add((i + 1).ToString)
        Next


        ' Setting SelectedIndex raises the combo's change event at once. Any handler that reads
        ' blnFormLoad during that event sees True, and the flag is lowered straight afterwards.
        ' Index 0 selects "All".
        blnFormLoad = True
        cboChallanID.SelectedIndex = 0
        blnFormLoad = False

' Normal exit point; it also serves as the Resume target of the error handler.
Exit_Err_Renamed:
        Exit Sub

' Reports the failing method name and Err.Description. Resume then clears the error and leaves
' through the normal exit, so the caller never sees an exception.
Err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : LoadChallanDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub

#End Region

End Class
