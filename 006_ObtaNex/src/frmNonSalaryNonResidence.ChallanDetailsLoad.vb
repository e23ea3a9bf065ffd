' Fills the challan grid and the challan-number dropdown of the non-resident TDS form from either
' SQL Server or MySQL, depending on TaxPro_TDS.blnIsMySql. For an Original return it first reads
' the challan IDs tagged on the selected transactions. It lists those challans first, then the
' remaining 27Q challans for the same assessee, FY, quarter and return type. Other return types
' list every matching 27Q challan in one pass. Every query string is built by concatenation, and
' text values pass through SqlText so quotes are escaped the way the active engine expects. After
' the grid is filled, the dropdown is rebuilt with one numbered entry per filled grid row.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Security

Imports MySql.Data.MySqlClient


Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
Imports HtmlAgilityPack

Imports OpenQA.Selenium
Imports OpenQA.Selenium.IE
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium.Chrome
Imports System.Globalization.CultureInfo
Imports System.Security.Cryptography
Imports System.ServiceModel.Security.Tokens

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds sprChallan_Sheet1 and cboChallanID from the current branch, quarter and return-type
    ''' selections, so it must run after lblFY, lblAssesseeNo and those combos hold their values.
    ''' Each database path reads through a forward-only reader and writes rows at a shared index i.
    ''' Because i is shared, the second Original query appends below the tagged challans instead of
    ''' overwriting them. Nothing is returned; the grid and dropdown are the result.
    ''' </summary>
    Private Sub LoadChallanDetails()
        Dim strSQL As String
        Dim stTable As String
        Dim dr As SqlDataReader
        Dim mySqlR As MySqlDataReader
        Dim i As Integer
        Dim j As Integer
        Dim strTagedChallan As String
        Dim StrChallanMatchStatus As String

        ' Clearing the selection before the items keeps the combo from pointing at an index that
        ' is about to disappear. The two fixed entries always take indexes 0 and 1, ahead of the
        ' numbered challans added at the end.
        cboChallanID.SelectedIndex = -1
        cboChallanID.Items.Clear()
        cboChallanID.Items.Add("All")
        cboChallanID.Items.Add("NotPrepared")

        ' The transaction table is per financial year, so its name embeds lblFY.Text. Square
        ' brackets for SQL Server and backticks for MySQL are each engine's identifier quoting, so
        ' the built name is read as one identifier.
        If TaxPro_TDS.blnIsMySql = False Then
            stTable = "[TDS_NonResidentTDSTransaction_" & lblFY.Text & "]"
        Else
            stTable = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"
        End If
        ' Unlike the transaction table, the challan table has one fixed name, and rows are told
        ' apart by the FY and FormType columns in the queries below.
        Dim stComputationChallanTable As String
        stComputationChallanTable = "TDS_ComputationChallan"

        ' Both table checks run before any SELECT below touches these tables.
        CheckTDSComputationChallanTable()
        CheckNonResidentTDSTable("")


        ' A branch of "All" or blank drops the Branch condition, and a quarter of "All" drops the
        ' Quarter condition, which gives four query shapes. AssesseeNo is compared as a number, so
        ' lblAssesseeNo.Text is concatenated without quotes and without SqlText, while the text
        ' columns go through SqlText.
        If cboBranch.Text = "All" Or cboBranch.Text = "" Then
            If cboQuarter.Text = "All" Then
                strSQL = "Select Distinct TagedChallanID From " & stTable & " Where AssesseeNo =" & lblAssesseeNo.Text & "   And ReturnType = '" & SqlText(cboReturnType.Text) & "' "
            Else
                strSQL = "Select Distinct TagedChallanID From " & stTable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And  Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & SqlText(cboReturnType.Text) & "'"
            End If
        Else
            If cboQuarter.Text = "All" Then
                strSQL = "Select Distinct TagedChallanID From " & stTable & " Where AssesseeNo =" & lblAssesseeNo.Text & "   And ReturnType = '" & SqlText(cboReturnType.Text) & "' And Branch ='" & SqlText(cboBranch.Text) & "'"
            Else
                strSQL = "Select Distinct TagedChallanID From " & stTable & " Where AssesseeNo =" & lblAssesseeNo.Text & "  And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & SqlText(cboReturnType.Text) & "' And Branch ='" & SqlText(cboBranch.Text) & "'"
            End If
        End If
        ' The tagged IDs are collected here as a comma-separated list, such as "4,9,15", so they
        ' can be placed straight inside an IN (...) or NOT IN (...) clause below.
        strTagedChallan = ""

        ' The connection is checked once here, before the first reader is opened on either engine.
        DataGateway.CheckDatabaseConnection()
        ' Only Original returns use the tagged-challan split. Every other return type goes to the
        ' single query in the Else part further down.
        If cboReturnType.Text = "Original" Then
            If TaxPro_TDS.blnIsMySql = False Then
                ' The tagging query above runs only in this Original branch, so other return types
                ' never read the transaction table.
                dr = Connect.GetReader(strSQL)
                While dr.Read
                    ' Val turns a null, blank or non-numeric ID into 0, so only positive IDs reach
                    ' the list. For example, rows 0, 4 and 9 yield "4,9", and the DISTINCT in the
                    ' query keeps the same ID from being added twice.
                    If Val(dr("TagedChallanID")) > 0 Then
                        If strTagedChallan = "" Then
                            ' The first ID is written without a comma so the list never starts
                            ' with one. Each later ID is prefixed with ",".
                            strTagedChallan = dr("TagedChallanID").ToString
                        Else
                            strTagedChallan = strTagedChallan & "," & dr("TagedChallanID").ToString
                        End If
                    End If
                End While
                dr.Close()
            Else
                ' The MySQL path repeats the same positive-ID filter and comma joining through a
                ' MySqlDataReader.
                mySqlR = Connect.GetReaderMysql(strSQL)
                While mySqlR.Read()
                    If Val(mySqlR("TagedChallanID")) > 0 Then
                        If strTagedChallan = "" Then
                            strTagedChallan = mySqlR("TagedChallanID").ToString
                        Else
                            strTagedChallan = strTagedChallan & "," & mySqlR("TagedChallanID").ToString
                        End If
                    End If
                End While
                ' The reader is closed before the next query, so the next GetReaderMysql call does
                ' not meet a reader that is still open.
                mySqlR.Close()
            End If
            ' Setting RowCount to 0 first discards every old row and its back colour. Growing back
            ' to 20 then gives a blank sheet of the default size.
            sprChallan_Sheet1.RowCount = 0
            sprChallan_Sheet1.RowCount = 20

            ' i is the next grid row to write. It carries across both Original queries so the
            ' second query's rows follow the first query's rows.
            i = 0
            ' With no tagged IDs this block is skipped entirely, because an empty IN () list is
            ' not valid SQL.
            If strTagedChallan <> "" Then
                ' This query selects by ChallanID alone, with no FY, quarter or FormType
                ' condition, so every tagged challan is shown regardless of those fields.
                strSQL = "Select * From " & stComputationChallanTable & "  Where ChallanID IN (" & strTagedChallan & ")"
                If TaxPro_TDS.blnIsMySql = False Then
                    dr = Connect.GetReader(strSQL)
                    While dr.Read
                        ' The sheet grows by one row whenever i reaches the last row, which always
                        ' leaves one blank row below the data. For example, with 20 rows, writing
                        ' row 19 first raises RowCount to 21.
                        If i >= sprChallan_Sheet1.RowCount - 1 Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If
                        ' Column 0 holds the match status, with a null status shown as blank. The
                        ' cell text is then read back so the colour choice sees the same value the
                        ' user sees.
                        sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dr("ChallanMatchStatus")) = True, "", dr("ChallanMatchStatus"))
                        StrChallanMatchStatus = sprChallan_Sheet1.Cells(i, 0).Text
                        ' The row takes the back colour of the legend label for its status, so the
                        ' grid and legend share colours. A status other than M, P, U or blank
                        ' leaves the row's colour as it was after the reset.
                        Select Case StrChallanMatchStatus
                            Case "M"
                                sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                            Case "P"
                                sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                            ' A blank status, including one that was null in the database, is
                            ' coloured the same as "U".
                            Case "U", ""
                                sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        End Select
                        ' Columns 1–3 and 11–15 are copied as text, with null turned into "". The
                        ' numeric columns 4–10 go through Val, so null becomes 0 and numeric text
                        ' becomes a Double.
                        sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(dr("ChallanID")) = True, "", dr("ChallanID"))
                        sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(dr("UpdationMode")) = True, "", dr("UpdationMode"))
                        sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(dr("TDSSection")) = True, "", dr("TDSSection"))
                        sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(dr("TDS")) = True, 0, dr("TDS")))
                        sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(dr("Surcharge")) = True, 0, dr("Surcharge")))
                        sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(dr("EduCess")) = True, 0, dr("EduCess")))
                        sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(dr("Interest")) = True, 0, dr("Interest")))
                        sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(dr("Fees")) = True, 0, dr("Fees")))

                        sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(dr("Other")) = True, 0, dr("Other")))
                        sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(dr("TotalTaxDeposited")) = True, 0, dr("TotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(dr("ModeOfDeposite")) = True, "", dr("ModeOfDeposite"))
                        sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(dr("BSRCode")) = True, "", dr("BSRCode"))
                        sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(dr("ChallanNo")) = True, "", dr("ChallanNo"))
                        sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(dr("DateOfDeposit")) = True, "", dr("DateOfDeposit"))
                        sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(dr("MinorHead")) = True, "", dr("MinorHead"))
                        ' Interest2 and Other2 are stored without Val, so a non-null value keeps
                        ' the type the reader returned, and a null becomes the integer 0.
                        sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(dr("Interest2")) = True, 0, dr("Interest2"))
                        sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(dr("Other2")) = True, 0, dr("Other2"))
                        sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(dr("MajorHead")) = True, "", dr("MajorHead"))
                        ' Column 19 is always blanked here and no database field is loaded into
                        ' it.
                        sprChallan_Sheet1.Cells(i, 19).Text = ""
                        ' PendingBalance is written as cell text, with null shown as "0".
                        sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(dr("PendingBalance")) = True, 0, dr("PendingBalance"))
                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(dr("LastTotalTaxDeposited")) = True, 0, dr("LastTotalTaxDeposited"))
                            sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(dr("LastBSRCode")) = True, "", dr("LastBSRCode"))
                            sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(dr("LastChallanNo")) = True, "", dr("LastChallanNo"))
                            sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(dr("LastDateOfDeposit")) = True, "", dr("LastDateOfDeposit"))
                        End If
                        ' Columns 25–29 hold the challan date and the cheque and bank details,
                        ' copied as text with null shown as "".
                        sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(dr("ChallanDate")) = True, "", dr("ChallanDate"))
                        sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(dr("ChequeNo")) = True, "", dr("ChequeNo"))
                        sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(dr("ChequeDate")) = True, "", dr("ChequeDate"))
                        sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(dr("DrawanOnBank")) = True, "", dr("DrawanOnBank"))
                        sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(dr("ReceivingBank")) = True, "", dr("ReceivingBank"))
                        ' i advances only after a record is fully written, so after the loop it
                        ' equals the number of records placed so far.
                        i = i + 1
                    End While
                    ' The SQL Server reader is closed before the remaining-challans query opens
                    ' another one.
                    dr.Close()
                Else
                    ' The MySQL path reads the same tagged challans into the same columns, with
                    ' the same null defaults and status colours.
                    mySqlR = Connect.GetReaderMysql(strSQL)
                    While mySqlR.Read()
                        ' This uses the same one-row growth rule, so a spare blank row stays below
                        ' the last MySQL record.
                        If i >= sprChallan_Sheet1.RowCount - 1 Then
                            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                        End If
                        ' The cell is filled and read back so the colour check sees the displayed
                        ' status text, whichever engine supplied it.
                        sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(mySqlR("ChallanMatchStatus")) = True, "", mySqlR("ChallanMatchStatus"))
                        StrChallanMatchStatus = sprChallan_Sheet1.Cells(i, 0).Text
                        Select Case StrChallanMatchStatus
                            Case "M"
                                sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                            Case "P"
                                sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                            Case "U", ""
                                sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                        End Select
                        sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(mySqlR("ChallanID")) = True, "", mySqlR("ChallanID"))
                        sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(mySqlR("UpdationMode")) = True, "", mySqlR("UpdationMode"))
                        sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(mySqlR("TDSSection")) = True, "", mySqlR("TDSSection"))
                        sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(mySqlR("TDS")) = True, 0, mySqlR("TDS")))
                        sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(mySqlR("Surcharge")) = True, 0, mySqlR("Surcharge")))
                        sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(mySqlR("EduCess")) = True, 0, mySqlR("EduCess")))
                        sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(mySqlR("Interest")) = True, 0, mySqlR("Interest")))
                        sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(mySqlR("Fees")) = True, 0, mySqlR("Fees")))
                        sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(mySqlR("Other")) = True, 0, mySqlR("Other")))
                        sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(mySqlR("TotalTaxDeposited")) = True, 0, mySqlR("TotalTaxDeposited")))
                        sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(mySqlR("ModeOfDeposite")) = True, "", mySqlR("ModeOfDeposite"))
                        sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(mySqlR("BSRCode")) = True, "", mySqlR("BSRCode"))
                        sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(mySqlR("ChallanNo")) = True, "", mySqlR("ChallanNo"))
                        sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(mySqlR("DateOfDeposit")) = True, "", mySqlR("DateOfDeposit"))
                        sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(mySqlR("MinorHead")) = True, "", mySqlR("MinorHead"))
                        sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(mySqlR("Interest2")) = True, 0, mySqlR("Interest2"))
                        sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(mySqlR("Other2")) = True, 0, mySqlR("Other2"))
                        sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(mySqlR("MajorHead")) = True, "", mySqlR("MajorHead"))
                        sprChallan_Sheet1.Cells(i, 19).Text = ""
                        sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(mySqlR("PendingBalance")) = True, 0, mySqlR("PendingBalance"))
                        If cboReturnType.Text = "Revised" Then
                            sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(mySqlR("LastTotalTaxDeposited")) = True, 0, mySqlR("LastTotalTaxDeposited"))
                            sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(mySqlR("LastBSRCode")) = True, "", mySqlR("LastBSRCode"))
                            sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(mySqlR("LastChallanNo")) = True, "", mySqlR("LastChallanNo"))
                            sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(mySqlR("LastDateOfDeposit")) = True, "", mySqlR("LastDateOfDeposit"))
                        End If
                        sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(mySqlR("ChallanDate")) = True, "", mySqlR("ChallanDate"))
                        sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(mySqlR("ChequeNo")) = True, "", mySqlR("ChequeNo"))
                        sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(mySqlR("ChequeDate")) = True, "", mySqlR("ChequeDate"))
                        sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(mySqlR("DrawanOnBank")) = True, "", mySqlR("DrawanOnBank"))
                        sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(mySqlR("ReceivingBank")) = True, "", mySqlR("ReceivingBank"))
                        i = i + 1
                    End While
                    ' After this close, i points just past the last tagged challan, ready for the
                    ' second query.
                    mySqlR.Close()
                End If

            End If
            ' This second query fetches the 27Q challans for this assessee, FY and return type
            ' that were not already listed. When tagged IDs exist, NOT IN leaves them out so no
            ' challan appears twice.
            If strTagedChallan <> "" Then
                If cboQuarter.Text = "All" Then
                    ' The branch filter is not used on the challan table, which has no Branch
                    ' condition in any of these queries. Only quarter "All" removes the Quarter
                    ' condition.
                    strSQL = "Select * From " & stComputationChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & SqlText(lblFY.Text) & "'  And ReturnType ='" & SqlText(cboReturnType.Text) & "' And FormType ='27Q' And ChallanID NOT IN(" & strTagedChallan & ")"
                Else
                    strSQL = "Select * From " & stComputationChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & SqlText(lblFY.Text) & "'  And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType ='" & SqlText(cboReturnType.Text) & "' And FormType ='27Q' And ChallanID NOT IN(" & strTagedChallan & ")"
                End If
            Else
                ' With no tagged IDs there is nothing to exclude, so the NOT IN clause is left out
                ' and every matching 27Q challan is returned.
                If cboQuarter.Text = "All" Then
                    strSQL = "Select * From " & stComputationChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & SqlText(lblFY.Text) & "'  And FormType ='27Q' And ReturnType ='" & SqlText(cboReturnType.Text) & "'"
                Else
                    strSQL = "Select * From " & stComputationChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & SqlText(lblFY.Text) & "'  And FormType ='27Q' And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType ='" & SqlText(cboReturnType.Text) & "'"
                End If

            End If
            ' Rows from this query are written from the current i onward, below any tagged
            ' challans already in the sheet.
            If TaxPro_TDS.blnIsMySql = False Then
                dr = Connect.GetReader(strSQL)
                While dr.Read
                    ' Because i starts above 0 when tagged challans were loaded, the growth check
                    ' still compares against the current RowCount instead of a fresh 20.
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    ' The status text and the row colour are set the same way as for tagged rows,
                    ' so both groups of rows look alike.
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dr("ChallanMatchStatus")) = True, "", dr("ChallanMatchStatus"))
                    StrChallanMatchStatus = sprChallan_Sheet1.Cells(i, 0).Text
                    Select Case StrChallanMatchStatus
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(dr("ChallanID")) = True, "", dr("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(dr("UpdationMode")) = True, "", dr("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(dr("TDSSection")) = True, "", dr("TDSSection"))
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(dr("TDS")) = True, 0, dr("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(dr("Surcharge")) = True, 0, dr("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(dr("EduCess")) = True, 0, dr("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(dr("Interest")) = True, 0, dr("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(dr("Fees")) = True, 0, dr("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(dr("Other")) = True, 0, dr("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(dr("TotalTaxDeposited")) = True, 0, dr("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(dr("ModeOfDeposite")) = True, "", dr("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(dr("BSRCode")) = True, "", dr("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(dr("ChallanNo")) = True, "", dr("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(dr("DateOfDeposit")) = True, "", dr("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(dr("MinorHead")) = True, "", dr("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(dr("Interest2")) = True, 0, dr("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(dr("Other2")) = True, 0, dr("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(dr("MajorHead")) = True, "", dr("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    ' PendingBalance again defaults to "0" text when null.
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(dr("PendingBalance")) = True, 0, dr("PendingBalance"))
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(dr("LastTotalTaxDeposited")) = True, 0, dr("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(dr("LastBSRCode")) = True, "", dr("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(dr("LastChallanNo")) = True, "", dr("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(dr("LastDateOfDeposit")) = True, "", dr("LastDateOfDeposit"))
                    End If
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(dr("ChallanDate")) = True, "", dr("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(dr("ChequeNo")) = True, "", dr("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(dr("ChequeDate")) = True, "", dr("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(dr("DrawanOnBank")) = True, "", dr("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(dr("ReceivingBank")) = True, "", dr("ReceivingBank"))
                    ' Each untagged record moves i forward, so the dropdown count below includes
                    ' both groups.
                    i = i + 1
                End While
                ' The reader is closed before the dropdown rebuild below, which reads only the
                ' sheet.
                dr.Close()
            Else
                ' This is the MySQL copy of the untagged-challan read, writing into the same rows
                ' and columns.
                mySqlR = Connect.GetReaderMysql(strSQL)
                While mySqlR.Read()
                    ' Each added row is appended at the end, never inserted, so the tagged rows
                    ' above keep their positions.
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(mySqlR("ChallanMatchStatus")) = True, "", mySqlR("ChallanMatchStatus"))
                    StrChallanMatchStatus = sprChallan_Sheet1.Cells(i, 0).Text
                    Select Case StrChallanMatchStatus
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(mySqlR("ChallanID")) = True, "", mySqlR("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(mySqlR("UpdationMode")) = True, "", mySqlR("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(mySqlR("TDSSection")) = True, "", mySqlR("TDSSection"))
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(mySqlR("TDS")) = True, 0, mySqlR("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(mySqlR("Surcharge")) = True, 0, mySqlR("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(mySqlR("EduCess")) = True, 0, mySqlR("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(mySqlR("Interest")) = True, 0, mySqlR("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(mySqlR("Fees")) = True, 0, mySqlR("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(mySqlR("Other")) = True, 0, mySqlR("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(mySqlR("TotalTaxDeposited")) = True, 0, mySqlR("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(mySqlR("ModeOfDeposite")) = True, "", mySqlR("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(mySqlR("BSRCode")) = True, "", mySqlR("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(mySqlR("ChallanNo")) = True, "", mySqlR("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(mySqlR("DateOfDeposit")) = True, "", mySqlR("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(mySqlR("MinorHead")) = True, "", mySqlR("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(mySqlR("Interest2")) = True, 0, mySqlR("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(mySqlR("Other2")) = True, 0, mySqlR("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(mySqlR("MajorHead")) = True, "", mySqlR("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(mySqlR("PendingBalance")) = True, 0, mySqlR("PendingBalance"))
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(mySqlR("LastTotalTaxDeposited")) = True, 0, mySqlR("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(mySqlR("LastBSRCode")) = True, "", mySqlR("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(mySqlR("LastChallanNo")) = True, "", mySqlR("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(mySqlR("LastDateOfDeposit")) = True, "", mySqlR("LastDateOfDeposit"))
                    End If
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(mySqlR("ChallanDate")) = True, "", mySqlR("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(mySqlR("ChequeNo")) = True, "", mySqlR("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(mySqlR("ChequeDate")) = True, "", mySqlR("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(mySqlR("DrawanOnBank")) = True, "", mySqlR("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(mySqlR("ReceivingBank")) = True, "", mySqlR("ReceivingBank"))
                    i = i + 1
                End While
                ' The Original branch ends here with the tagged challans first and all remaining
                ' challans below them.
                mySqlR.Close()
            End If


        Else
            ' Non-Original return types skip tagging and take every 27Q challan for the assessee,
            ' FY and return type, filtered by quarter unless it is "All".
            If cboQuarter.Text = "All" Then
                strSQL = "Select * From " & stComputationChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & SqlText(lblFY.Text) & "'  And ReturnType ='" & SqlText(cboReturnType.Text) & "' And FormType='27Q'"
            Else
                strSQL = "Select * From " & stComputationChallanTable & "  Where AssesseeNo=" & lblAssesseeNo.Text & " And FY = '" & SqlText(lblFY.Text) & "'  And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType ='" & SqlText(cboReturnType.Text) & "' And FormType='27Q'"
            End If

            ' The sheet is reset here too because this branch does not pass through the reset in
            ' the Original branch.
            sprChallan_Sheet1.RowCount = 0
            sprChallan_Sheet1.RowCount = 20
            i = 0
            ' Each engine path starts writing at row 0, because i was just reset.
            If TaxPro_TDS.blnIsMySql = False Then
                dr = Connect.GetReader(strSQL)
                While dr.Read
                    ' The growth rule is the same: when i reaches RowCount − 1 the sheet gains one
                    ' row, so a blank row always follows the data.
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dr("ChallanMatchStatus")) = True, "", dr("ChallanMatchStatus"))
                    StrChallanMatchStatus = sprChallan_Sheet1.Cells(i, 0).Text
                    Select Case StrChallanMatchStatus
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(dr("ChallanID")) = True, "", dr("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(dr("UpdationMode")) = True, "", dr("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(dr("TDSSection")) = True, "", dr("TDSSection"))
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(dr("TDS")) = True, 0, dr("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(dr("Surcharge")) = True, 0, dr("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(dr("EduCess")) = True, 0, dr("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(dr("Interest")) = True, 0, dr("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(dr("Fees")) = True, 0, dr("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(dr("Other")) = True, 0, dr("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(dr("TotalTaxDeposited")) = True, 0, dr("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(dr("ModeOfDeposite")) = True, "", dr("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(dr("BSRCode")) = True, "", dr("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(dr("ChallanNo")) = True, "", dr("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(dr("DateOfDeposit")) = True, "", dr("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(dr("MinorHead")) = True, "", dr("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(dr("Interest2")) = True, 0, dr("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(dr("Other2")) = True, 0, dr("Other2"))
                    ' Column 18 is written twice in a row, and it keeps the second value,
                    ' MajorHead.
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(dr("ChequeNo")) = True, "", dr("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(dr("MajorHead")) = True, "", dr("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(dr("PendingBalance")) = True, 0, dr("PendingBalance"))
                    ' Only in this branch can the return type be "Revised". Here columns 21–24
                    ' receive the previous deposit total, BSR code, challan number and date, with
                    ' a null total shown as "0".
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(dr("LastTotalTaxDeposited")) = True, 0, dr("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(dr("LastBSRCode")) = True, "", dr("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(dr("LastChallanNo")) = True, "", dr("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(dr("LastDateOfDeposit")) = True, "", dr("LastDateOfDeposit"))
                    End If
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(dr("ChallanDate")) = True, "", dr("ChallanDate"))
                    ' Column 26 gets ChequeNo, just as column 18 did for a moment above.
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(dr("ChequeNo")) = True, "", dr("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(dr("ChequeDate")) = True, "", dr("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(dr("DrawanOnBank")) = True, "", dr("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(dr("ReceivingBank")) = True, "", dr("ReceivingBank"))
                    i = i + 1
                End While
                ' Once this reader is closed, i holds the number of challans loaded for the
                ' non-Original return.
                dr.Close()
            Else
                ' The MySQL path mirrors the SQL Server loop field by field, including the
                ' Revised-only columns.
                mySqlR = Connect.GetReaderMysql(strSQL)
                While mySqlR.Read()
                    ' This keeps the same single spare blank row below the last MySQL record.
                    If i >= sprChallan_Sheet1.RowCount - 1 Then
                        sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    End If
                    ' Status, colour and fields follow the same mapping and null defaults as the
                    ' other three loops.
                    sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(mySqlR("ChallanMatchStatus")) = True, "", mySqlR("ChallanMatchStatus"))
                    StrChallanMatchStatus = sprChallan_Sheet1.Cells(i, 0).Text
                    Select Case StrChallanMatchStatus
                        Case "M"
                            sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                        Case "P"
                            sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                        Case "U", ""
                            sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                    End Select
                    sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(mySqlR("ChallanID")) = True, "", mySqlR("ChallanID"))
                    sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(mySqlR("UpdationMode")) = True, "", mySqlR("UpdationMode"))
                    sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(mySqlR("TDSSection")) = True, "", mySqlR("TDSSection"))
                    sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(mySqlR("TDS")) = True, 0, mySqlR("TDS")))
                    sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(mySqlR("Surcharge")) = True, 0, mySqlR("Surcharge")))
                    sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(mySqlR("EduCess")) = True, 0, mySqlR("EduCess")))
                    sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(mySqlR("Interest")) = True, 0, mySqlR("Interest")))
                    sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(mySqlR("Fees")) = True, 0, mySqlR("Fees")))
                    sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(mySqlR("Other")) = True, 0, mySqlR("Other")))
                    sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(mySqlR("TotalTaxDeposited")) = True, 0, mySqlR("TotalTaxDeposited")))
                    sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(mySqlR("ModeOfDeposite")) = True, "", mySqlR("ModeOfDeposite"))
                    sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(mySqlR("BSRCode")) = True, "", mySqlR("BSRCode"))
                    sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(mySqlR("ChallanNo")) = True, "", mySqlR("ChallanNo"))
                    sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(mySqlR("DateOfDeposit")) = True, "", mySqlR("DateOfDeposit"))
                    sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(mySqlR("MinorHead")) = True, "", mySqlR("MinorHead"))
                    sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(mySqlR("Interest2")) = True, 0, mySqlR("Interest2"))
                    sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(mySqlR("Other2")) = True, 0, mySqlR("Other2"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(mySqlR("ChequeNo")) = True, "", mySqlR("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(mySqlR("MajorHead")) = True, "", mySqlR("MajorHead"))
                    sprChallan_Sheet1.Cells(i, 19).Text = ""
                    sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(mySqlR("PendingBalance")) = True, 0, mySqlR("PendingBalance"))
                    ' The previous-deposit columns are filled only for Revised returns and stay
                    ' empty otherwise.
                    If cboReturnType.Text = "Revised" Then
                        sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(mySqlR("LastTotalTaxDeposited")) = True, 0, mySqlR("LastTotalTaxDeposited"))
                        sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(mySqlR("LastBSRCode")) = True, "", mySqlR("LastBSRCode"))
                        sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(mySqlR("LastChallanNo")) = True, "", mySqlR("LastChallanNo"))
                        sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(mySqlR("LastDateOfDeposit")) = True, "", mySqlR("LastDateOfDeposit"))
                    End If
                    sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(mySqlR("ChallanDate")) = True, "", mySqlR("ChallanDate"))
                    sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(mySqlR("ChequeNo")) = True, "", mySqlR("ChequeNo"))
                    sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(mySqlR("ChequeDate")) = True, "", mySqlR("ChequeDate"))
                    sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(mySqlR("DrawanOnBank")) = True, "", mySqlR("DrawanOnBank"))
                    sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(mySqlR("ReceivingBank")) = True, "", mySqlR("ReceivingBank"))
                    i = i + 1
                End While
                ' Closing here means no reader is left open when the sheet is read for the
                ' dropdown below.
                mySqlR.Close()
            End If
        End If
        ' NonEmptyRowCount counts rows up to the last one holding data, so the spare blank row is
        ' not counted. For example, 3 loaded challans add "1", "2" and "3" after "All" and
        ' "NotPrepared", so entry n matches grid row n − 1.
        For j = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            cboChallanID.Items.Add((j + 1).ToString)
        Next j
        ' blnFormLoad is True only while the selection below changes, so any code that reads it
        ' during that change sees True. It is False again once the method returns.
        blnFormLoad = True
        ' Index 0 is always "All", because it was the first item added at the top.
        cboChallanID.SelectedIndex = 0

        ' The flag goes back to False right after the programmatic selection, so later user
        ' selections see False.
        blnFormLoad = False
    End Sub

    ''' <summary>
    ''' Escapes a text value for use inside single-quoted SQL literals on whichever engine is
    ''' active. It does not add the surrounding quotes; every caller above writes those around the
    ''' result.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If TaxPro_TDS.blnIsMySql = False Then
            ' On SQL Server each single quote is doubled, so a'b becomes a''b and the quote stays
            ' part of the literal instead of ending it.
            Return value.Replace("'", "''")
        Else
            ' On MySQL, MySqlHelper.EscapeString adds backslash escapes to quotes and other
            ' special characters, matching MySQL's string-literal rules.
            Return MySqlHelper.EscapeString(value)
        End If
    End Function

End Class
