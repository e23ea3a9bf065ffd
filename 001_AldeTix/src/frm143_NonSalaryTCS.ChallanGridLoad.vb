' Loads this form's challan grid from SQL Server or MySQL, as blnIsMySql selects, for the
' assessee, financial year, quarter, branch and return type on the form. For an Original return it
' first reads the distinct tagged challan IDs from the tax-year transaction table and joins them
' into a comma list. That list drives two challan queries: one for the tagged IDs and one for the
' remaining form 143 challans. Other return types run a single challan query. Each reader loop
' writes the same columns through the shared row counter k, and the picker is rebuilt from the
' filled grid only at the end.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports RestSharp
Imports System.Web.UI.WebControls
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Firefox
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json
Imports HtmlAgilityPack
Imports System.Web
Imports System.ServiceModel
Imports FarPoint.Excel
Imports FarPoint.CalcEngine
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread

Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills sprChallan with the challans for the chosen assessee, quarter and return type, colours
    ''' each row by its match status, and rebuilds cboChallanID as "All", "NotPrepared" and then one
    ''' entry per filled row. For an Original return, challans tagged on the TCS transactions come
    ''' first and untagged ones for the same filters follow. For any other return type, every form
    ''' 143 challan matching the filters is listed.
    ''' </summary>
    Private Sub LoadChallanDetails()
        ' The selection is reset before the items are cleared. The list always starts with "All"
        ' and "NotPrepared", so grid row n ends up at picker index n + 1.
        cboChallanID.SelectedIndex = -1
        ' Clearing drops every earlier picker entry, so entries never pile up across reloads. The
        ' two fixed entries are added again on each call.
        cboChallanID.Items.Clear()
        cboChallanID.Items.Add("All")
        cboChallanID.Items.Add("NotPrepared")
        ' strSQLQuery is reused for every query in turn: first the tag lookup, then the tagged
        ' challans, then the untagged or full challan list. Each value is built just before its
        ' reader opens.
        Dim strSQLQuery As String
        ' DBTableName names the transaction table only, and only the tag lookup uses it. The
        ' challan queries use DBTableNameChallan.
        Dim DBTableName As String
        ' The transaction table has one copy per tax year, named with strTaxYear. Brackets quote
        ' the name for SQL Server and backticks quote it for MySQL.
        If blnIsMySql = False Then
            DBTableName = "[TDSForm143_NonSalaryTCSTransaction_" & GalreRen_TDS.strTaxYear & "]"
        Else
            DBTableName = "`TDSForm143_NonSalaryTCSTransaction_" & GalreRen_TDS.strTaxYear & "`"
        End If
        ' The challan table has no year suffix and is filtered by its FY column instead.
        Dim DBTableNameChallan = "TDS_ComputationChallan"

        ' Both table checks run before any query against these tables.
        CheckTDSComputationChallanTable()
        CheckTDSNonSalaryTCSTransactionTable("")
        ' A blank branch is treated like "All", and the Branch condition is added only when a
        ' specific branch is chosen.
        If cboBranch.Text = "All" Or cboBranch.Text = "" Then
            ' Together the two tests give four shapes of the tag query: no quarter or branch
            ' filter, quarter only, branch only, or both. AssesseeNo and ReturnType appear in
            ' every shape.
            If cboQuarter.Text = "All" Then
                ' AssesseeNo goes through Val and is left unquoted. Text values have single quotes
                ' doubled, so a quote in a combo entry cannot end the SQL string.
                strSQLQuery = "Select Distinct TagedChallanID From " & DBTableName & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & "   And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "' "
            Else
                ' The Quarter condition is an equality with the combo text, so only transactions
                ' whose stored Quarter equals the chosen entry supply tags.
                strSQLQuery = "Select Distinct TagedChallanID From " & DBTableName & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And  Quarter ='" & cboQuarter.Text.Replace("'", "''") & "' And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "'"
            End If
        Else
            If cboQuarter.Text = "All" Then
                strSQLQuery = "Select Distinct TagedChallanID From " & DBTableName & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & "   And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "' And Branch ='" & cboBranch.Text.Replace("'", "''") & "'"
            Else
                ' This is the narrowest shape, with assessee, quarter, return type and branch all
                ' applied.
                strSQLQuery = "Select Distinct TagedChallanID From " & DBTableName & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & "  And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "' And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "' And Branch ='" & cboBranch.Text.Replace("'", "''") & "'"
            End If
        End If

        ' i is used only by the loop that fills cboChallanID at the end.
        Dim i As Integer
        ' Staying empty means no ID has been kept yet. The same test decides whether the next ID
        ' needs a leading comma and, later, which challan queries are built.
        Dim strTagedChallanID As String = ""
        ' The connection is checked once, before any reader is opened.
        Call DataGateway.CheckDatabaseConnection()
        ' Only Original returns use the tagged-challan lookup. Any other return type goes to the
        ' Else branch, which lists all matching challans without looking at tags.
        If cboReturnType.Text = "Original" Then
            ' blnIsMySql picks the provider for every query in this method. Both sides read the
            ' same columns by name, so a column renamed in one database breaks only that
            ' provider's path.
            If blnIsMySql = False Then
                Dim drFetch As SqlDataReader

                ' The tag query runs here. Its one selected column, TagedChallanID, is read by
                ' name in the loop below.
                drFetch = Connect.GetReader((strSQLQuery))
                ' For an empty result HasRows skips the loop, strTagedChallanID stays empty, and
                ' the method goes straight to the untagged query with nothing to exclude.
                If drFetch.HasRows = True Then

                    ' Only non-null IDs whose Val is above zero are kept, so null, zero and
                    ' non-numeric values are skipped. Rows holding 12, 0 and 15 give "12,15".
                    Do While drFetch.Read
                        If Not IsDBNull(drFetch("TagedChallanID")) Then
                            If Val(drFetch("TagedChallanID")) > 0 Then
                                If strTagedChallanID = "" Then
                                    ' The kept ID goes in as the text the database value converts
                                    ' to, and that text is what later appears inside the IN and
                                    ' NOT IN lists.
                                    strTagedChallanID = drFetch("TagedChallanID").ToString
                                Else
                                    ' The first kept ID is taken alone and each later one follows
                                    ' a comma, so the list never starts or ends with a comma.
                                    strTagedChallanID = strTagedChallanID & "," & drFetch("TagedChallanID").ToString
                                End If
                            End If
                        End If
                    Loop
                End If
                ' The reader is closed before the next query opens another one.
                drFetch.Close()
            Else

                Dim drFetch As MySqlDataReader
                ' No HasRows test is made on this path. Read returns False at once on an empty
                ' result, so the loop simply does not run and the list stays empty.
                drFetch = Connect.GetReaderMysql((strSQLQuery))
                ' The MySQL reader collects IDs by the same rule as the SQL Server loop above.
                Do While drFetch.Read
                    If Not IsDBNull(drFetch("TagedChallanID")) Then
                        If Val(drFetch("TagedChallanID")) > 0 Then
                            If strTagedChallanID = "" Then
                                strTagedChallanID = drFetch("TagedChallanID").ToString
                            Else
                                strTagedChallanID = strTagedChallanID & "," & drFetch("TagedChallanID").ToString
                            End If
                        End If
                    End If
                Loop
                ' The MySQL reader is closed before the challan queries open theirs.
                drFetch.Close()
            End If


            ' Setting RowCount to 0 first discards the previous rows and their colours. The sheet
            ' then starts with 20 blank rows, which fill from row 0.
            sprChallan_Sheet1.RowCount = 0
            sprChallan_Sheet1.RowCount = 20
            ' k is the next grid row to write. It is declared outside the tagged block, so the
            ' untagged pass continues where the tagged pass stopped, and it is still 0 there when
            ' no tags were found.
            Dim k As Integer = 0



            ' The tagged query runs only when at least one ID was collected, because an empty list
            ' would produce "IN ()", which neither database accepts.
            If strTagedChallanID <> "" Then
                ' The IDs go in unquoted as a comma list such as "12,15,40". Each one passed the
                ' Val > 0 test above, and DISTINCT in the first query keeps an ID from repeating.
                strSQLQuery = "Select * From " & DBTableNameChallan & "  Where ChallanID IN (" & strTagedChallanID & ")"
                ' The same provider flag as the tag lookup is tested, so both queries always go to
                ' the same database.
                If blnIsMySql = False Then
                    Dim dr As SqlDataReader
                    Dim strStatus As String

                    dr = Connect.GetReader((strSQLQuery))
                    ' Each Read moves to one challan, and the body writes exactly one grid row for
                    ' it before advancing k.
                    Do While dr.Read

                        ' The sheet grows one row at a time once k reaches its last row, so at
                        ' least one blank row always trails the data. With 20 rows, writing row 19
                        ' first raises the count to 21.
                        If k >= sprChallan_Sheet1.RowCount - 1 Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If
                        ' A null status is shown as blank, which the Select below colours as
                        ' unmatched.
                        sprChallan_Sheet1.Cells(k, 0).Text = IIf(IsDBNull(dr("ChallanMatchStatus")) = True, "", (dr("ChallanMatchStatus")))
                        ' Reading the status back from the cell means the Select tests the same
                        ' text the user sees in column 0. A challan stored with status "P" gets
                        ' lblPartialMAtch's colour.
                        strStatus = sprChallan_Sheet1.Cells(k, 0).Text

                        ' Status letters map to the legend labels: M to lblMatch, P to
                        ' lblPartialMAtch, and U or a missing status to lblUnmatch. Any other
                        ' value leaves the row's colour unchanged.
                        Select Case strStatus
                            Case "M"
                                ' Rows(k).BackColor paints the whole row rather than only the
                                ' status cell, so the legend colour spans every column of the
                                ' challan.
                                sprChallan_Sheet1.Rows(k).BackColor = lblMatch.BackColor
                            Case "P"
                                sprChallan_Sheet1.Rows(k).BackColor = lblPartialMAtch.BackColor
                            Case "U", ""
                                sprChallan_Sheet1.Rows(k).BackColor = lblUnmatch.BackColor
                        End Select
                        ' IIf is a function, so both value arguments are evaluated before the
                        ' choice. Reading a null column through the reader yields DBNull rather
                        ' than an error, and the IsDBNull test then picks the blank.
                        sprChallan_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(dr("ChallanID")) = True, "", (dr("ChallanID")))
                        sprChallan_Sheet1.Cells(k, 2).Text = IIf(IsDBNull(dr("UpdationMode")) = True, "", (dr("UpdationMode")))
                        ' The ID, mode and section go in as text. Only the amount columns 4 to 10
                        ' and 16 to 17 are set through Value.
                        sprChallan_Sheet1.Cells(k, 3).Text = IIf(IsDBNull(dr("TDSSection")) = True, "", (dr("TDSSection")))
                        ' Amounts go through Val, so a null becomes 0 and the cells hold numbers
                        ' rather than text.
                        sprChallan_Sheet1.Cells(k, 4).Value = Val(IIf(IsDBNull(dr("TDS")) = True, 0, (dr("TDS"))))
                        sprChallan_Sheet1.Cells(k, 5).Value = Val(IIf(IsDBNull(dr("Surcharge")) = True, 0, (dr("Surcharge"))))
                        sprChallan_Sheet1.Cells(k, 6).Value = Val(IIf(IsDBNull(dr("EduCess")) = True, 0, (dr("EduCess"))))
                        sprChallan_Sheet1.Cells(k, 7).Value = Val(IIf(IsDBNull(dr("Interest")) = True, 0, (dr("Interest"))))
                        sprChallan_Sheet1.Cells(k, 8).Value = Val(IIf(IsDBNull(dr("Fees")) = True, 0, (dr("Fees"))))
                        sprChallan_Sheet1.Cells(k, 9).Value = Val(IIf(IsDBNull(dr("Other")) = True, 0, (dr("Other"))))
                        ' Column 10 takes the stored total as it is. It is not recomputed here
                        ' from the parts in columns 4 to 9.
                        sprChallan_Sheet1.Cells(k, 10).Value = Val(IIf(IsDBNull(dr("TotalTaxDeposited")) = True, 0, (dr("TotalTaxDeposited"))))

                        ' Columns 11 to 15 carry the deposit details as text, each blank when
                        ' null.
                        sprChallan_Sheet1.Cells(k, 11).Text = IIf(IsDBNull(dr("ModeOfDeposite")) = True, "", (dr("ModeOfDeposite")))
                        sprChallan_Sheet1.Cells(k, 12).Text = IIf(IsDBNull(dr("BSRCode")) = True, "", (dr("BSRCode")))
                        sprChallan_Sheet1.Cells(k, 13).Text = IIf(IsDBNull(dr("ChallanNo")) = True, "", (dr("ChallanNo")))
                        ' No format string is applied, so the date text follows the default
                        ' conversion of the stored value.
                        sprChallan_Sheet1.Cells(k, 14).Text = IIf(IsDBNull(dr("DateOfDeposit")) = True, "", (dr("DateOfDeposit")))

                        sprChallan_Sheet1.Cells(k, 15).Text = IIf(IsDBNull(dr("MinorHead")) = True, "", (dr("MinorHead")))

                        ' Interest2 and Other2 skip Val and receive the database value as it is,
                        ' or 0 when it is null.
                        sprChallan_Sheet1.Cells(k, 16).Value = IIf(IsDBNull(dr("Interest2")) = True, 0, (dr("Interest2")))
                        sprChallan_Sheet1.Cells(k, 17).Value = IIf(IsDBNull(dr("Other2")) = True, 0, (dr("Other2")))
                        sprChallan_Sheet1.Cells(k, 18).Text = IIf(IsDBNull(dr("MajorHead")) = True, "", (dr("MajorHead")))

                        ' Column 19 is cleared for every row filled.
                        sprChallan_Sheet1.Cells(k, 19).Text = ""


                        ' A null PendingBalance shows as "0" because this column is set through
                        ' Text.
                        sprChallan_Sheet1.Cells(k, 20).Text = IIf(IsDBNull(dr("PendingBalance")) = True, 0, (dr("PendingBalance")))
                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(k, 21).Text = IIf(IsDBNull(dr("LastTotalTaxDeposited")) = True, 0, (dr("LastTotalTaxDeposited")))
                            sprChallan_Sheet1.Cells(k, 22).Text = IIf(IsDBNull(dr("LastBSRCode")) = True, "", (dr("LastBSRCode")))
                            sprChallan_Sheet1.Cells(k, 23).Text = IIf(IsDBNull(dr("LastChallanNo")) = True, "", (dr("LastChallanNo")))
                            sprChallan_Sheet1.Cells(k, 24).Text = IIf(IsDBNull(dr("LastDateOfDeposit")) = True, "", (dr("LastDateOfDeposit")))
                        End If
                        ' Columns 25 to 29 hold the challan date and the cheque and bank details,
                        ' each blank when null.
                        sprChallan_Sheet1.Cells(k, 25).Text = IIf(IsDBNull(dr("ChallanDate")) = True, "", dr("ChallanDate"))
                        sprChallan_Sheet1.Cells(k, 26).Text = IIf(IsDBNull(dr("ChequeNo")) = True, "", dr("ChequeNo"))
                        sprChallan_Sheet1.Cells(k, 27).Text = IIf(IsDBNull(dr("ChequeDate")) = True, "", dr("ChequeDate"))
                        sprChallan_Sheet1.Cells(k, 28).Text = IIf(IsDBNull(dr("DrawanOnBank")) = True, "", dr("DrawanOnBank"))

                        sprChallan_Sheet1.Cells(k, 29).Text = IIf(IsDBNull(dr("ReceivingBank")) = True, "", dr("ReceivingBank"))
                        ' k moves past the row just filled, so after the loop it equals the number
                        ' of rows written so far in this method.
                        k = k + 1

                    Loop
                    ' Closing here frees the reader before the untagged query opens another one.
                    dr.Close()
                Else
                    ' This is the same row fill as the SQL Server loop above, reading from MySQL,
                    ' with the same colours and column layout.
                    Dim dr As MySqlDataReader
                    Dim strStatus As String
                    dr = Connect.GetReaderMysql((strSQLQuery))
                    Do While (dr.Read)

                        If k >= sprChallan_Sheet1.RowCount - 1 Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If
                        sprChallan_Sheet1.Cells(k, 0).Text = IIf(IsDBNull(dr("ChallanMatchStatus")) = True, "", (dr("ChallanMatchStatus")))
                        strStatus = sprChallan_Sheet1.Cells(k, 0).Text

                        Select Case strStatus
                            Case "M"
                                sprChallan_Sheet1.Rows(k).BackColor = lblMatch.BackColor
                            Case "P"
                                sprChallan_Sheet1.Rows(k).BackColor = lblPartialMAtch.BackColor
                            Case "U", ""
                                sprChallan_Sheet1.Rows(k).BackColor = lblUnmatch.BackColor
                        End Select
                        sprChallan_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(dr("ChallanID")) = True, "", (dr("ChallanID")))
                        sprChallan_Sheet1.Cells(k, 2).Text = IIf(IsDBNull(dr("UpdationMode")) = True, "", (dr("UpdationMode")))
                        sprChallan_Sheet1.Cells(k, 3).Text = IIf(IsDBNull(dr("TDSSection")) = True, "", (dr("TDSSection")))
                        sprChallan_Sheet1.Cells(k, 4).Value = Val(IIf(IsDBNull(dr("TDS")) = True, 0, (dr("TDS"))))
                        sprChallan_Sheet1.Cells(k, 5).Value = Val(IIf(IsDBNull(dr("Surcharge")) = True, 0, (dr("Surcharge"))))
                        sprChallan_Sheet1.Cells(k, 6).Value = Val(IIf(IsDBNull(dr("EduCess")) = True, 0, (dr("EduCess"))))
                        sprChallan_Sheet1.Cells(k, 7).Value = Val(IIf(IsDBNull(dr("Interest")) = True, 0, (dr("Interest"))))
                        sprChallan_Sheet1.Cells(k, 8).Value = Val(IIf(IsDBNull(dr("Fees")) = True, 0, (dr("Fees"))))
                        sprChallan_Sheet1.Cells(k, 9).Value = Val(IIf(IsDBNull(dr("Other")) = True, 0, (dr("Other"))))
                        sprChallan_Sheet1.Cells(k, 10).Value = Val(IIf(IsDBNull(dr("TotalTaxDeposited")) = True, 0, (dr("TotalTaxDeposited"))))

                        sprChallan_Sheet1.Cells(k, 11).Text = IIf(IsDBNull(dr("ModeOfDeposite")) = True, "", (dr("ModeOfDeposite")))
                        sprChallan_Sheet1.Cells(k, 12).Text = IIf(IsDBNull(dr("BSRCode")) = True, "", (dr("BSRCode")))
                        sprChallan_Sheet1.Cells(k, 13).Text = IIf(IsDBNull(dr("ChallanNo")) = True, "", (dr("ChallanNo")))
                        sprChallan_Sheet1.Cells(k, 14).Text = IIf(IsDBNull(dr("DateOfDeposit")) = True, "", (dr("DateOfDeposit")))

                        sprChallan_Sheet1.Cells(k, 15).Text = IIf(IsDBNull(dr("MinorHead")) = True, "", (dr("MinorHead")))

                        sprChallan_Sheet1.Cells(k, 16).Value = IIf(IsDBNull(dr("Interest2")) = True, 0, (dr("Interest2")))
                        sprChallan_Sheet1.Cells(k, 17).Value = IIf(IsDBNull(dr("Other2")) = True, 0, (dr("Other2")))
                        sprChallan_Sheet1.Cells(k, 18).Text = IIf(IsDBNull(dr("MajorHead")) = True, "", (dr("MajorHead")))

                        sprChallan_Sheet1.Cells(k, 19).Text = ""


                        sprChallan_Sheet1.Cells(k, 20).Text = IIf(IsDBNull(dr("PendingBalance")) = True, 0, (dr("PendingBalance")))
                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(k, 21).Text = IIf(IsDBNull(dr("LastTotalTaxDeposited")) = True, 0, (dr("LastTotalTaxDeposited")))
                            sprChallan_Sheet1.Cells(k, 22).Text = IIf(IsDBNull(dr("LastBSRCode")) = True, "", (dr("LastBSRCode")))
                            sprChallan_Sheet1.Cells(k, 23).Text = IIf(IsDBNull(dr("LastChallanNo")) = True, "", (dr("LastChallanNo")))
                            sprChallan_Sheet1.Cells(k, 24).Text = IIf(IsDBNull(dr("LastDateOfDeposit")) = True, "", (dr("LastDateOfDeposit")))
                        End If
                        sprChallan_Sheet1.Cells(k, 25).Text = IIf(IsDBNull(dr("ChallanDate")) = True, "", dr("ChallanDate"))
                        sprChallan_Sheet1.Cells(k, 26).Text = IIf(IsDBNull(dr("ChequeNo")) = True, "", dr("ChequeNo"))
                        sprChallan_Sheet1.Cells(k, 27).Text = IIf(IsDBNull(dr("ChequeDate")) = True, "", dr("ChequeDate"))
                        sprChallan_Sheet1.Cells(k, 28).Text = IIf(IsDBNull(dr("DrawanOnBank")) = True, "", dr("DrawanOnBank"))

                        sprChallan_Sheet1.Cells(k, 29).Text = IIf(IsDBNull(dr("ReceivingBank")) = True, "", dr("ReceivingBank"))
                        ' As in the SQL Server loop, k now points past the last tagged row, and
                        ' the untagged pass starts writing there.
                        k = k + 1

                    Loop


                    ' The MySQL reader is closed before the untagged query is sent.
                    dr.Close()
                End If

            End If
            ' This is the second pass for Original returns: challans of this assessee, year,
            ' quarter and return type that no selected transaction is tagged to. k carries on from
            ' the tagged pass, so these rows follow the tagged ones, and NOT IN keeps a tagged
            ' challan from appearing twice.
            If strTagedChallanID <> "" Then
                ' Branch is not part of any challan query. It only narrows which transactions
                ' supply the tagged IDs.
                If cboQuarter.Text = "All" Then
                    ' With tagged IDs "12,15" the condition ends in "ChallanID NOT IN(12,15)", so
                    ' challans 12 and 15, already written, are left out while other form 143
                    ' challans of this FY and return type are added after them.
                    strSQLQuery = "Select * From " & DBTableNameChallan & "  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & lblFY.Text.Replace("'", "''") & "'  And ReturnType ='" & cboReturnType.Text.Replace("'", "''") & "' And FormType ='143' And ChallanID NOT IN(" & strTagedChallanID & ")"
                Else
                    ' This is the same query with the Quarter condition added. Unlike the tagged
                    ' pass, this pass also limits by FY and FormType.
                    strSQLQuery = "Select * From " & DBTableNameChallan & "  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & lblFY.Text.Replace("'", "''") & "'  And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "' And ReturnType ='" & cboReturnType.Text.Replace("'", "''") & "' And FormType ='143' And ChallanID NOT IN(" & strTagedChallanID & ")"
                End If
            Else
                ' With no tagged challans there is nothing to exclude, and choosing "All" quarters
                ' drops the quarter filter.
                If cboQuarter.Text = "All" Then
                    ' Without tags this is the same set of conditions as the non-Original branch
                    ' builds, so an Original return whose transactions carry no tags lists every
                    ' form 143 challan for the FY and return type.
                    strSQLQuery = "Select * From " & DBTableNameChallan & "  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & lblFY.Text.Replace("'", "''") & "'  And FormType ='143' And ReturnType ='" & cboReturnType.Text.Replace("'", "''") & "'"
                Else
                    strSQLQuery = "Select * From " & DBTableNameChallan & "  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & lblFY.Text.Replace("'", "''") & "'  And FormType ='143' And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "' And ReturnType ='" & cboReturnType.Text.Replace("'", "''") & "'"
                End If

            End If
            ' The untagged query runs in every Original case, whether or not the tagged pass wrote
            ' any rows.
            If blnIsMySql = False Then
                Dim dr As SqlDataReader

                ' No HasRows test precedes this loop. An empty result just writes no rows and
                ' leaves k where the tagged pass left it.
                dr = Connect.GetReader((strSQLQuery))
                ' These rows are untagged challans, filled with the same column layout and colours
                ' as the tagged rows.
                Do While dr.Read

                    ' The growth test matters here because this pass may start at any k the tagged
                    ' pass left. With k at 19 and 20 rows, the count becomes 21 before row 19 is
                    ' written.
                    If k >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    ' strStatus is declared inside the loop and reassigned from column 0 on every
                    ' pass, so no status carries from one row to the next.
                    Dim strStatus As String

                    sprChallan_Sheet1.Cells(k, 0).Text = IIf(IsDBNull(dr("ChallanMatchStatus")) = True, "", (dr("ChallanMatchStatus")))
                    strStatus = sprChallan_Sheet1.Cells(k, 0).Text

                    Select Case strStatus
                        Case "M"
                            sprChallan_Sheet1.Rows(k).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(k).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(k).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(dr("ChallanID")) = True, "", (dr("ChallanID")))
                    sprChallan_Sheet1.Cells(k, 2).Text = IIf(IsDBNull(dr("UpdationMode")) = True, "", (dr("UpdationMode")))
                    sprChallan_Sheet1.Cells(k, 3).Text = IIf(IsDBNull(dr("TDSSection")) = True, "", (dr("TDSSection")))
                    sprChallan_Sheet1.Cells(k, 4).Value = Val(IIf(IsDBNull(dr("TDS")) = True, 0, (dr("TDS"))))
                    sprChallan_Sheet1.Cells(k, 5).Value = Val(IIf(IsDBNull(dr("Surcharge")) = True, 0, (dr("Surcharge"))))
                    sprChallan_Sheet1.Cells(k, 6).Value = Val(IIf(IsDBNull(dr("EduCess")) = True, 0, (dr("EduCess"))))
                    sprChallan_Sheet1.Cells(k, 7).Value = Val(IIf(IsDBNull(dr("Interest")) = True, 0, (dr("Interest"))))
                    sprChallan_Sheet1.Cells(k, 8).Value = Val(IIf(IsDBNull(dr("Fees")) = True, 0, (dr("Fees"))))
                    sprChallan_Sheet1.Cells(k, 9).Value = Val(IIf(IsDBNull(dr("Other")) = True, 0, (dr("Other"))))
                    sprChallan_Sheet1.Cells(k, 10).Value = Val(IIf(IsDBNull(dr("TotalTaxDeposited")) = True, 0, (dr("TotalTaxDeposited"))))

                    sprChallan_Sheet1.Cells(k, 11).Text = IIf(IsDBNull(dr("ModeOfDeposite")) = True, "", (dr("ModeOfDeposite")))
                    sprChallan_Sheet1.Cells(k, 12).Text = IIf(IsDBNull(dr("BSRCode")) = True, "", (dr("BSRCode")))
                    sprChallan_Sheet1.Cells(k, 13).Text = IIf(IsDBNull(dr("ChallanNo")) = True, "", (dr("ChallanNo")))
                    sprChallan_Sheet1.Cells(k, 14).Text = IIf(IsDBNull(dr("DateOfDeposit")) = True, "", (dr("DateOfDeposit")))
                    sprChallan_Sheet1.Cells(k, 15).Text = IIf(IsDBNull(dr("MinorHead")) = True, "", (dr("MinorHead")))

                    sprChallan_Sheet1.Cells(k, 16).Value = IIf(IsDBNull(dr("Interest2")) = True, 0, (dr("Interest2")))
                    sprChallan_Sheet1.Cells(k, 17).Value = IIf(IsDBNull(dr("Other2")) = True, 0, (dr("Other2")))
                    sprChallan_Sheet1.Cells(k, 18).Text = IIf(IsDBNull(dr("MajorHead")) = True, "", (dr("MajorHead")))

                    sprChallan_Sheet1.Cells(k, 19).Text = ""


                    sprChallan_Sheet1.Cells(k, 20).Text = IIf(IsDBNull(dr("PendingBalance")) = True, 0, (dr("PendingBalance")))
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(k, 21).Text = IIf(IsDBNull(dr("LastTotalTaxDeposited")) = True, 0, (dr("LastTotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(k, 22).Text = IIf(IsDBNull(dr("LastBSRCode")) = True, "", (dr("LastBSRCode")))
                        sprChallan_Sheet1.Cells(k, 23).Text = IIf(IsDBNull(dr("LastChallanNo")) = True, "", (dr("LastChallanNo")))
                        sprChallan_Sheet1.Cells(k, 24).Text = IIf(IsDBNull(dr("LastDateOfDeposit")) = True, "", (dr("LastDateOfDeposit")))
                    End If
                    sprChallan_Sheet1.Cells(k, 25).Text = IIf(IsDBNull(dr("ChallanDate")) = True, "", dr("ChallanDate"))
                    sprChallan_Sheet1.Cells(k, 26).Text = IIf(IsDBNull(dr("ChequeNo")) = True, "", dr("ChequeNo"))
                    sprChallan_Sheet1.Cells(k, 27).Text = IIf(IsDBNull(dr("ChequeDate")) = True, "", dr("ChequeDate"))
                    sprChallan_Sheet1.Cells(k, 28).Text = IIf(IsDBNull(dr("DrawanOnBank")) = True, "", dr("DrawanOnBank"))

                    sprChallan_Sheet1.Cells(k, 29).Text = IIf(IsDBNull(dr("ReceivingBank")) = True, "", dr("ReceivingBank"))
                    ' After this loop k counts the rows of both passes. The picker at the end is
                    ' built from the grid's filled rows, not from k.
                    k = k + 1

                Loop
                ' This reader is closed before the method goes on to rebuild the picker.
                dr.Close()
            Else
                ' This is the MySQL counterpart of the untagged-challan loop above.
                Dim dr As MySqlDataReader
                Dim strStatus As String
                dr = Connect.GetReaderMysql((strSQLQuery))
                Do While (dr.Read)

                    If k >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    sprChallan_Sheet1.Cells(k, 0).Text = IIf(IsDBNull(dr("ChallanMatchStatus")) = True, "", (dr("ChallanMatchStatus")))
                    strStatus = sprChallan_Sheet1.Cells(k, 0).Text

                    Select Case strStatus
                        Case "M"
                            sprChallan_Sheet1.Rows(k).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(k).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(k).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(dr("ChallanID")) = True, "", (dr("ChallanID")))
                    sprChallan_Sheet1.Cells(k, 2).Text = IIf(IsDBNull(dr("UpdationMode")) = True, "", (dr("UpdationMode")))
                    sprChallan_Sheet1.Cells(k, 3).Text = IIf(IsDBNull(dr("TDSSection")) = True, "", (dr("TDSSection")))
                    sprChallan_Sheet1.Cells(k, 4).Value = Val(IIf(IsDBNull(dr("TDS")) = True, 0, (dr("TDS"))))
                    sprChallan_Sheet1.Cells(k, 5).Value = Val(IIf(IsDBNull(dr("Surcharge")) = True, 0, (dr("Surcharge"))))
                    sprChallan_Sheet1.Cells(k, 6).Value = Val(IIf(IsDBNull(dr("EduCess")) = True, 0, (dr("EduCess"))))
                    sprChallan_Sheet1.Cells(k, 7).Value = Val(IIf(IsDBNull(dr("Interest")) = True, 0, (dr("Interest"))))
                    sprChallan_Sheet1.Cells(k, 8).Value = Val(IIf(IsDBNull(dr("Fees")) = True, 0, (dr("Fees"))))
                    sprChallan_Sheet1.Cells(k, 9).Value = Val(IIf(IsDBNull(dr("Other")) = True, 0, (dr("Other"))))
                    sprChallan_Sheet1.Cells(k, 10).Value = Val(IIf(IsDBNull(dr("TotalTaxDeposited")) = True, 0, (dr("TotalTaxDeposited"))))

                    sprChallan_Sheet1.Cells(k, 11).Text = IIf(IsDBNull(dr("ModeOfDeposite")) = True, "", (dr("ModeOfDeposite")))
                    sprChallan_Sheet1.Cells(k, 12).Text = IIf(IsDBNull(dr("BSRCode")) = True, "", (dr("BSRCode")))
                    sprChallan_Sheet1.Cells(k, 13).Text = IIf(IsDBNull(dr("ChallanNo")) = True, "", (dr("ChallanNo")))
                    sprChallan_Sheet1.Cells(k, 14).Text = IIf(IsDBNull(dr("DateOfDeposit")) = True, "", (dr("DateOfDeposit")))

                    sprChallan_Sheet1.Cells(k, 15).Text = IIf(IsDBNull(dr("MinorHead")) = True, "", (dr("MinorHead")))

                    sprChallan_Sheet1.Cells(k, 16).Value = IIf(IsDBNull(dr("Interest2")) = True, 0, (dr("Interest2")))
                    sprChallan_Sheet1.Cells(k, 17).Value = IIf(IsDBNull(dr("Other2")) = True, 0, (dr("Other2")))
                    sprChallan_Sheet1.Cells(k, 18).Text = IIf(IsDBNull(dr("MajorHead")) = True, "", (dr("MajorHead")))

                    sprChallan_Sheet1.Cells(k, 19).Text = ""


                    sprChallan_Sheet1.Cells(k, 20).Text = IIf(IsDBNull(dr("PendingBalance")) = True, 0, (dr("PendingBalance")))
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(k, 21).Text = IIf(IsDBNull(dr("LastTotalTaxDeposited")) = True, 0, (dr("LastTotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(k, 22).Text = IIf(IsDBNull(dr("LastBSRCode")) = True, "", (dr("LastBSRCode")))
                        sprChallan_Sheet1.Cells(k, 23).Text = IIf(IsDBNull(dr("LastChallanNo")) = True, "", (dr("LastChallanNo")))
                        sprChallan_Sheet1.Cells(k, 24).Text = IIf(IsDBNull(dr("LastDateOfDeposit")) = True, "", (dr("LastDateOfDeposit")))
                    End If
                    sprChallan_Sheet1.Cells(k, 25).Text = IIf(IsDBNull(dr("ChallanDate")) = True, "", dr("ChallanDate"))
                    sprChallan_Sheet1.Cells(k, 26).Text = IIf(IsDBNull(dr("ChequeNo")) = True, "", dr("ChequeNo"))
                    sprChallan_Sheet1.Cells(k, 27).Text = IIf(IsDBNull(dr("ChequeDate")) = True, "", dr("ChequeDate"))
                    sprChallan_Sheet1.Cells(k, 28).Text = IIf(IsDBNull(dr("DrawanOnBank")) = True, "", dr("DrawanOnBank"))

                    sprChallan_Sheet1.Cells(k, 29).Text = IIf(IsDBNull(dr("ReceivingBank")) = True, "", dr("ReceivingBank"))
                    k = k + 1

                Loop
                dr.Close()
            End If
        Else
            ' Here the challans come straight from the challan table for form 143. Choosing "All"
            ' quarters drops the quarter filter.
            If cboQuarter.Text = "All" Then
                ' ReturnType and FormType are both required here. No transaction table is
                ' consulted for these return types, so the Branch choice has no effect on this
                ' list.
                strSQLQuery = "Select * From " & DBTableNameChallan & "  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & lblFY.Text.Replace("'", "''") & "'  And ReturnType ='" & cboReturnType.Text.Replace("'", "''") & "' And FormType='143'"
            Else
                strSQLQuery = "Select * From " & DBTableNameChallan & "  Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY = '" & lblFY.Text.Replace("'", "''") & "'  And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "' And ReturnType ='" & cboReturnType.Text.Replace("'", "''") & "' And FormType='143'"
            End If
            ' k starts at 0 in this branch too, so rows are written from the top of the sheet.
            sprChallan_Sheet1.RowCount = 0
            ' With no matching challans the sheet still shows 20 empty rows, and the picker keeps
            ' only its two fixed entries.
            sprChallan_Sheet1.RowCount = 20
            Dim k As Integer = 0
            ' blnIsMySql again selects the reader type. The status colours and the amount handling
            ' are the same in both loops.
            If blnIsMySql = False Then
                Dim dr As SqlDataReader
                dr = Connect.GetReader((strSQLQuery))
                ' Every challan matching the filters is filled here with the same column layout
                ' and colours.
                Do While dr.Read

                    If k >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    Dim strStatus As String

                    sprChallan_Sheet1.Cells(k, 0).Text = IIf(IsDBNull(dr("ChallanMatchStatus")) = True, "", (dr("ChallanMatchStatus")))
                    strStatus = sprChallan_Sheet1.Cells(k, 0).Text

                    Select Case strStatus
                        Case "M"
                            sprChallan_Sheet1.Rows(k).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(k).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(k).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(dr("ChallanID")) = True, "", (dr("ChallanID")))
                    sprChallan_Sheet1.Cells(k, 2).Text = IIf(IsDBNull(dr("UpdationMode")) = True, "", (dr("UpdationMode")))
                    sprChallan_Sheet1.Cells(k, 3).Text = IIf(IsDBNull(dr("TDSSection")) = True, "", (dr("TDSSection")))
                    sprChallan_Sheet1.Cells(k, 4).Value = Val(IIf(IsDBNull(dr("TDS")) = True, 0, (dr("TDS"))))
                    sprChallan_Sheet1.Cells(k, 5).Value = Val(IIf(IsDBNull(dr("Surcharge")) = True, 0, (dr("Surcharge"))))
                    sprChallan_Sheet1.Cells(k, 6).Value = Val(IIf(IsDBNull(dr("EduCess")) = True, 0, (dr("EduCess"))))
                    sprChallan_Sheet1.Cells(k, 7).Value = Val(IIf(IsDBNull(dr("Interest")) = True, 0, (dr("Interest"))))
                    sprChallan_Sheet1.Cells(k, 8).Value = Val(IIf(IsDBNull(dr("Fees")) = True, 0, (dr("Fees"))))
                    sprChallan_Sheet1.Cells(k, 9).Value = Val(IIf(IsDBNull(dr("Other")) = True, 0, (dr("Other"))))
                    sprChallan_Sheet1.Cells(k, 10).Value = Val(IIf(IsDBNull(dr("TotalTaxDeposited")) = True, 0, (dr("TotalTaxDeposited"))))
                    sprChallan_Sheet1.Cells(k, 11).Text = IIf(IsDBNull(dr("ModeOfDeposite")) = True, "", (dr("ModeOfDeposite")))
                    sprChallan_Sheet1.Cells(k, 12).Text = IIf(IsDBNull(dr("BSRCode")) = True, "", (dr("BSRCode")))

                    sprChallan_Sheet1.Cells(k, 13).Text = IIf(IsDBNull(dr("ChallanNo")) = True, "", (dr("ChallanNo")))
                    sprChallan_Sheet1.Cells(k, 14).Text = IIf(IsDBNull(dr("DateOfDeposit")) = True, "", (dr("DateOfDeposit")))
                    sprChallan_Sheet1.Cells(k, 15).Text = IIf(IsDBNull(dr("MinorHead")) = True, "", (dr("MinorHead")))

                    ' As in the Original passes, Interest2 and Other2 are stored without Val, so
                    ' their cells hold the database value or 0.
                    sprChallan_Sheet1.Cells(k, 16).Value = IIf(IsDBNull(dr("Interest2")) = True, 0, (dr("Interest2")))
                    sprChallan_Sheet1.Cells(k, 17).Value = IIf(IsDBNull(dr("Other2")) = True, 0, (dr("Other2")))
                    sprChallan_Sheet1.Cells(k, 18).Text = IIf(IsDBNull(dr("ChequeNo")) = True, "", (dr("ChequeNo")))
                    sprChallan_Sheet1.Cells(k, 18).Text = IIf(IsDBNull(dr("MajorHead")) = True, "", (dr("MajorHead")))

                    sprChallan_Sheet1.Cells(k, 19).Text = ""

                    ' Column 20 is written for every return type, so a Revised row carries
                    ' PendingBalance as well as the Last* columns.
                    sprChallan_Sheet1.Cells(k, 20).Text = IIf(IsDBNull(dr("PendingBalance")) = True, 0, (dr("PendingBalance")))
                    ' Columns 21 to 24 take the Last* values only for a Revised return. For other
                    ' return types these cells are not written.
                    If cboReturnType.Text = "Revised" Then
                        ' A null LastTotalTaxDeposited shows as "0", the same way a null
                        ' PendingBalance does.
                        sprChallan_Sheet1.Cells(k, 21).Text = IIf(IsDBNull(dr("LastTotalTaxDeposited")) = True, 0, (dr("LastTotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(k, 22).Text = IIf(IsDBNull(dr("LastBSRCode")) = True, "", (dr("LastBSRCode")))
                        sprChallan_Sheet1.Cells(k, 23).Text = IIf(IsDBNull(dr("LastChallanNo")) = True, "", (dr("LastChallanNo")))
                        sprChallan_Sheet1.Cells(k, 24).Text = IIf(IsDBNull(dr("LastDateOfDeposit")) = True, "", (dr("LastDateOfDeposit")))
                    End If
                    sprChallan_Sheet1.Cells(k, 25).Text = IIf(IsDBNull(dr("ChallanDate")) = True, "", dr("ChallanDate"))
                    sprChallan_Sheet1.Cells(k, 26).Text = IIf(IsDBNull(dr("ChequeNo")) = True, "", dr("ChequeNo"))
                    sprChallan_Sheet1.Cells(k, 27).Text = IIf(IsDBNull(dr("ChequeDate")) = True, "", dr("ChequeDate"))
                    sprChallan_Sheet1.Cells(k, 28).Text = IIf(IsDBNull(dr("DrawanOnBank")) = True, "", dr("DrawanOnBank"))

                    sprChallan_Sheet1.Cells(k, 29).Text = IIf(IsDBNull(dr("ReceivingBank")) = True, "", dr("ReceivingBank"))
                    ' k advances once per challan. With three challans it ends at 3 and the sheet
                    ' keeps its 20 rows, since no write reached the last row.
                    k = k + 1

                Loop
                ' The SQL Server reader is closed before the picker is rebuilt.
                dr.Close()
            Else
                Dim dr As MySqlDataReader
                Dim strStatus As String
                dr = Connect.GetReaderMysql((strSQLQuery))
                ' This is the MySQL counterpart of the loop above.
                Do While (dr.Read)

                    If k >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    sprChallan_Sheet1.Cells(k, 0).Text = IIf(IsDBNull(dr("ChallanMatchStatus")) = True, "", (dr("ChallanMatchStatus")))

                    strStatus = sprChallan_Sheet1.Cells(k, 0).Text

                    Select Case strStatus
                        Case "M"
                            sprChallan_Sheet1.Rows(k).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(k).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(k).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(dr("ChallanID")) = True, "", (dr("ChallanID")))
                    sprChallan_Sheet1.Cells(k, 2).Text = IIf(IsDBNull(dr("UpdationMode")) = True, "", (dr("UpdationMode")))
                    sprChallan_Sheet1.Cells(k, 3).Text = IIf(IsDBNull(dr("TDSSection")) = True, "", (dr("TDSSection")))
                    sprChallan_Sheet1.Cells(k, 4).Value = Val(IIf(IsDBNull(dr("TDS")) = True, 0, (dr("TDS"))))
                    sprChallan_Sheet1.Cells(k, 5).Value = Val(IIf(IsDBNull(dr("Surcharge")) = True, 0, (dr("Surcharge"))))
                    sprChallan_Sheet1.Cells(k, 6).Value = Val(IIf(IsDBNull(dr("EduCess")) = True, 0, (dr("EduCess"))))
                    sprChallan_Sheet1.Cells(k, 7).Value = Val(IIf(IsDBNull(dr("Interest")) = True, 0, (dr("Interest"))))
                    sprChallan_Sheet1.Cells(k, 8).Value = Val(IIf(IsDBNull(dr("Fees")) = True, 0, (dr("Fees"))))
                    sprChallan_Sheet1.Cells(k, 9).Value = Val(IIf(IsDBNull(dr("Other")) = True, 0, (dr("Other"))))
                    sprChallan_Sheet1.Cells(k, 10).Value = Val(IIf(IsDBNull(dr("TotalTaxDeposited")) = True, 0, (dr("TotalTaxDeposited"))))
                    sprChallan_Sheet1.Cells(k, 11).Text = IIf(IsDBNull(dr("ModeOfDeposite")) = True, "", (dr("ModeOfDeposite")))
                    sprChallan_Sheet1.Cells(k, 12).Text = IIf(IsDBNull(dr("BSRCode")) = True, "", (dr("BSRCode")))

                    sprChallan_Sheet1.Cells(k, 13).Text = IIf(IsDBNull(dr("ChallanNo")) = True, "", (dr("ChallanNo")))
                    sprChallan_Sheet1.Cells(k, 14).Text = IIf(IsDBNull(dr("DateOfDeposit")) = True, "", (dr("DateOfDeposit")))
                    sprChallan_Sheet1.Cells(k, 15).Text = IIf(IsDBNull(dr("MinorHead")) = True, "", (dr("MinorHead")))

                    sprChallan_Sheet1.Cells(k, 16).Value = IIf(IsDBNull(dr("Interest2")) = True, 0, (dr("Interest2")))
                    sprChallan_Sheet1.Cells(k, 17).Value = IIf(IsDBNull(dr("Other2")) = True, 0, (dr("Other2")))
                    sprChallan_Sheet1.Cells(k, 18).Text = IIf(IsDBNull(dr("ChequeNo")) = True, "", (dr("ChequeNo")))
                    sprChallan_Sheet1.Cells(k, 18).Text = IIf(IsDBNull(dr("MajorHead")) = True, "", (dr("MajorHead")))

                    sprChallan_Sheet1.Cells(k, 19).Text = ""

                    sprChallan_Sheet1.Cells(k, 20).Text = IIf(IsDBNull(dr("PendingBalance")) = True, 0, (dr("PendingBalance")))
                    ' As in the SQL Server loop, columns 21 to 24 are filled only for a Revised
                    ' return.
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(k, 21).Text = IIf(IsDBNull(dr("LastTotalTaxDeposited")) = True, 0, (dr("LastTotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(k, 22).Text = IIf(IsDBNull(dr("LastBSRCode")) = True, "", (dr("LastBSRCode")))
                        sprChallan_Sheet1.Cells(k, 23).Text = IIf(IsDBNull(dr("LastChallanNo")) = True, "", (dr("LastChallanNo")))
                        sprChallan_Sheet1.Cells(k, 24).Text = IIf(IsDBNull(dr("LastDateOfDeposit")) = True, "", (dr("LastDateOfDeposit")))
                    End If
                    sprChallan_Sheet1.Cells(k, 25).Text = IIf(IsDBNull(dr("ChallanDate")) = True, "", dr("ChallanDate"))
                    sprChallan_Sheet1.Cells(k, 26).Text = IIf(IsDBNull(dr("ChequeNo")) = True, "", dr("ChequeNo"))
                    sprChallan_Sheet1.Cells(k, 27).Text = IIf(IsDBNull(dr("ChequeDate")) = True, "", dr("ChequeDate"))
                    sprChallan_Sheet1.Cells(k, 28).Text = IIf(IsDBNull(dr("DrawanOnBank")) = True, "", dr("DrawanOnBank"))

                    sprChallan_Sheet1.Cells(k, 29).Text = IIf(IsDBNull(dr("ReceivingBank")) = True, "", dr("ReceivingBank"))
                    k = k + 1

                Loop
                dr.Close()
            End If
        End If

        ' NonEmptyRowCount counts only filled rows, so the blank rows from the 20-row start and
        ' the trailing spare row add no entries. Entries are 1-based: three challans give "All",
        ' "NotPrepared", "1", "2", "3".
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' Entries are grid positions, not ChallanID values. If the first row holds challan 12,
            ' its entry is still "1".
            cboChallanID.Items.Add((i + 1).ToString())
        Next
        ' blnFormLoad is True only while "All" is being selected here, and it is False again when
        ' the method returns.
        blnFormLoad = True
        ' Index 0 is "All". The index moves from -1 to 0 here, so the combo's SelectedIndexChanged
        ' event is raised while blnFormLoad is True.
        cboChallanID.SelectedIndex = 0
        ' Resetting the flag right away means any later selection the user makes runs with
        ' blnFormLoad False.
        blnFormLoad = False

    End Sub

End Class
