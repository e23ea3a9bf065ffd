' Fills the challan grid and the challan-number drop-down on the non-salary TDS form from two
' tables: a per-FY transaction table and the TDS_ComputationChallan table. For an Original return
' it first gathers the distinct challan IDs that transactions for the selected assessee, quarter,
' branch and return type point to. It lists those challans at the top of the grid, then appends
' every other 26Q challan for the assessee, FY, quarter and return type. For any other return type
' it lists the 26Q challans in one pass. Each query goes through the SQL Server reader or the
' MySQL reader, chosen by TaxPro_TDS.blnIsMySql, and every row is written into the same thirty
' grid columns; the drop-down then gets one numbered entry per filled row.
#Region "Imports"
Imports System.Data.SqlClient
Imports vb = Microsoft.VisualBasic
Imports System.ComponentModel
Imports Newtonsoft.Json.Linq
Imports FarPoint.Win.Spread.CellType
Imports OpenQA.Selenium.PhantomJS
Imports System.Security.Cryptography
Imports OpenQA.Selenium.Interactions
Imports Newtonsoft.Json
Imports ICSharpCode
Imports mshtml
Imports FarPoint.Win.Spread
Imports RestSharp
Imports System.Net.Mail
Imports System.Web.UI.WebControls
Imports System.Runtime.InteropServices
Imports System.Web.UI

#End Region

Partial Public Class frmNonSalaryTDS
    Inherits Form


