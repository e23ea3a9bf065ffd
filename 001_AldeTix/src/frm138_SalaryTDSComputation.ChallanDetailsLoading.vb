' Fills the challan grid on the salary TDS form and then rebuilds the challan selector from that
' grid, using SQL Server or MySQL readers as blnIsMySql decides. For an Original return it first
' gathers the distinct challan IDs tagged in the tax-year transaction table for the chosen
' assessee, return type, quarter and branch. It lists those challans first, then appends the other
' Form 138 challans of the same assessee, FY, quarter and return type. For other return types it
' lists every matching challan in one pass. Combo and label text placed inside quotes goes through
' EscapeSqlText, and each row's color is copied from the legend label that matches its status.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports Syncfusion.DocIO
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports MySql.Data.MySqlClient
Imports HtmlAgilityPack
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Excel

Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds sprChallan_Sheet1 and cboChallanID from the current filter combos and labels. Every
    ''' grid row uses the same column layout, whichever query or backend produced it. The grid must
    ''' be filled before the combo is refilled, because the combo's numbered entries are counted
    ''' from the grid's non-empty rows.
    ''' </summary>
    Private Sub LoadChallanDetails()
        Dim strSQL As String
        ' Comma-separated list of tagged challan IDs, for example "5,9". It is built only on the
        ' Original path and is pasted into IN and NOT IN clauses.
        Dim strChallanMID As String
        ' The transaction table name carries the tax year as a suffix, so each tax year is read
        ' from its own table.
        Dim strTransTable As String
        Dim strChallanMasterTable As String
        Dim i As Integer

        ' The selection is cleared before the items are removed, so no stale index stays selected
        ' while the list is empty.
        cboChallanID.SelectedIndex = -1
        cboChallanID.Items.Clear()

        ' These two fixed entries always sit at indexes 0 and 1. The numbered challan entries
        ' added at the end therefore start at index 2.
        cboChallanID.Items.Add("All")
        cboChallanID.Items.Add("NotPrepared")

        ' SQL Server quotes the table name with brackets and MySQL uses backticks. The quoting is
        ' needed because the name is built at runtime from strTaxYear.
        If blnIsMySql = False Then
            strTransTable = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
        Else
            strTransTable = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
        End If

        ' This table name needs no quoting on either backend. It is the same on both, unlike the
        ' per-year transaction table.
        strChallanMasterTable = "TDS_ComputationChallan"

        ' Both checks run before any query is built or executed in this method.
        CheckTDSComputationChallanTable()
        CheckTDSSalaryTDSComputationTable("")

        ' There are four variants of the tagged-ID query. Choosing "All" in the branch or quarter
        ' combo leaves that filter out. The assessee number goes into the SQL unquoted as a
        ' numeric literal, so lblAssesseeNo must hold a number.
        If cboBranch.Text = "All" Then
            If cboQuarter.Text = "All" Then
                strSQL = "Select Distinct TagedChallanID From " & strTransTable & " Where AssesseeNo =" & lblAssesseeNo.Text & "   " & _
                                "And ReturnType = '" & EscapeSqlText(cboReturnType.Text) & "' "
            Else
                strSQL = "Select Distinct TagedChallanID From " & strTransTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " " & _
                                "And  Quarter ='" & EscapeSqlText(cboQuarter.Text) & "' And ReturnType = '" & EscapeSqlText(cboReturnType.Text) & "'"
            End If
        Else
            ' The branch filter exists only in this tagged-ID lookup. The later challan-table
            ' queries do not filter by branch.
            If cboQuarter.Text = "All" Then
                strSQL = "Select Distinct TagedChallanID From " & strTransTable & " Where AssesseeNo =" & lblAssesseeNo.Text & "   " & _
                                "And ReturnType = '" & EscapeSqlText(cboReturnType.Text) & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'"
            Else
                strSQL = "Select Distinct TagedChallanID From " & strTransTable & " Where AssesseeNo =" & lblAssesseeNo.Text & "  " & _
                                "And Quarter ='" & EscapeSqlText(cboQuarter.Text) & "' And ReturnType = '" & EscapeSqlText(cboReturnType.Text) & "' And Branch ='" & EscapeSqlText(cboBranch.Text) & "'"
            End If
        End If


        ' The list starts empty. If it is still empty after the loop, the Original path skips the
        ' IN query and loads challans without a NOT IN clause.
        strChallanMID = ""
        ' The connection is checked before any reader is opened by the GetReader or GetReaderMysql
        ' calls below.
        Call CheckDatabaseConnection()

        ' Only Original returns look up tags in the transaction table first. Every other return
        ' type goes straight to the challan table further down.
        If cboReturnType.Text = "Original" Then

            If blnIsMySql = False Then
                ' Each distinct TagedChallanID value is read once.
                Dim rdrChallanMasterIDs As SqlDataReader = GetReader(strSQL)

                While (rdrChallanMasterIDs.Read())
                    ' NULL IDs, zero IDs and IDs whose Val is not positive are dropped. For
                    ' example, the values NULL, 0, 5 and 9 produce "5,9". A non-numeric value
                    ' gives Val 0 and is also skipped.
                    If IsDBNull(rdrChallanMasterIDs("TagedChallanID")) = False Then
                        If Val(rdrChallanMasterIDs("TagedChallanID")) > 0 Then
                            ' The first kept ID goes in without a leading comma, which keeps the
                            ' list valid inside IN (...).
                            If strChallanMID = "" Then
                                strChallanMID = rdrChallanMasterIDs("TagedChallanID").ToString
                            Else
                                strChallanMID = strChallanMID & "," & rdrChallanMasterIDs("TagedChallanID").ToString
                            End If
                        End If
                    End If
                End While
                ' The reader is closed here, before the next query opens a new one.
                rdrChallanMasterIDs.Close()
            Else
                ' The MySQL path repeats the SQL Server loop exactly, so both backends produce the
                ' same ID list.
                Dim rdrChallanMasterIDs As MySqlDataReader = GetReaderMysql(strSQL)

                While (rdrChallanMasterIDs.Read())
                    If IsDBNull(rdrChallanMasterIDs("TagedChallanID")) = False Then
                        If Val(rdrChallanMasterIDs("TagedChallanID")) > 0 Then
                            If strChallanMID = "" Then
                                strChallanMID = rdrChallanMasterIDs("TagedChallanID").ToString
                            Else
                                strChallanMID = strChallanMID & "," & rdrChallanMasterIDs("TagedChallanID").ToString
                            End If
                        End If
                    End If
                End While
                rdrChallanMasterIDs.Close()
            End If

            ' Setting RowCount to 0 throws away the old rows and their colors. Setting it back to
            ' 20 starts the grid with 20 blank rows.
            sprChallan_Sheet1.RowCount = 0
            sprChallan_Sheet1.RowCount = 20

            ' The row index i is shared by this loop and the untagged-challan loop below. Untagged
            ' challans therefore continue right after the last tagged row instead of overwriting
            ' it.
            i = 0
            ' The query runs only when at least one ID was kept, because an empty IN () is not
            ' valid SQL.
            If strChallanMID <> "" Then
                ' This fetches the full challan rows for the tagged IDs. Rows come back in
                ' whatever order the database returns them.
                strSQL = "Select * From " & strChallanMasterTable & "  Where ChallanID IN (" & strChallanMID & ")"
                If blnIsMySql = False Then
                    Dim rdrExists As SqlDataReader = GetReader(strSQL)

                    While (rdrExists.Read())
                        ' The grid grows by one row whenever the write index reaches the last row,
                        ' so a blank row always stays at the bottom. Worked example: with 20 rows
                        ' and i = 19, 19 >= 19, so RowCount becomes 21 before row 19 is filled.
                        If i >= sprChallan_Sheet1.RowCount - 1 Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If

                        ' Column 0 holds the match status. A NULL status becomes an empty string
                        ' and is then colored like "U".
                        sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rdrExists("ChallanMatchStatus")) = True, "", rdrExists("ChallanMatchStatus"))
                        ' M, P and U or blank take the colors of the matching legend labels. Any
                        ' other status code leaves the row's color unchanged.
                        Select Case sprChallan_Sheet1.Cells(i, 0).Text
                            Case "M"
                                sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                            Case "P"
                                sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                            Case "U", ""
                                sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        End Select

                        ' The ID and the text columns show an empty string when the database value
                        ' is NULL.
                        sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rdrExists("ChallanID")) = True, "", rdrExists("ChallanID"))
                        sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rdrExists("UpdationMode")) = True, "", rdrExists("UpdationMode"))
                        sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rdrExists("TDSSection")) = True, "", rdrExists("TDSSection"))
                        ' Columns 4 to 10 hold amounts. NULL becomes 0 and Val turns the value
                        ' into a Double, so these cells hold numbers rather than text.
                        sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rdrExists("TDS")) = True, 0, rdrExists("TDS")))
                        sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rdrExists("Surcharge")) = True, 0, rdrExists("Surcharge")))
                        sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rdrExists("EduCess")) = True, 0, rdrExists("EduCess")))
                        sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rdrExists("Interest")) = True, 0, rdrExists("Interest")))
                        sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rdrExists("Fees")) = True, 0, rdrExists("Fees")))
                        sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rdrExists("Other")) = True, 0, rdrExists("Other")))
                        sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rdrExists("TotalTaxDeposited")) = True, 0, rdrExists("TotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rdrExists("ModeOfDeposite")) = True, "", rdrExists("ModeOfDeposite"))
                        sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rdrExists("BSRCode")) = True, "", rdrExists("BSRCode"))
                        sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rdrExists("ChallanNo")) = True, "", rdrExists("ChallanNo"))
                        sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rdrExists("DateOfDeposit")) = True, "", rdrExists("DateOfDeposit"))
                        sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rdrExists("MinorHead")) = True, "", rdrExists("MinorHead"))
                        ' Interest2 and Other2 default to 0 when NULL. They are stored as
                        ' returned, without passing through Val.
                        sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rdrExists("Interest2")) = True, 0, rdrExists("Interest2"))
                        sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rdrExists("Other2")) = True, 0, rdrExists("Other2"))
                        sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rdrExists("MajorHead")) = True, "", rdrExists("MajorHead"))
                        ' Column 19 is always written blank on every load path.
                        sprChallan_Sheet1.Cells(i, 19).Text = ""
                        ' PendingBalance is written as cell text, not as a numeric value. A NULL
                        ' balance shows as "0".
                        sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rdrExists("PendingBalance")) = True, 0, rdrExists("PendingBalance"))

                        ' The Last* columns 21 to 24 are filled only when the return type is
                        ' Revised. Otherwise they stay blank from the grid reset.
                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rdrExists("LastTotalTaxDeposited")) = True, 0, rdrExists("LastTotalTaxDeposited"))
                            sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rdrExists("LastBSRCode")) = True, "", rdrExists("LastBSRCode"))
                            sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rdrExists("LastChallanNo")) = True, "", rdrExists("LastChallanNo"))
                            sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rdrExists("LastDateOfDeposit")) = True, "", rdrExists("LastDateOfDeposit"))
                        End If

                        ' Columns 25 to 29 hold the challan date and the cheque and bank details,
                        ' with an empty string for NULL.
                        sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rdrExists("ChallanDate")) = True, "", rdrExists("ChallanDate"))
                        sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rdrExists("ChequeNo")) = True, "", rdrExists("ChequeNo"))
                        sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rdrExists("ChequeDate")) = True, "", rdrExists("ChequeDate"))
                        sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rdrExists("DrawanOnBank")) = True, "", rdrExists("DrawanOnBank"))
                        sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rdrExists("ReceivingBank")) = True, "", rdrExists("ReceivingBank"))
                        ' i counts the rows written so far. It ends up as the first free row for
                        ' the untagged-challan loop.
                        i = i + 1
                    End While
                    rdrExists.Close()
                Else
                    ' The MySQL reader fills the same columns in the same order, so the grid looks
                    ' the same on either backend.
                    Dim rdrExists As MySqlDataReader = GetReaderMysql(strSQL)

                    While (rdrExists.Read())
                        ' The MySQL path uses the same growth rule, which keeps one spare blank
                        ' row at the bottom.
                        If i >= sprChallan_Sheet1.RowCount - 1 Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If

                        sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rdrExists("ChallanMatchStatus")) = True, "", rdrExists("ChallanMatchStatus"))
                        Select Case sprChallan_Sheet1.Cells(i, 0).Text
                            Case "M"
                                sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                            Case "P"
                                sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                            Case "U", ""
                                sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        End Select

                        sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rdrExists("ChallanID")) = True, "", rdrExists("ChallanID"))
                        sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rdrExists("UpdationMode")) = True, "", rdrExists("UpdationMode"))
                        sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rdrExists("TDSSection")) = True, "", rdrExists("TDSSection"))
                        sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rdrExists("TDS")) = True, 0, rdrExists("TDS")))
                        sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rdrExists("Surcharge")) = True, 0, rdrExists("Surcharge")))
                        sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rdrExists("EduCess")) = True, 0, rdrExists("EduCess")))
                        sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rdrExists("Interest")) = True, 0, rdrExists("Interest")))
                        sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rdrExists("Fees")) = True, 0, rdrExists("Fees")))
                        sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rdrExists("Other")) = True, 0, rdrExists("Other")))
                        sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rdrExists("TotalTaxDeposited")) = True, 0, rdrExists("TotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rdrExists("ModeOfDeposite")) = True, "", rdrExists("ModeOfDeposite"))
                        sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rdrExists("BSRCode")) = True, "", rdrExists("BSRCode"))
                        sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rdrExists("ChallanNo")) = True, "", rdrExists("ChallanNo"))
                        sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rdrExists("DateOfDeposit")) = True, "", rdrExists("DateOfDeposit"))
                        sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rdrExists("MinorHead")) = True, "", rdrExists("MinorHead"))
                        sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rdrExists("Interest2")) = True, 0, rdrExists("Interest2"))
                        sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rdrExists("Other2")) = True, 0, rdrExists("Other2"))
                        sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rdrExists("MajorHead")) = True, "", rdrExists("MajorHead"))
                        sprChallan_Sheet1.Cells(i, 19).Text = ""
                        sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rdrExists("PendingBalance")) = True, 0, rdrExists("PendingBalance"))

                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rdrExists("LastTotalTaxDeposited")) = True, 0, rdrExists("LastTotalTaxDeposited"))
                            sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rdrExists("LastBSRCode")) = True, "", rdrExists("LastBSRCode"))
                            sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rdrExists("LastChallanNo")) = True, "", rdrExists("LastChallanNo"))
                            sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rdrExists("LastDateOfDeposit")) = True, "", rdrExists("LastDateOfDeposit"))
                        End If

                        sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rdrExists("ChallanDate")) = True, "", rdrExists("ChallanDate"))
                        sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rdrExists("ChequeNo")) = True, "", rdrExists("ChequeNo"))
                        sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rdrExists("ChequeDate")) = True, "", rdrExists("ChequeDate"))
                        sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rdrExists("DrawanOnBank")) = True, "", rdrExists("DrawanOnBank"))
                        sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rdrExists("ReceivingBank")) = True, "", rdrExists("ReceivingBank"))
                        i = i + 1
                    End While
                    rdrExists.Close()
                End If
            End If
            ' This loads the remaining Form 138 challans of the same assessee, FY, quarter and
            ' return type, leaving out the IDs already shown. With the list "5,9", it matches
            ' every other challan except IDs 5 and 9. An empty quarter clause results when the
            ' quarter is "All".
            If strChallanMID <> "" Then
                strSQL = "Select * From " & strChallanMasterTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & EscapeSqlText(lblFY.Text) & "' " & _
                                IIf(cboQuarter.Text = "All", "", " And Quarter ='" & EscapeSqlText(cboQuarter.Text) & "'") & " And ReturnType ='" & EscapeSqlText(cboReturnType.Text) & "' And FormType ='138' " & _
                                " And ChallanID NOT IN(" & strChallanMID & ")"
            Else
                 ' When nothing was tagged, every matching Form 138 challan is loaded. Choosing
                 ' "All" for the quarter again removes the quarter filter.
                 If cboQuarter.Text = "All" Then
                    strSQL = "Select * From " & strChallanMasterTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & EscapeSqlText(lblFY.Text) & "'" & _
                                      " And ReturnType ='" & EscapeSqlText(cboReturnType.Text) & "' And FormType ='138'"
                Else
                    strSQL = "Select * From " & strChallanMasterTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & EscapeSqlText(lblFY.Text) & "' " & _
                                      " And Quarter ='" & EscapeSqlText(cboQuarter.Text) & "' And FormType ='138' And ReturnType ='" & EscapeSqlText(cboReturnType.Text) & "'"
                End If
            End If

            ' These rows are appended starting at the current i. When tagged challans were found,
            ' they stay at the top of the grid.
            If blnIsMySql = False Then
                Dim rdrExists As SqlDataReader = GetReader(strSQL)

                While (rdrExists.Read())
                    ' The grid keeps growing from wherever the tagged-challan loop stopped.
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If

                    ' The status, color and column mapping match the tagged-challan loop, so both
                    ' groups of rows look alike.
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rdrExists("ChallanMatchStatus")) = True, "", rdrExists("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select

                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rdrExists("ChallanID")) = True, "", rdrExists("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rdrExists("UpdationMode")) = True, "", rdrExists("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rdrExists("TDSSection")) = True, "", rdrExists("TDSSection"))
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rdrExists("TDS")) = True, 0, rdrExists("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rdrExists("Surcharge")) = True, 0, rdrExists("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rdrExists("EduCess")) = True, 0, rdrExists("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rdrExists("Interest")) = True, 0, rdrExists("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rdrExists("Fees")) = True, 0, rdrExists("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rdrExists("Other")) = True, 0, rdrExists("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rdrExists("TotalTaxDeposited")) = True, 0, rdrExists("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rdrExists("ModeOfDeposite")) = True, "", rdrExists("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rdrExists("BSRCode")) = True, "", rdrExists("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rdrExists("ChallanNo")) = True, "", rdrExists("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rdrExists("DateOfDeposit")) = True, "", rdrExists("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rdrExists("MinorHead")) = True, "", rdrExists("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rdrExists("Interest2")) = True, 0, rdrExists("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rdrExists("Other2")) = True, 0, rdrExists("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rdrExists("MajorHead")) = True, "", rdrExists("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rdrExists("PendingBalance")) = True, 0, rdrExists("PendingBalance"))

                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rdrExists("LastTotalTaxDeposited")) = True, 0, rdrExists("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rdrExists("LastBSRCode")) = True, "", rdrExists("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rdrExists("LastChallanNo")) = True, "", rdrExists("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rdrExists("LastDateOfDeposit")) = True, "", rdrExists("LastDateOfDeposit"))
                    End If

                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rdrExists("ChallanDate")) = True, "", rdrExists("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rdrExists("ChequeNo")) = True, "", rdrExists("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rdrExists("ChequeDate")) = True, "", rdrExists("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rdrExists("DrawanOnBank")) = True, "", rdrExists("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rdrExists("ReceivingBank")) = True, "", rdrExists("ReceivingBank"))
                    i = i + 1
                End While
                ' The grid now holds tagged challans first and untagged ones after them. The last
                ' row stays blank as a spare.
                rdrExists.Close()
            Else
                ' The MySQL path does the same untagged-challan load as the SQL Server path.
                Dim rdrExists As MySqlDataReader = GetReaderMysql(strSQL)

                While (rdrExists.Read())
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If

                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rdrExists("ChallanMatchStatus")) = True, "", rdrExists("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select

                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rdrExists("ChallanID")) = True, "", rdrExists("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rdrExists("UpdationMode")) = True, "", rdrExists("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rdrExists("TDSSection")) = True, "", rdrExists("TDSSection"))
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rdrExists("TDS")) = True, 0, rdrExists("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rdrExists("Surcharge")) = True, 0, rdrExists("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rdrExists("EduCess")) = True, 0, rdrExists("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rdrExists("Interest")) = True, 0, rdrExists("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rdrExists("Fees")) = True, 0, rdrExists("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rdrExists("Other")) = True, 0, rdrExists("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rdrExists("TotalTaxDeposited")) = True, 0, rdrExists("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rdrExists("ModeOfDeposite")) = True, "", rdrExists("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rdrExists("BSRCode")) = True, "", rdrExists("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rdrExists("ChallanNo")) = True, "", rdrExists("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rdrExists("DateOfDeposit")) = True, "", rdrExists("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rdrExists("MinorHead")) = True, "", rdrExists("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rdrExists("Interest2")) = True, 0, rdrExists("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rdrExists("Other2")) = True, 0, rdrExists("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rdrExists("MajorHead")) = True, "", rdrExists("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rdrExists("PendingBalance")) = True, 0, rdrExists("PendingBalance"))

                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rdrExists("LastTotalTaxDeposited")) = True, 0, rdrExists("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rdrExists("LastBSRCode")) = True, "", rdrExists("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rdrExists("LastChallanNo")) = True, "", rdrExists("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rdrExists("LastDateOfDeposit")) = True, "", rdrExists("LastDateOfDeposit"))
                    End If

                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rdrExists("ChallanDate")) = True, "", rdrExists("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rdrExists("ChequeNo")) = True, "", rdrExists("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rdrExists("ChequeDate")) = True, "", rdrExists("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rdrExists("DrawanOnBank")) = True, "", rdrExists("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rdrExists("ReceivingBank")) = True, "", rdrExists("ReceivingBank"))
                    i = i + 1
                End While
                rdrExists.Close()
            End If
        Else
            ' For non-Original returns the transaction table is not consulted. All Form 138
            ' challans for the assessee, FY, return type and optional quarter are listed, and the
            ' branch is not used.
            If cboQuarter.Text = "All" Then
                strSQL = "Select * From " & strChallanMasterTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & EscapeSqlText(lblFY.Text) & "'" & _
                                " And ReturnType ='" & EscapeSqlText(cboReturnType.Text) & "' And FormType='138' "
            Else
                strSQL = "Select * From " & strChallanMasterTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And FY = '" & EscapeSqlText(lblFY.Text) & "'" & _
                                " And Quarter ='" & EscapeSqlText(cboQuarter.Text) & "'" & _
                                "And ReturnType ='" & EscapeSqlText(cboReturnType.Text) & "' And FormType='138'"
            End If

            ' Both the row index and the grid are reset here, because this path fills the grid in
            ' a single pass.
            i = 0
            sprChallan_Sheet1.RowCount = 0
            sprChallan_Sheet1.RowCount = 20

            ' Rows are added in reader order, one grid row per challan record.
            If blnIsMySql = False Then
                Dim rdrExists As SqlDataReader = GetReader(strSQL)

                While (rdrExists.Read())
                    ' The same spare-row growth applies here. For example, a 25-row result leaves
                    ' RowCount at 26.
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If

                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rdrExists("ChallanMatchStatus")) = True, "", rdrExists("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select

                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rdrExists("ChallanID")) = True, "", rdrExists("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rdrExists("UpdationMode")) = True, "", rdrExists("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rdrExists("TDSSection")) = True, "", rdrExists("TDSSection"))
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rdrExists("TDS")) = True, 0, rdrExists("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rdrExists("Surcharge")) = True, 0, rdrExists("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rdrExists("EduCess")) = True, 0, rdrExists("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rdrExists("Interest")) = True, 0, rdrExists("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rdrExists("Fees")) = True, 0, rdrExists("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rdrExists("Other")) = True, 0, rdrExists("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rdrExists("TotalTaxDeposited")) = True, 0, rdrExists("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rdrExists("ModeOfDeposite")) = True, "", rdrExists("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rdrExists("BSRCode")) = True, "", rdrExists("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rdrExists("ChallanNo")) = True, "", rdrExists("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rdrExists("DateOfDeposit")) = True, "", rdrExists("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rdrExists("MinorHead")) = True, "", rdrExists("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rdrExists("Interest2")) = True, 0, rdrExists("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rdrExists("Other2")) = True, 0, rdrExists("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rdrExists("ChequeNo")) = True, "", rdrExists("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rdrExists("MajorHead")) = True, "", rdrExists("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rdrExists("PendingBalance")) = True, 0, rdrExists("PendingBalance"))

                    ' On this path a Revised return fills the previous-deposit columns 21 to 24.
                    ' Text fields default to "" and the total defaults to 0.
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rdrExists("LastTotalTaxDeposited")) = True, 0, rdrExists("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rdrExists("LastBSRCode")) = True, "", rdrExists("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rdrExists("LastChallanNo")) = True, "", rdrExists("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rdrExists("LastDateOfDeposit")) = True, "", rdrExists("LastDateOfDeposit"))
                    End If

                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rdrExists("ChallanDate")) = True, "", rdrExists("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rdrExists("ChequeNo")) = True, "", rdrExists("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rdrExists("ChequeDate")) = True, "", rdrExists("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rdrExists("DrawanOnBank")) = True, "", rdrExists("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rdrExists("ReceivingBank")) = True, "", rdrExists("ReceivingBank"))
                    ' After the loop, i equals the number of challans loaded by this path.
                    i = i + 1
                End While
                rdrExists.Close()
            Else
                ' The MySQL reader mirrors the SQL Server loop for non-Original returns.
                Dim rdrExists As MySqlDataReader = GetReaderMysql(strSQL)

                While (rdrExists.Read())
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If

                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rdrExists("ChallanMatchStatus")) = True, "", rdrExists("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(i, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select

                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rdrExists("ChallanID")) = True, "", rdrExists("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rdrExists("UpdationMode")) = True, "", rdrExists("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rdrExists("TDSSection")) = True, "", rdrExists("TDSSection"))
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rdrExists("TDS")) = True, 0, rdrExists("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rdrExists("Surcharge")) = True, 0, rdrExists("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rdrExists("EduCess")) = True, 0, rdrExists("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rdrExists("Interest")) = True, 0, rdrExists("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rdrExists("Fees")) = True, 0, rdrExists("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rdrExists("Other")) = True, 0, rdrExists("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rdrExists("TotalTaxDeposited")) = True, 0, rdrExists("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rdrExists("ModeOfDeposite")) = True, "", rdrExists("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rdrExists("BSRCode")) = True, "", rdrExists("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rdrExists("ChallanNo")) = True, "", rdrExists("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rdrExists("DateOfDeposit")) = True, "", rdrExists("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rdrExists("MinorHead")) = True, "", rdrExists("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rdrExists("Interest2")) = True, 0, rdrExists("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rdrExists("Other2")) = True, 0, rdrExists("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rdrExists("ChequeNo")) = True, "", rdrExists("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rdrExists("MajorHead")) = True, "", rdrExists("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rdrExists("PendingBalance")) = True, 0, rdrExists("PendingBalance"))

                    ' The same Revised-only columns are filled for MySQL.
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rdrExists("LastTotalTaxDeposited")) = True, 0, rdrExists("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rdrExists("LastBSRCode")) = True, "", rdrExists("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rdrExists("LastChallanNo")) = True, "", rdrExists("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rdrExists("LastDateOfDeposit")) = True, "", rdrExists("LastDateOfDeposit"))
                    End If

                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rdrExists("ChallanDate")) = True, "", rdrExists("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rdrExists("ChequeNo")) = True, "", rdrExists("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rdrExists("ChequeDate")) = True, "", rdrExists("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rdrExists("DrawanOnBank")) = True, "", rdrExists("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rdrExists("ReceivingBank")) = True, "", rdrExists("ReceivingBank"))
                    i = i + 1
                End While
                rdrExists.Close()
            End If
        End If


        ' One numbered entry is added for each row the sheet reports as non-empty. The spare blank
        ' rows are not counted. For example, three loaded challans give the items All,
        ' NotPrepared, 1, 2 and 3.
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            cboChallanID.Items.Add((i + 1).ToString)
        Next

        ' blnFormLoad is True only while "All" is being selected. Any code that reacts to this
        ' selection change can check the flag to tell it apart from a user choice.
        blnFormLoad = True
        cboChallanID.SelectedIndex = 0
        blnFormLoad = False
    End Sub

    ''' <summary>
    ''' Escapes text before it is pasted between single quotes in the SQL built above. Each backend
    ''' uses its own escaping rule.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        If blnIsMySql Then
            ' MySqlHelper.EscapeString escapes the characters that MySQL treats as special inside
            ' a quoted string literal.
            Return MySqlHelper.EscapeString(value)
        End If
        ' SQL Server needs only the single quote doubled. For example, a'b becomes a''b, which the
        ' database reads back as a'b.
        Return Replace(value, "'", "''")
    End Function

End Class