#Region "Procedure Validation 26Q"
    ''' <summary>
    ''' Rebuilds sprChallan_Sheet1 and cboChallanID from the form's current lblAssesseeNo, lblFY,
    ''' cboQuarter, cboBranch and cboReturnType, so these must already hold values before it is
    ''' called. Any runtime error jumps to Err, shows a message and leaves through Finish. The grid
    ''' can then be partly filled and the drop-down may hold only its two fixed entries.
    ''' </summary>
    Private Sub LoadChallanDetails()
        On Error GoTo Err
        Dim sql, sqlTDSTrans As String
        ' The selection is cleared before the items are removed. "All" and "NotPrepared" are
        ' always the first two entries, so the numbered entry for grid row N ends up at index N+2.
        cboChallanID.SelectedIndex = -1
        cboChallanID.Items.Clear()
        cboChallanID.Items.Add("All")
        cboChallanID.Items.Add("NotPrepared")
        ' The transaction table is per financial year: its name is built from lblFY's text and
        ' quoted with brackets for SQL Server or back-ticks for MySQL. A label text X gives
        ' [TDS_NonSalaryTDSTransaction_X] or `TDS_NonSalaryTDSTransaction_X`.
        If TaxPro_TDS.blnIsMySql = False Then
            sqlTDSTrans = "[TDS_NonSalaryTDSTransaction_" + lblFY.Text + "]"
        Else
            sqlTDSTrans = "`TDS_NonSalaryTDSTransaction_" + lblFY.Text + "`"
        End If
        ' The challan table has a single fixed name and goes into every query below unquoted, for
        ' both engines, with its FY given by an FY column condition instead of the table name.
        Dim frmTDSComputationTag As String = "TDS_ComputationChallan"

        ' Both table checks run before any query below reads from these tables; the transaction
        ' check is passed an empty string.
        CheckTDSComputationChallanTable()
        CheckTDSNonSalaryTDSTransactionTable("")

        ' This query is consumed only on the Original path below; it collects the challan IDs that
        ' transactions point to. A branch of "All" or blank drops the Branch condition, and a
        ' quarter of "All" drops the Quarter condition, giving four forms of the same SELECT
        ' DISTINCT.
        If cboBranch.Text = "All" Or cboBranch.Text = "" Then
            If cboQuarter.Text = "All" Then
                ' No branch and every quarter: only assessee and return type filter the
                ' transactions. AssesseeNo is inserted without quotes, so lblAssesseeNo must hold
                ' a number, while return type goes in as quoted text.
                sql = "Select Distinct TagedChallanID" & _
                       " From " & sqlTDSTrans & "" & _
                       " Where AssesseeNo =" & lblAssesseeNo.Text & "  " & _
                       " And ReturnType = '" & cboReturnType.Text & "' "
            Else
                ' No branch, one quarter: the Quarter text from cboQuarter is added as a quoted
                ' condition.
                sql = "Select Distinct TagedChallanID" & _
                                       " From " & sqlTDSTrans & "" & _
                                       " Where AssesseeNo =" & lblAssesseeNo.Text & "" & _
                                       " And  Quarter ='" & cboQuarter.Text & "'" & _
                                       " And ReturnType = '" & cboReturnType.Text & "'"
            End If

        Else
            If cboQuarter.Text = "All" Then
                ' One branch, every quarter: the branch name is matched exactly as shown in
                ' cboBranch.
                sql = "Select Distinct TagedChallanID" & _
                       " From " & sqlTDSTrans & "" & _
                       " Where AssesseeNo =" & lblAssesseeNo.Text & "  " & _
                       " And ReturnType = '" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'"
            Else
                ' One branch and one quarter: all four conditions apply together.
                sql = "Select Distinct TagedChallanID" & _
                                        " From " & sqlTDSTrans & "" & _
                                        " Where AssesseeNo =" & lblAssesseeNo.Text & "" & _
                                        "  And Quarter ='" & cboQuarter.Text & "'" & _
                                        " And ReturnType = '" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'"
            End If

        End If
        ' Only one of the two readers is used for any query, chosen each time by
        ' TaxPro_TDS.blnIsMySql.
        Dim dtReader As SqlDataReader
        Dim dbtReaderMySql As MySql.Data.MySqlClient.MySqlDataReader
        Dim intLoop As Integer
        ' str collects a comma-separated ID list for the IN and NOT IN clauses below. It stays
        ' empty when no transaction carries a positive challan ID.
        Dim str As String
        str = ""
        ' The connection check runs before the first reader in this method is opened.
        Call CheckDatabaseConnection()
        ' Original returns split the grid into tagged challans first, then the rest. Every other
        ' return type takes the Else path near the end and lists challans without that split.
        If cboReturnType.Text = "Original" Then
            If TaxPro_TDS.blnIsMySql = False Then
                dtReader = GetReader(sql)
                Do While dtReader.Read
                    ' Val turns the ID into a number, so a zero or non-numeric ID is skipped. For
                    ' example, IDs 5, 0 and 12 from the reader build str = "5,12"; DISTINCT in the
                    ' query keeps an ID from appearing twice.
                    If vb.Val(dtReader("TagedChallanID")) > 0.0# Then
                        If str = "" Then
                            str = dtReader("TagedChallanID").ToString
                        Else
                            str = str & "," & dtReader("TagedChallanID").ToString
                        End If
                    End If
                Loop
                ' The reader is closed before the next query below opens another one.
                dtReader.Close()
            Else
                ' The MySQL path mirrors the SQL Server loop line for line and builds the same
                ' str.
                dbtReaderMySql = GetReaderMysql(sql)
                Do While dbtReaderMySql.Read
                    If vb.Val(dbtReaderMySql("TagedChallanID")) > 0.0# Then
                        If str = "" Then
                            str = dbtReaderMySql("TagedChallanID").ToString
                        Else
                            str = str & "," & dbtReaderMySql("TagedChallanID").ToString
                        End If
                    End If
                Loop
                dbtReaderMySql.Close()
            End If
            ' Setting RowCount to 0 and then 20 discards the old rows and leaves 20 blank ones.
            ' intLoop is the next row to write and carries on across both queries below.
            sprChallan_Sheet1.RowCount = 0
            sprChallan_Sheet1.RowCount = 20
            intLoop = 0
            ' With no tagged IDs this first pass is skipped entirely and the grid starts with the
            ' untagged challans at row 0.
            If str <> "" Then
                ' Tagged challans are fetched by ID alone, with no FY, quarter or form-type
                ' condition; the ID list itself is spliced in as bare numbers.
                sql = "Select * From " & frmTDSComputationTag & "  Where ChallanID IN (" & str & ") "
                If TaxPro_TDS.blnIsMySql = False Then
                    dtReader = GetReader(sql)
                    While dtReader.Read
                        ' Growth rule: the sheet gains a row whenever the write position reaches
                        ' its last row, so one blank row always trails the data. With 20 rows,
                        ' writing row 19 first raises RowCount to 21, and writing row 20 raises it
                        ' to 22.
                        If intLoop >= sprChallan_Sheet1.RowCount - 1 Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If
                        ' Column 0 holds the match status and sets the row colour from the legend
                        ' labels: M uses lblMatch, P uses lblPartialMAtch, and U or a null/blank
                        ' status uses lblUnmatch. Any other code leaves the row's colour
                        ' unchanged.
                        sprChallan_Sheet1.Cells(intLoop, 0).Text = IIf(IsDBNull(dtReader("ChallanMatchStatus")) = True, "", dtReader("ChallanMatchStatus"))
                        Select Case sprChallan_Sheet1.Cells(intLoop, 0).Text
                            Case "M"
                                sprChallan_Sheet1.Rows(intLoop).BackColor = lblMatch.BackColor
                            Case "P"
                                sprChallan_Sheet1.Rows(intLoop).BackColor = lblPartialMAtch.BackColor
                            Case "U", ""
                                sprChallan_Sheet1.Rows(intLoop).BackColor = lblUnmatch.BackColor
                        End Select
                        ' Columns 1-3, 11-15, 18 and 25-29 are text, with a null shown as blank.
                        ' Dates such as DateOfDeposit and ChallanDate are shown in whatever text
                        ' form the reader value converts to.
                        sprChallan_Sheet1.Cells(intLoop, 1).Text = IIf(IsDBNull(dtReader("ChallanID")) = True, "", dtReader("ChallanID"))
                        sprChallan_Sheet1.Cells(intLoop, 2).Text = IIf(IsDBNull(dtReader("UpdationMode")) = True, "", dtReader("UpdationMode"))
                        sprChallan_Sheet1.Cells(intLoop, 3).Text = IIf(IsDBNull(dtReader("TDSSection")) = True, "", dtReader("TDSSection"))
                        ' Columns 4-10 go through Val, so the cells hold numbers and a null
                        ' becomes 0; column 10 is the total deposited, read from the table, not
                        ' summed here.
                        sprChallan_Sheet1.Cells(intLoop, 4).Value = vb.Val(IIf(IsDBNull(dtReader("TDS")) = True, 0, dtReader("TDS")))
                        sprChallan_Sheet1.Cells(intLoop, 5).Value = vb.Val(IIf(IsDBNull(dtReader("Surcharge")) = True, 0, dtReader("Surcharge")))
                        sprChallan_Sheet1.Cells(intLoop, 6).Value = vb.Val(IIf(IsDBNull(dtReader("EduCess")) = True, 0, dtReader("EduCess")))
                        sprChallan_Sheet1.Cells(intLoop, 7).Value = vb.Val(IIf(IsDBNull(dtReader("Interest")) = True, 0, dtReader("Interest")))
                        sprChallan_Sheet1.Cells(intLoop, 8).Value = vb.Val(IIf(IsDBNull(dtReader("Fees")) = True, 0, dtReader("Fees")))
                        sprChallan_Sheet1.Cells(intLoop, 9).Value = vb.Val(IIf(IsDBNull(dtReader("Other")) = True, 0, dtReader("Other")))
                        sprChallan_Sheet1.Cells(intLoop, 10).Value = vb.Val(IIf(IsDBNull(dtReader("TotalTaxDeposited")) = True, 0, dtReader("TotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(intLoop, 11).Text = IIf(IsDBNull(dtReader("ModeOfDeposite")) = True, "", dtReader("ModeOfDeposite"))
                        sprChallan_Sheet1.Cells(intLoop, 12).Text = IIf(IsDBNull(dtReader("BSRCode")) = True, "", dtReader("BSRCode"))
                        sprChallan_Sheet1.Cells(intLoop, 13).Text = IIf(IsDBNull(dtReader("ChallanNo")) = True, "", dtReader("ChallanNo"))
                        sprChallan_Sheet1.Cells(intLoop, 14).Text = IIf(IsDBNull(dtReader("DateOfDeposit")) = True, "", dtReader("DateOfDeposit"))
                        sprChallan_Sheet1.Cells(intLoop, 15).Text = IIf(IsDBNull(dtReader("MinorHead")) = True, "", dtReader("MinorHead"))
                        ' Interest2 and Other2 are stored as raw reader values, 0 when null,
                        ' without going through Val.
                        sprChallan_Sheet1.Cells(intLoop, 16).Value = IIf(IsDBNull(dtReader("Interest2")) = True, 0, dtReader("Interest2"))
                        sprChallan_Sheet1.Cells(intLoop, 17).Value = IIf(IsDBNull(dtReader("Other2")) = True, 0, dtReader("Other2"))
                        sprChallan_Sheet1.Cells(intLoop, 18).Text = IIf(IsDBNull(dtReader("MajorHead")) = True, "", dtReader("MajorHead"))
                        ' Column 19 is always cleared. Column 20 receives PendingBalance as text,
                        ' and a null shows as 0.
                        sprChallan_Sheet1.Cells(intLoop, 19).Text = ""
                        sprChallan_Sheet1.Cells(intLoop, 20).Text = IIf(IsDBNull(dtReader("PendingBalance")) = True, 0, dtReader("PendingBalance"))
                        ' Columns 21-24 carry the previous total, BSR code, challan number and
                        ' deposit date, and are filled only when the return type reads Revised.
                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(intLoop, 21).Text = IIf(IsDBNull(dtReader("LastTotalTaxDeposited")) = True, 0, dtReader("LastTotalTaxDeposited"))
                            sprChallan_Sheet1.Cells(intLoop, 22).Text = IIf(IsDBNull(dtReader("LastBSRCode")) = True, "", dtReader("LastBSRCode"))
                            sprChallan_Sheet1.Cells(intLoop, 23).Text = IIf(IsDBNull(dtReader("LastChallanNo")) = True, "", dtReader("LastChallanNo"))
                            sprChallan_Sheet1.Cells(intLoop, 24).Text = IIf(IsDBNull(dtReader("LastDateOfDeposit")) = True, "", dtReader("LastDateOfDeposit"))
                        End If
                        sprChallan_Sheet1.Cells(intLoop, 25).Text = IIf(IsDBNull(dtReader("ChallanDate")) = True, "", dtReader("ChallanDate"))
                        sprChallan_Sheet1.Cells(intLoop, 26).Text = IIf(IsDBNull(dtReader("ChequeNo")) = True, "", dtReader("ChequeNo"))
                        sprChallan_Sheet1.Cells(intLoop, 27).Text = IIf(IsDBNull(dtReader("ChequeDate")) = True, "", dtReader("ChequeDate"))
                        sprChallan_Sheet1.Cells(intLoop, 28).Text = IIf(IsDBNull(dtReader("DrawanOnBank")) = True, "", dtReader("DrawanOnBank"))
                        sprChallan_Sheet1.Cells(intLoop, 29).Text = IIf(IsDBNull(dtReader("ReceivingBank")) = True, "", dtReader("ReceivingBank"))
                        ' intLoop now counts rows written so far, and the next query continues
                        ' from it.
                        intLoop = intLoop + 1
                    End While
                    dtReader.Close()
                Else
                    ' MySQL copy of the tagged-challan loop. Any change to the column mapping has
                    ' to be made in all six row loops in this method to keep the grid the same
                    ' across engines and paths.
                    dbtReaderMySql = GetReaderMysql(sql)
                    While dbtReaderMySql.Read
                        ' The same one-blank-row growth rule as the SQL Server loop applies here.
                        If intLoop >= sprChallan_Sheet1.RowCount - 1 Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If
                        ' The status codes and legend colours match the SQL Server loop exactly.
                        sprChallan_Sheet1.Cells(intLoop, 0).Text = IIf(IsDBNull(dbtReaderMySql("ChallanMatchStatus")) = True, "", dbtReaderMySql("ChallanMatchStatus"))
                        Select Case sprChallan_Sheet1.Cells(intLoop, 0).Text
                            Case "M"
                                sprChallan_Sheet1.Rows(intLoop).BackColor = lblMatch.BackColor
                            Case "P"
                                sprChallan_Sheet1.Rows(intLoop).BackColor = lblPartialMAtch.BackColor
                            Case "U", ""
                                sprChallan_Sheet1.Rows(intLoop).BackColor = lblUnmatch.BackColor
                        End Select
                        sprChallan_Sheet1.Cells(intLoop, 1).Text = IIf(IsDBNull(dbtReaderMySql("ChallanID")) = True, "", dbtReaderMySql("ChallanID"))
                        sprChallan_Sheet1.Cells(intLoop, 2).Text = IIf(IsDBNull(dbtReaderMySql("UpdationMode")) = True, "", dbtReaderMySql("UpdationMode"))
                        sprChallan_Sheet1.Cells(intLoop, 3).Text = IIf(IsDBNull(dbtReaderMySql("TDSSection")) = True, "", dbtReaderMySql("TDSSection"))
                        ' Numeric columns 4-10 are again converted with Val, so a null lands as 0.
                        sprChallan_Sheet1.Cells(intLoop, 4).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("TDS")) = True, 0, dbtReaderMySql("TDS")))
                        sprChallan_Sheet1.Cells(intLoop, 5).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("Surcharge")) = True, 0, dbtReaderMySql("Surcharge")))
                        sprChallan_Sheet1.Cells(intLoop, 6).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("EduCess")) = True, 0, dbtReaderMySql("EduCess")))
                        sprChallan_Sheet1.Cells(intLoop, 7).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("Interest")) = True, 0, dbtReaderMySql("Interest")))
                        sprChallan_Sheet1.Cells(intLoop, 8).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("Fees")) = True, 0, dbtReaderMySql("Fees")))
                        sprChallan_Sheet1.Cells(intLoop, 9).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("Other")) = True, 0, dbtReaderMySql("Other")))
                        sprChallan_Sheet1.Cells(intLoop, 10).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("TotalTaxDeposited")) = True, 0, dbtReaderMySql("TotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(intLoop, 11).Text = IIf(IsDBNull(dbtReaderMySql("ModeOfDeposite")) = True, "", dbtReaderMySql("ModeOfDeposite"))
                        sprChallan_Sheet1.Cells(intLoop, 12).Text = IIf(IsDBNull(dbtReaderMySql("BSRCode")) = True, "", dbtReaderMySql("BSRCode"))
                        sprChallan_Sheet1.Cells(intLoop, 13).Text = IIf(IsDBNull(dbtReaderMySql("ChallanNo")) = True, "", dbtReaderMySql("ChallanNo"))
                        sprChallan_Sheet1.Cells(intLoop, 14).Text = IIf(IsDBNull(dbtReaderMySql("DateOfDeposit")) = True, "", dbtReaderMySql("DateOfDeposit"))
                        sprChallan_Sheet1.Cells(intLoop, 15).Text = IIf(IsDBNull(dbtReaderMySql("MinorHead")) = True, "", dbtReaderMySql("MinorHead"))
                        sprChallan_Sheet1.Cells(intLoop, 16).Value = IIf(IsDBNull(dbtReaderMySql("Interest2")) = True, 0, dbtReaderMySql("Interest2"))
                        sprChallan_Sheet1.Cells(intLoop, 17).Value = IIf(IsDBNull(dbtReaderMySql("Other2")) = True, 0, dbtReaderMySql("Other2"))
                        sprChallan_Sheet1.Cells(intLoop, 18).Text = IIf(IsDBNull(dbtReaderMySql("MajorHead")) = True, "", dbtReaderMySql("MajorHead"))
                        sprChallan_Sheet1.Cells(intLoop, 19).Text = ""
                        ' PendingBalance goes into column 20 as text here too, 0 when null.
                        sprChallan_Sheet1.Cells(intLoop, 20).Text = IIf(IsDBNull(dbtReaderMySql("PendingBalance")) = True, 0, dbtReaderMySql("PendingBalance"))
                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(intLoop, 21).Text = IIf(IsDBNull(dbtReaderMySql("LastTotalTaxDeposited")) = True, 0, dbtReaderMySql("LastTotalTaxDeposited"))
                            sprChallan_Sheet1.Cells(intLoop, 22).Text = IIf(IsDBNull(dbtReaderMySql("LastBSRCode")) = True, "", dbtReaderMySql("LastBSRCode"))
                            sprChallan_Sheet1.Cells(intLoop, 23).Text = IIf(IsDBNull(dbtReaderMySql("LastChallanNo")) = True, "", dbtReaderMySql("LastChallanNo"))
                            sprChallan_Sheet1.Cells(intLoop, 24).Text = IIf(IsDBNull(dbtReaderMySql("LastDateOfDeposit")) = True, "", dbtReaderMySql("LastDateOfDeposit"))
                        End If
                        sprChallan_Sheet1.Cells(intLoop, 25).Text = IIf(IsDBNull(dbtReaderMySql("ChallanDate")) = True, "", dbtReaderMySql("ChallanDate"))
                        sprChallan_Sheet1.Cells(intLoop, 26).Text = IIf(IsDBNull(dbtReaderMySql("ChequeNo")) = True, "", dbtReaderMySql("ChequeNo"))
                        sprChallan_Sheet1.Cells(intLoop, 27).Text = IIf(IsDBNull(dbtReaderMySql("ChequeDate")) = True, "", dbtReaderMySql("ChequeDate"))
                        sprChallan_Sheet1.Cells(intLoop, 28).Text = IIf(IsDBNull(dbtReaderMySql("DrawanOnBank")) = True, "", dbtReaderMySql("DrawanOnBank"))
                        sprChallan_Sheet1.Cells(intLoop, 29).Text = IIf(IsDBNull(dbtReaderMySql("ReceivingBank")) = True, "", dbtReaderMySql("ReceivingBank"))
                        ' The row position keeps counting so the untagged pass below appends after
                        ' these rows.
                        intLoop = intLoop + 1
                    End While
                    dbtReaderMySql.Close()
                End If
            End If

            ' Second pass for Original returns: every other 26Q challan of this assessee, FY and
            ' return type, and of the quarter unless it is "All". NOT IN removes the tagged IDs
            ' already shown, so no challan appears twice; no Branch condition applies to this
            ' pass.
            If str <> "" Then
                If cboQuarter.Text = "All" Then
                    ' Every quarter, tagged IDs excluded.
                    sql = "Select * From " & frmTDSComputationTag & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "' " & _
                        " And ReturnType ='" & cboReturnType.Text & "' And FormType ='26Q'" & _
                        " And ChallanID NOT IN(" & str & ") "
                Else
                    ' One quarter, tagged IDs excluded.
                    sql = "Select * From " & frmTDSComputationTag & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "' " & _
                        " And Quarter ='" & cboQuarter.Text & "' And ReturnType ='" & cboReturnType.Text & "' And FormType ='26Q'" & _
                        " And ChallanID NOT IN(" & str & ") "
                End If
            Else
                ' With an empty str there is nothing to exclude, so the NOT IN clause is left out;
                ' an empty IN list would not be valid SQL.
                If cboQuarter.Text = "All" Then
                    ' Every quarter, nothing to exclude.
                    sql = "Select * From " & frmTDSComputationTag & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "' " & _
                        " And FormType ='26Q' And ReturnType ='" & cboReturnType.Text & "'"
                Else
                    ' One quarter, nothing to exclude.
                    sql = "Select * From " & frmTDSComputationTag & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "' " & _
                        " And FormType ='26Q' And Quarter ='" & cboQuarter.Text & "' And ReturnType ='" & cboReturnType.Text & "'"
                End If
            End If

            ' Rows continue from intLoop, so these untagged challans land below the tagged ones.
            ' For example, 3 tagged challans fill rows 0-2 and the first untagged challan goes to
            ' row 3.
            If TaxPro_TDS.blnIsMySql = False Then
                dtReader = GetReader(sql)
                While dtReader.Read
                    ' The growth check uses the current RowCount, which the first pass may already
                    ' have raised above 20.
                    If intLoop >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    ' The status column and row colour follow the same M, P, U or blank mapping as
                    ' the first pass.
                    sprChallan_Sheet1.Cells(intLoop, 0).Text = IIf(IsDBNull(dtReader("ChallanMatchStatus")) = True, "", dtReader("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(intLoop, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(intLoop).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(intLoop).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(intLoop).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(intLoop, 1).Text = IIf(IsDBNull(dtReader("ChallanID")) = True, "", dtReader("ChallanID"))
                    sprChallan_Sheet1.Cells(intLoop, 2).Text = IIf(IsDBNull(dtReader("UpdationMode")) = True, "", dtReader("UpdationMode"))
                    sprChallan_Sheet1.Cells(intLoop, 3).Text = IIf(IsDBNull(dtReader("TDSSection")) = True, "", dtReader("TDSSection"))
                    ' Tax amounts are stored as numbers through Val; nulls become 0.
                    sprChallan_Sheet1.Cells(intLoop, 4).Value = vb.Val(IIf(IsDBNull(dtReader("TDS")) = True, 0, dtReader("TDS")))
                    sprChallan_Sheet1.Cells(intLoop, 5).Value = vb.Val(IIf(IsDBNull(dtReader("Surcharge")) = True, 0, dtReader("Surcharge")))
                    sprChallan_Sheet1.Cells(intLoop, 6).Value = vb.Val(IIf(IsDBNull(dtReader("EduCess")) = True, 0, dtReader("EduCess")))
                    sprChallan_Sheet1.Cells(intLoop, 7).Value = vb.Val(IIf(IsDBNull(dtReader("Interest")) = True, 0, dtReader("Interest")))
                    sprChallan_Sheet1.Cells(intLoop, 8).Value = vb.Val(IIf(IsDBNull(dtReader("Fees")) = True, 0, dtReader("Fees")))
                    sprChallan_Sheet1.Cells(intLoop, 9).Value = vb.Val(IIf(IsDBNull(dtReader("Other")) = True, 0, dtReader("Other")))
                    sprChallan_Sheet1.Cells(intLoop, 10).Value = vb.Val(IIf(IsDBNull(dtReader("TotalTaxDeposited")) = True, 0, dtReader("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(intLoop, 11).Text = IIf(IsDBNull(dtReader("ModeOfDeposite")) = True, "", dtReader("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(intLoop, 12).Text = IIf(IsDBNull(dtReader("BSRCode")) = True, "", dtReader("BSRCode"))
                    sprChallan_Sheet1.Cells(intLoop, 13).Text = IIf(IsDBNull(dtReader("ChallanNo")) = True, "", dtReader("ChallanNo"))
                    sprChallan_Sheet1.Cells(intLoop, 14).Text = IIf(IsDBNull(dtReader("DateOfDeposit")) = True, "", dtReader("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(intLoop, 15).Text = IIf(IsDBNull(dtReader("MinorHead")) = True, "", dtReader("MinorHead"))
                    ' Interest2 and Other2 keep their raw reader values, as in the first pass.
                    sprChallan_Sheet1.Cells(intLoop, 16).Value = IIf(IsDBNull(dtReader("Interest2")) = True, 0, dtReader("Interest2"))
                    sprChallan_Sheet1.Cells(intLoop, 17).Value = IIf(IsDBNull(dtReader("Other2")) = True, 0, dtReader("Other2"))
                    sprChallan_Sheet1.Cells(intLoop, 18).Text = IIf(IsDBNull(dtReader("MajorHead")) = True, "", dtReader("MajorHead"))
                    sprChallan_Sheet1.Cells(intLoop, 19).Text = ""
                    ' Pending balance is written as text, 0 when null; column 19 above is always
                    ' blank.
                    sprChallan_Sheet1.Cells(intLoop, 20).Text = IIf(IsDBNull(dtReader("PendingBalance")) = True, 0, dtReader("PendingBalance"))
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(intLoop, 21).Text = IIf(IsDBNull(dtReader("LastTotalTaxDeposited")) = True, 0, dtReader("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(intLoop, 22).Text = IIf(IsDBNull(dtReader("LastBSRCode")) = True, "", dtReader("LastBSRCode"))
                        sprChallan_Sheet1.Cells(intLoop, 23).Text = IIf(IsDBNull(dtReader("LastChallanNo")) = True, "", dtReader("LastChallanNo"))
                        sprChallan_Sheet1.Cells(intLoop, 24).Text = IIf(IsDBNull(dtReader("LastDateOfDeposit")) = True, "", dtReader("LastDateOfDeposit"))
                    End If
                    sprChallan_Sheet1.Cells(intLoop, 25).Text = IIf(IsDBNull(dtReader("ChallanDate")) = True, "", dtReader("ChallanDate"))
                    sprChallan_Sheet1.Cells(intLoop, 26).Text = IIf(IsDBNull(dtReader("ChequeNo")) = True, "", dtReader("ChequeNo"))
                    sprChallan_Sheet1.Cells(intLoop, 27).Text = IIf(IsDBNull(dtReader("ChequeDate")) = True, "", dtReader("ChequeDate"))
                    sprChallan_Sheet1.Cells(intLoop, 28).Text = IIf(IsDBNull(dtReader("DrawanOnBank")) = True, "", dtReader("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(intLoop, 29).Text = IIf(IsDBNull(dtReader("ReceivingBank")) = True, "", dtReader("ReceivingBank"))
                    ' Advancing intLoop here keeps each challan on its own row.
                    intLoop = intLoop + 1
                End While
                dtReader.Close()
            Else
                ' MySQL copy of the untagged-challan loop, with the same column mapping and growth
                ' rule.
                dbtReaderMySql = GetReaderMysql(sql)
                While dbtReaderMySql.Read
                    If intLoop >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    ' Status text decides the row colour exactly as in the other loops.
                    sprChallan_Sheet1.Cells(intLoop, 0).Text = IIf(IsDBNull(dbtReaderMySql("ChallanMatchStatus")) = True, "", dbtReaderMySql("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(intLoop, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(intLoop).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(intLoop).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(intLoop).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(intLoop, 1).Text = IIf(IsDBNull(dbtReaderMySql("ChallanID")) = True, "", dbtReaderMySql("ChallanID"))
                    sprChallan_Sheet1.Cells(intLoop, 2).Text = IIf(IsDBNull(dbtReaderMySql("UpdationMode")) = True, "", dbtReaderMySql("UpdationMode"))
                    sprChallan_Sheet1.Cells(intLoop, 3).Text = IIf(IsDBNull(dbtReaderMySql("TDSSection")) = True, "", dbtReaderMySql("TDSSection"))
                    ' Columns 4-10 are numbers via Val, with 0 for null.
                    sprChallan_Sheet1.Cells(intLoop, 4).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("TDS")) = True, 0, dbtReaderMySql("TDS")))
                    sprChallan_Sheet1.Cells(intLoop, 5).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("Surcharge")) = True, 0, dbtReaderMySql("Surcharge")))
                    sprChallan_Sheet1.Cells(intLoop, 6).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("EduCess")) = True, 0, dbtReaderMySql("EduCess")))
                    sprChallan_Sheet1.Cells(intLoop, 7).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("Interest")) = True, 0, dbtReaderMySql("Interest")))
                    sprChallan_Sheet1.Cells(intLoop, 8).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("Fees")) = True, 0, dbtReaderMySql("Fees")))
                    sprChallan_Sheet1.Cells(intLoop, 9).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("Other")) = True, 0, dbtReaderMySql("Other")))
                    sprChallan_Sheet1.Cells(intLoop, 10).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("TotalTaxDeposited")) = True, 0, dbtReaderMySql("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(intLoop, 11).Text = IIf(IsDBNull(dbtReaderMySql("ModeOfDeposite")) = True, "", dbtReaderMySql("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(intLoop, 12).Text = IIf(IsDBNull(dbtReaderMySql("BSRCode")) = True, "", dbtReaderMySql("BSRCode"))
                    sprChallan_Sheet1.Cells(intLoop, 13).Text = IIf(IsDBNull(dbtReaderMySql("ChallanNo")) = True, "", dbtReaderMySql("ChallanNo"))
                    sprChallan_Sheet1.Cells(intLoop, 14).Text = IIf(IsDBNull(dbtReaderMySql("DateOfDeposit")) = True, "", dbtReaderMySql("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(intLoop, 15).Text = IIf(IsDBNull(dbtReaderMySql("MinorHead")) = True, "", dbtReaderMySql("MinorHead"))
                    sprChallan_Sheet1.Cells(intLoop, 16).Value = IIf(IsDBNull(dbtReaderMySql("Interest2")) = True, 0, dbtReaderMySql("Interest2"))
                    sprChallan_Sheet1.Cells(intLoop, 17).Value = IIf(IsDBNull(dbtReaderMySql("Other2")) = True, 0, dbtReaderMySql("Other2"))
                    sprChallan_Sheet1.Cells(intLoop, 18).Text = IIf(IsDBNull(dbtReaderMySql("MajorHead")) = True, "", dbtReaderMySql("MajorHead"))
                    sprChallan_Sheet1.Cells(intLoop, 19).Text = ""
                    ' Column 20 receives PendingBalance as text.
                    sprChallan_Sheet1.Cells(intLoop, 20).Text = IIf(IsDBNull(dbtReaderMySql("PendingBalance")) = True, 0, dbtReaderMySql("PendingBalance"))
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(intLoop, 21).Text = IIf(IsDBNull(dbtReaderMySql("LastTotalTaxDeposited")) = True, 0, dbtReaderMySql("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(intLoop, 22).Text = IIf(IsDBNull(dbtReaderMySql("LastBSRCode")) = True, "", dbtReaderMySql("LastBSRCode"))
                        sprChallan_Sheet1.Cells(intLoop, 23).Text = IIf(IsDBNull(dbtReaderMySql("LastChallanNo")) = True, "", dbtReaderMySql("LastChallanNo"))
                        sprChallan_Sheet1.Cells(intLoop, 24).Text = IIf(IsDBNull(dbtReaderMySql("LastDateOfDeposit")) = True, "", dbtReaderMySql("LastDateOfDeposit"))
                    End If
                    sprChallan_Sheet1.Cells(intLoop, 25).Text = IIf(IsDBNull(dbtReaderMySql("ChallanDate")) = True, "", dbtReaderMySql("ChallanDate"))
                    sprChallan_Sheet1.Cells(intLoop, 26).Text = IIf(IsDBNull(dbtReaderMySql("ChequeNo")) = True, "", dbtReaderMySql("ChequeNo"))
                    sprChallan_Sheet1.Cells(intLoop, 27).Text = IIf(IsDBNull(dbtReaderMySql("ChequeDate")) = True, "", dbtReaderMySql("ChequeDate"))
                    sprChallan_Sheet1.Cells(intLoop, 28).Text = IIf(IsDBNull(dbtReaderMySql("DrawanOnBank")) = True, "", dbtReaderMySql("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(intLoop, 29).Text = IIf(IsDBNull(dbtReaderMySql("ReceivingBank")) = True, "", dbtReaderMySql("ReceivingBank"))
                    ' The final intLoop equals the number of challans written across both passes.
                    intLoop = intLoop + 1
                End While
                dbtReaderMySql.Close()
            End If


        Else
            ' Non-Original returns: a single query lists the 26Q challans for the assessee, FY,
            ' return type and, unless "All", quarter. Neither the branch nor the transaction tags
            ' are used here.
            If cboQuarter.Text = "All" Then
                sql = "Select * From " & frmTDSComputationTag & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "'" & _
                    " And ReturnType ='" & cboReturnType.Text & "' And FormType='26Q'"
            Else
                ' One-quarter form of the same query; the quarter text is added as a quoted
                ' condition.
                sql = "Select * From " & frmTDSComputationTag & " Where AssesseeNo=" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "'" & _
                    " And Quarter ='" & cboQuarter.Text & "'And ReturnType ='" & cboReturnType.Text & "' And FormType='26Q'"
            End If
            ' The grid is reset here as well, since this path skips the reset done on the Original
            ' path.
            sprChallan_Sheet1.RowCount = 0
            sprChallan_Sheet1.RowCount = 20
            intLoop = 0
            ' Rows start at 0 and the sheet grows one row at a time once writing reaches its last
            ' row, keeping one blank row at the end.
            If TaxPro_TDS.blnIsMySql = False Then
                dtReader = GetReader(sql)
                While dtReader.Read
                    If intLoop >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    ' Column 0 gets the match status, and M, P and U or blank pick the legend
                    ' colours for the whole row.
                    sprChallan_Sheet1.Cells(intLoop, 0).Text = IIf(IsDBNull(dtReader("ChallanMatchStatus")) = True, "", dtReader("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(intLoop, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(intLoop).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(intLoop).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(intLoop).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(intLoop, 1).Text = IIf(IsDBNull(dtReader("ChallanID")) = True, "", dtReader("ChallanID"))
                    sprChallan_Sheet1.Cells(intLoop, 2).Text = IIf(IsDBNull(dtReader("UpdationMode")) = True, "", dtReader("UpdationMode"))
                    sprChallan_Sheet1.Cells(intLoop, 3).Text = IIf(IsDBNull(dtReader("TDSSection")) = True, "", dtReader("TDSSection"))
                    ' Columns 4-10 hold numbers through Val, with null read as 0.
                    sprChallan_Sheet1.Cells(intLoop, 4).Value = vb.Val(IIf(IsDBNull(dtReader("TDS")) = True, 0, dtReader("TDS")))
                    sprChallan_Sheet1.Cells(intLoop, 5).Value = vb.Val(IIf(IsDBNull(dtReader("Surcharge")) = True, 0, dtReader("Surcharge")))
                    sprChallan_Sheet1.Cells(intLoop, 6).Value = vb.Val(IIf(IsDBNull(dtReader("EduCess")) = True, 0, dtReader("EduCess")))
                    sprChallan_Sheet1.Cells(intLoop, 7).Value = vb.Val(IIf(IsDBNull(dtReader("Interest")) = True, 0, dtReader("Interest")))
                    sprChallan_Sheet1.Cells(intLoop, 8).Value = vb.Val(IIf(IsDBNull(dtReader("Fees")) = True, 0, dtReader("Fees")))
                    sprChallan_Sheet1.Cells(intLoop, 9).Value = vb.Val(IIf(IsDBNull(dtReader("Other")) = True, 0, dtReader("Other")))
                    sprChallan_Sheet1.Cells(intLoop, 10).Value = vb.Val(IIf(IsDBNull(dtReader("TotalTaxDeposited")) = True, 0, dtReader("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(intLoop, 11).Text = IIf(IsDBNull(dtReader("ModeOfDeposite")) = True, "", dtReader("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(intLoop, 12).Text = IIf(IsDBNull(dtReader("BSRCode")) = True, "", dtReader("BSRCode"))
                    sprChallan_Sheet1.Cells(intLoop, 13).Text = IIf(IsDBNull(dtReader("ChallanNo")) = True, "", dtReader("ChallanNo"))
                    sprChallan_Sheet1.Cells(intLoop, 14).Text = IIf(IsDBNull(dtReader("DateOfDeposit")) = True, "", dtReader("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(intLoop, 15).Text = IIf(IsDBNull(dtReader("MinorHead")) = True, "", dtReader("MinorHead"))
                    ' Interest2 and Other2 are raw reader values, 0 when null.
                    sprChallan_Sheet1.Cells(intLoop, 16).Value = IIf(IsDBNull(dtReader("Interest2")) = True, 0, dtReader("Interest2"))
                    sprChallan_Sheet1.Cells(intLoop, 17).Value = IIf(IsDBNull(dtReader("Other2")) = True, 0, dtReader("Other2"))
                    sprChallan_Sheet1.Cells(intLoop, 18).Text = IIf(IsDBNull(dtReader("ChequeNo")) = True, "", dtReader("ChequeNo"))
                    sprChallan_Sheet1.Cells(intLoop, 18).Text = IIf(IsDBNull(dtReader("MajorHead")) = True, "", dtReader("MajorHead"))
                    sprChallan_Sheet1.Cells(intLoop, 19).Text = ""
                    ' Column 20 shows PendingBalance as text, 0 when null.
                    sprChallan_Sheet1.Cells(intLoop, 20).Text = IIf(IsDBNull(dtReader("PendingBalance")) = True, 0, dtReader("PendingBalance"))
                    ' Revised returns fill columns 21-24 with the previous total, BSR code,
                    ' challan number and deposit date; for other return types these cells stay
                    ' blank after the reset.
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(intLoop, 21).Text = IIf(IsDBNull(dtReader("LastTotalTaxDeposited")) = True, 0, dtReader("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(intLoop, 22).Text = IIf(IsDBNull(dtReader("LastBSRCode")) = True, "", dtReader("LastBSRCode"))
                        sprChallan_Sheet1.Cells(intLoop, 23).Text = IIf(IsDBNull(dtReader("LastChallanNo")) = True, "", dtReader("LastChallanNo"))
                        sprChallan_Sheet1.Cells(intLoop, 24).Text = IIf(IsDBNull(dtReader("LastDateOfDeposit")) = True, "", dtReader("LastDateOfDeposit"))
                    End If
                    ' Cheque and bank details go into columns 26-29 as text, blank when null.
                    sprChallan_Sheet1.Cells(intLoop, 25).Text = IIf(IsDBNull(dtReader("ChallanDate")) = True, "", dtReader("ChallanDate"))
                    sprChallan_Sheet1.Cells(intLoop, 26).Text = IIf(IsDBNull(dtReader("ChequeNo")) = True, "", dtReader("ChequeNo"))
                    sprChallan_Sheet1.Cells(intLoop, 27).Text = IIf(IsDBNull(dtReader("ChequeDate")) = True, "", dtReader("ChequeDate"))
                    sprChallan_Sheet1.Cells(intLoop, 28).Text = IIf(IsDBNull(dtReader("DrawanOnBank")) = True, "", dtReader("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(intLoop, 29).Text = IIf(IsDBNull(dtReader("ReceivingBank")) = True, "", dtReader("ReceivingBank"))
                    ' Each challan read takes the next row.
                    intLoop = intLoop + 1
                End While
                dtReader.Close()
            Else
                ' MySQL copy of the non-Original loop, with the same column mapping.
                dbtReaderMySql = GetReaderMysql(sql)
                While dbtReaderMySql.Read
                    If intLoop >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    ' The same status-to-colour mapping as the SQL Server loop.
                    sprChallan_Sheet1.Cells(intLoop, 0).Text = IIf(IsDBNull(dbtReaderMySql("ChallanMatchStatus")) = True, "", dbtReaderMySql("ChallanMatchStatus"))
                    Select Case sprChallan_Sheet1.Cells(intLoop, 0).Text
                        Case "M"
                            sprChallan_Sheet1.Rows(intLoop).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(intLoop).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(intLoop).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(intLoop, 1).Text = IIf(IsDBNull(dbtReaderMySql("ChallanID")) = True, "", dbtReaderMySql("ChallanID"))
                    sprChallan_Sheet1.Cells(intLoop, 2).Text = IIf(IsDBNull(dbtReaderMySql("UpdationMode")) = True, "", dbtReaderMySql("UpdationMode"))
                    sprChallan_Sheet1.Cells(intLoop, 3).Text = IIf(IsDBNull(dbtReaderMySql("TDSSection")) = True, "", dbtReaderMySql("TDSSection"))
                    ' Numeric columns through Val, null read as 0.
                    sprChallan_Sheet1.Cells(intLoop, 4).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("TDS")) = True, 0, dbtReaderMySql("TDS")))
                    sprChallan_Sheet1.Cells(intLoop, 5).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("Surcharge")) = True, 0, dbtReaderMySql("Surcharge")))
                    sprChallan_Sheet1.Cells(intLoop, 6).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("EduCess")) = True, 0, dbtReaderMySql("EduCess")))
                    sprChallan_Sheet1.Cells(intLoop, 7).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("Interest")) = True, 0, dbtReaderMySql("Interest")))
                    sprChallan_Sheet1.Cells(intLoop, 8).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("Fees")) = True, 0, dbtReaderMySql("Fees")))
                    sprChallan_Sheet1.Cells(intLoop, 9).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("Other")) = True, 0, dbtReaderMySql("Other")))
                    sprChallan_Sheet1.Cells(intLoop, 10).Value = vb.Val(IIf(IsDBNull(dbtReaderMySql("TotalTaxDeposited")) = True, 0, dbtReaderMySql("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(intLoop, 11).Text = IIf(IsDBNull(dbtReaderMySql("ModeOfDeposite")) = True, "", dbtReaderMySql("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(intLoop, 12).Text = IIf(IsDBNull(dbtReaderMySql("BSRCode")) = True, "", dbtReaderMySql("BSRCode"))
                    sprChallan_Sheet1.Cells(intLoop, 13).Text = IIf(IsDBNull(dbtReaderMySql("ChallanNo")) = True, "", dbtReaderMySql("ChallanNo"))
                    sprChallan_Sheet1.Cells(intLoop, 14).Text = IIf(IsDBNull(dbtReaderMySql("DateOfDeposit")) = True, "", dbtReaderMySql("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(intLoop, 15).Text = IIf(IsDBNull(dbtReaderMySql("MinorHead")) = True, "", dbtReaderMySql("MinorHead"))
                    sprChallan_Sheet1.Cells(intLoop, 16).Value = IIf(IsDBNull(dbtReaderMySql("Interest2")) = True, 0, dbtReaderMySql("Interest2"))
                    sprChallan_Sheet1.Cells(intLoop, 17).Value = IIf(IsDBNull(dbtReaderMySql("Other2")) = True, 0, dbtReaderMySql("Other2"))
                    sprChallan_Sheet1.Cells(intLoop, 18).Text = IIf(IsDBNull(dbtReaderMySql("ChequeNo")) = True, "", dbtReaderMySql("ChequeNo"))
                    sprChallan_Sheet1.Cells(intLoop, 18).Text = IIf(IsDBNull(dbtReaderMySql("MajorHead")) = True, "", dbtReaderMySql("MajorHead"))
                    sprChallan_Sheet1.Cells(intLoop, 19).Text = ""
                    ' Pending balance as text, 0 when null.
                    sprChallan_Sheet1.Cells(intLoop, 20).Text = IIf(IsDBNull(dbtReaderMySql("PendingBalance")) = True, 0, dbtReaderMySql("PendingBalance"))
                    ' Previous-deposit columns 21-24 are filled only for Revised returns.
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(intLoop, 21).Text = IIf(IsDBNull(dbtReaderMySql("LastTotalTaxDeposited")) = True, 0, dbtReaderMySql("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(intLoop, 22).Text = IIf(IsDBNull(dbtReaderMySql("LastBSRCode")) = True, "", dbtReaderMySql("LastBSRCode"))
                        sprChallan_Sheet1.Cells(intLoop, 23).Text = IIf(IsDBNull(dbtReaderMySql("LastChallanNo")) = True, "", dbtReaderMySql("LastChallanNo"))
                        sprChallan_Sheet1.Cells(intLoop, 24).Text = IIf(IsDBNull(dbtReaderMySql("LastDateOfDeposit")) = True, "", dbtReaderMySql("LastDateOfDeposit"))
                    End If
                    sprChallan_Sheet1.Cells(intLoop, 25).Text = IIf(IsDBNull(dbtReaderMySql("ChallanDate")) = True, "", dbtReaderMySql("ChallanDate"))
                    sprChallan_Sheet1.Cells(intLoop, 26).Text = IIf(IsDBNull(dbtReaderMySql("ChequeNo")) = True, "", dbtReaderMySql("ChequeNo"))
                    sprChallan_Sheet1.Cells(intLoop, 27).Text = IIf(IsDBNull(dbtReaderMySql("ChequeDate")) = True, "", dbtReaderMySql("ChequeDate"))
                    sprChallan_Sheet1.Cells(intLoop, 28).Text = IIf(IsDBNull(dbtReaderMySql("DrawanOnBank")) = True, "", dbtReaderMySql("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(intLoop, 29).Text = IIf(IsDBNull(dbtReaderMySql("ReceivingBank")) = True, "", dbtReaderMySql("ReceivingBank"))
                    ' Each challan read takes the next row.
                    intLoop = intLoop + 1
                End While
                dbtReaderMySql.Close()
            End If

        End If


        ' Adds one numbered entry per filled grid row, counted by NonEmptyRowCount. For example, 3
        ' loaded challans give intRow = 2 and the items "1", "2", "3" after "All" and
        ' "NotPrepared". With no challans intRow is -1 and nothing is added.
        Dim intRow As Integer
        intRow = Me.sprChallan_Sheet1.NonEmptyRowCount - 1
        intLoop = 0
        While intLoop <= intRow
            ' Numbers are 1-based, so entry "1" stands for grid row 0.
            cboChallanID.Items.Add((intLoop + 1).ToString)
            intLoop = intLoop + 1
        End While
        ' blnFormLoad is True only while index 0 ("All") is selected and is reset straight after.
        ' Code reacting to the selection change can read it to tell that the selection was made
        ' here.
        blnFormLoad = True
        cboChallanID.SelectedIndex = 0
        blnFormLoad = False
' Finish is the single exit point and is reached both on normal completion and after the error
' handler.
Finish:
        Exit Sub
' The error handler shows the method name with the error text and resumes at Finish, so the
' exception does not reach the caller.
Err:
        MsgBox("Error at frmNonSalaryTDS : LoadChallanDetails " & vbCrLf & Err.Description, vb.MsgBoxStyle.Information)
        Resume Finish

    End Sub

#End Region

End Class
