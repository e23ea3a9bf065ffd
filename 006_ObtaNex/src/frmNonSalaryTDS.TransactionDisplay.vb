' Loads one saved non-salary TDS deduction row by its ID from the financial-year table named after
' lblFY, and copies its columns into fixed cells of the sprEntry entry sheet. ShowTransaction runs
' the same read along two paths chosen by blnIsMySql: one uses an SqlDataReader and the other a
' MySqlDataReader. Each path turns stored codes back into what the sheet shows. Reason letters
' become full descriptions, a section code gets its display form, a surcharge flag becomes a label
' and a PAN flag becomes a cell colour. Only the SQL Server path calls MapNatureOfPayment, which
' rewrites a few stored nature-of-payment texts into the sheet's wording. Nothing is cleared
' first, so any cell that is not written keeps its earlier content.
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports System.IO.File
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread
Imports HtmlAgilityPack
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Interactions
Imports OpenQA.Selenium.Support.UI
Imports RestSharp
Imports System.Web.UI.WebControls
Imports CrystalDecisions.Windows.Forms
Imports FarPoint.Win
Imports System.Runtime.InteropServices

Partial Public Class frmNonSalaryTDS
#Region "Transactions"

    ''' <summary>
    ''' Needs lblFY to hold the financial year because the table name is built from it, and lnID is
    ''' the row's ID key. When no row matches, Read returns False and neither the combo nor any cell
    ''' is touched, so the sheet keeps showing whatever transaction was there before.
    ''' </summary>
    Private Sub ShowTransaction(ByVal lnID As Long)
        ' Both calls come ahead of building the query, so whatever they do to the connection and
        ' the year table is finished before a reader is opened.
        DataGateway.CheckDatabaseConnection()
        CheckTDSNonSalaryTDSTransactionTable("")
        Dim strSQL As String
        ' Both paths look fields up in the reader by these names, so renaming a column here also
        ' means renaming it in every dtrReader(...) and rsMySQL(...) lookup below.
        Dim strReadFields As String = "ID,UpdationMode,DeducteeName,PAN,PaymentDate,DeductionDate,Rate,ManualRate,AmountPaid,TDS,Surcharge,EduCess,TotalTDS,AmtAfterTDS,ReasonForDeduction,CertNo,ChallanStatus,DeducteeCode,NatureOfPayment,DeducteeStatus,ResStatus,DeducteeRecNo,PANFlag,Pancounter,ReturnSecCode,SurchargeApplicable,Branch,AmtSec194N,AmtSec194NF20L,AmtSec194NF1Crore,AmtSec194N3Crore,AmtSec194NF20L3Crore,AmtSec194NFT3Crore"
        Dim strTableName As String
        ' There is one table per financial year. For example, lblFY "2023-2024" gives
        ' [TDS_NonSalaryTDSTransaction_2023-2024] on SQL Server and the backtick form on MySQL.
        ' The quoting is required because a hyphen is not allowed in a bare identifier.
        If Not blnIsMySql Then
            strTableName = "[TDS_NonSalaryTDSTransaction_" & lblFY.Text & "]"
        Else
            strTableName = "`TDS_NonSalaryTDSTransaction_" & lblFY.Text & "`"
        End If

        ' lnID is a Long, so concatenation adds only its digits; an ID of 57 ends the statement
        ' with "Where ID =57".
        strSQL = "Select " & strReadFields & "  From " & strTableName & " Where ID =" & lnID
        If Not blnIsMySql Then
            Dim dtrReader As SqlDataReader
            dtrReader = Connect.GetReader(strSQL)
            If dtrReader.Read Then
                ' UpdationMode is shown only for a Revised return; for any other return type the
                ' combo keeps its current text.
                If cboReturnType.Text = "Revised" Then
                    cboUpdationMode.Text = dtrReader("UpdationMode")
                End If
                ' Cell layout as (row, column): ID (0,7), payment date (0,1), deduction date
                ' (1,1), deductee name (2,1), nature of payment (3,1), amount paid (4,1) and rate
                ' (5,1). The money fields are written through Value rather than Text so each cell
                ' holds the number itself.
                sprEntry_Sheet1.Cells(0, 7).Text = dtrReader("ID")
                sprEntry_Sheet1.Cells(2, 1).Text = dtrReader("DeducteeName")
                sprEntry_Sheet1.Cells(4, 5).Text = dtrReader("PAN")
                sprEntry_Sheet1.Cells(0, 1).Text = dtrReader("PaymentDate")
                sprEntry_Sheet1.Cells(1, 1).Text = dtrReader("DeductionDate")
                sprEntry_Sheet1.Cells(5, 1).Text = dtrReader("Rate")
                sprEntry_Sheet1.Cells(0, 3).Text = dtrReader("ManualRate")
                sprEntry_Sheet1.Cells(4, 1).Value = dtrReader("AmountPaid")
                sprEntry_Sheet1.Cells(3, 3).Value = dtrReader("TDS")
                sprEntry_Sheet1.Cells(4, 3).Value = dtrReader("Surcharge")
                sprEntry_Sheet1.Cells(5, 3).Value = dtrReader("EduCess")
                sprEntry_Sheet1.Cells(0, 5).Value = dtrReader("TotalTDS")
                sprEntry_Sheet1.Cells(1, 5).Value = dtrReader("AmtAfterTDS")

                ' Only the single-letter code is stored, and it is expanded here into the full
                ' description shown in cell (1,3). Any letter not listed falls to Case Else and
                ' blanks the cell.
                Select Case dtrReader("ReasonForDeduction")
                    Case "A"
                        sprEntry_Sheet1.Cells(1, 3).Text = "A - In case of lower deduction/no deduction on account of certificate under section 197"
                    Case "B"
                        sprEntry_Sheet1.Cells(1, 3).Text = "B - In case of no deduction on account of declaration under section 197A. Allowed only for section 194, 194A, 194EE and 193"
                    Case "C"
                        sprEntry_Sheet1.Cells(1, 3).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                    Case "T"
                        sprEntry_Sheet1.Cells(1, 3).Text = "T - In case of Transporter transaction and valid PAN is provided"
                    Case "Y"
                        sprEntry_Sheet1.Cells(1, 3).Text = "Y - Transaction where tax not been deducted as amount paid/credited to the vendor/party has not exceeded the threshold limit. "
                    Case "S"
                        sprEntry_Sheet1.Cells(1, 3).Text = "S  - For software acquired under section 194J (Notification 21/2012)."
                    Case "Z"
                        sprEntry_Sheet1.Cells(1, 3).Text = "Z - In case of no deduction on account of payment under section 197A (1F)."
                    Case "R"
                        sprEntry_Sheet1.Cells(1, 3).Text = "R - In case of deduction on Interest Income for Senior Citizens u/s 194A"
                    Case "N"
                        ' This is a plain string comparison of the year label. Because the labels
                        ' have fixed width they sort like years, so "2024-2025" gets the longer
                        ' text and "2022-2023" the shorter one.
                        If lblFY.Text >= "2023-2024" Then
                            sprEntry_Sheet1.Cells(1, 3).Text = "N - Reason for non-deduction/lower deduction/higher deduction/threshold sec 194N.This is applicable for section code 194NC & 194NFT. This is applicable from FY 23-24 Q1 onwards"
                        Else
                            sprEntry_Sheet1.Cells(1, 3).Text = "N - Reason for non-deduction/lower deduction/higher deduction/threshold sec 194N"
                        End If
                    Case "D"
                        sprEntry_Sheet1.Cells(1, 3).Text = "D - In case of no deduction / lower deduction is on account of payment made to a person or class of person on accont of notification issued under sub-section (5) of section 194A"
                    Case "O"
                        sprEntry_Sheet1.Cells(1, 3).Text = "O - No deduction is as per the provisions of sub-section (2A) of section 194LBA"
                    Case "M"
                        If lblFY.Text >= "2023-2024" Then
                            sprEntry_Sheet1.Cells(1, 3).Text = "M - No deduction or lower deduction is on account of notification issued under second proviso to section 194N.This is applicable for section code 194NFT. This is applicable from FY 23-24 Q1 onwards"
                        Else
                            sprEntry_Sheet1.Cells(1, 3).Text = "M - No deduction or lower deduction is on account of notification issued under second proviso to section 194N"
                        End If
                    Case "P"
                        sprEntry_Sheet1.Cells(1, 3).Text = "P - No deduction on payment of dividend made to a business trust referred to in u/s 194 clause (d) of second proviso or in view of any notification issuedu/s 194 clause (e)"
                    Case "Q"
                        sprEntry_Sheet1.Cells(1, 3).Text = "Q - No deduction in view of payment made to an entity referred to in clause (x) of sub-section (3) of section 194A"
                    Case "U"
                        sprEntry_Sheet1.Cells(1, 3).Text = "U - If the deduction is on higher rate in view of section 206AB for non-filing of return of income"
                    Case Else
                        sprEntry_Sheet1.Cells(1, 3).Text = ""
                End Select
                sprEntry_Sheet1.Cells(2, 3).Text = dtrReader("CertNo")
                ' Column 9 holds the challan status in row 0 and, in rows 1 to 6, the amount split
                ' out under each 194N threshold section code.
                sprEntry_Sheet1.Cells(0, 9).Text = dtrReader("ChallanStatus")
                '-----Added to show amount under each relevant section code
                sprEntry_Sheet1.Cells(1, 9).Text = Val(dtrReader("AmtSec194N").ToString)
                ' ToString turns a DBNull amount into "", which Val reads as 0, so these cells get
                ' a number rather than an empty string. Val also reads the leading numeric part of
                ' a stored value, so "25000.5" gives 25000.5.
                sprEntry_Sheet1.Cells(2, 9).Text = Val(dtrReader("AmtSec194NF20L").ToString)
                sprEntry_Sheet1.Cells(3, 9).Text = Val(dtrReader("AmtSec194NF1Crore").ToString)
                sprEntry_Sheet1.Cells(4, 9).Text = Val(dtrReader("AmtSec194N3Crore").ToString)
                sprEntry_Sheet1.Cells(5, 9).Text = Val(dtrReader("AmtSec194NF20L3Crore").ToString)
                sprEntry_Sheet1.Cells(6, 9).Text = Val(dtrReader("AmtSec194NFT3Crore").ToString)
                '-----end of code
                sprEntry_Sheet1.Cells(1, 7).Text = dtrReader("DeducteeCode")
                ' The stored nature-of-payment text is rewritten to the sheet's wording here; the
                ' MySQL path copies it unchanged.
                sprEntry_Sheet1.Cells(3, 1).Text = MapNatureOfPayment(dtrReader("NatureOfPayment").ToString)
                sprEntry_Sheet1.Cells(2, 5).Text = dtrReader("DeducteeStatus")
                sprEntry_Sheet1.Cells(3, 5).Text = dtrReader("ResStatus")
                sprEntry_Sheet1.Cells(2, 7).Text = dtrReader("DeducteeRecNo")
                ' PANFlag also sets the colour of the PAN cell (4,5): "N" takes the partial-match
                ' legend colour, "Y" the match legend colour and empty becomes transparent. Any
                ' other value leaves the colour as it was.
                sprEntry_Sheet1.Cells(3, 7).Text = dtrReader("PANFlag")
                'Update PAN Backgroung color accordingly
                If sprEntry_Sheet1.Cells(3, 7).Text = "N" Then
                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                Else
                    If sprEntry_Sheet1.Cells(3, 7).Text = "Y" Then
                        sprEntry_Sheet1.Cells(4, 5).BackColor = lblMatch.BackColor
                    Else
                        If sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                            sprEntry_Sheet1.Cells(4, 5).BackColor = Color.Transparent
                        End If
                    End If
                End If
                sprEntry_Sheet1.Cells(4, 7).Text = dtrReader("Pancounter")
                ' IIf turns a DBNull section code into "" so the comparison can run. A stored
                ' "92D" is shown as "2AA", and every other code is shown as stored, with DBNull
                ' becoming empty through ToString.
                If IIf(IsDBNull(dtrReader("ReturnSecCode")), "", dtrReader("ReturnSecCode")) = "92D" Then
                    sprEntry_Sheet1.Cells(5, 7).Text = "2AA"
                Else
                    sprEntry_Sheet1.Cells(5, 7).Text = dtrReader("ReturnSecCode").ToString
                End If

                ' A stored 1 shows "Surcharge" and any other value shows "No Surcharge"; the
                ' leading spaces are part of the label text written to (4,2).
                If dtrReader("SurchargeApplicable") = 1 Then
                    sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
                Else
                    sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge"
                End If
                ' ToString makes a DBNull branch show as an empty cell.
                sprEntry_Sheet1.Cells(5, 5).Text = dtrReader("Branch").ToString
            End If
            ' Closed whether or not a row was read, once every value has been copied out.
            dtrReader.Close()
        Else
            ' Same cell layout as the SQL Server path, but read through the MySqlDataReader
            ' returned by GetReaderMysql.
            Dim rsMySQL As MySql.Data.MySqlClient.MySqlDataReader
            rsMySQL = Connect.GetReaderMysql(strSQL)
            If rsMySQL.Read Then
                If cboReturnType.Text = "Revised" Then
                    cboUpdationMode.Text = rsMySQL("UpdationMode")
                End If
                sprEntry_Sheet1.Cells(0, 7).Text = rsMySQL("ID")
                sprEntry_Sheet1.Cells(2, 1).Text = rsMySQL("DeducteeName")
                sprEntry_Sheet1.Cells(4, 5).Text = rsMySQL("PAN")
                sprEntry_Sheet1.Cells(0, 1).Text = rsMySQL("PaymentDate")
                sprEntry_Sheet1.Cells(1, 1).Text = rsMySQL("DeductionDate")
                sprEntry_Sheet1.Cells(5, 1).Text = rsMySQL("Rate")
                sprEntry_Sheet1.Cells(0, 3).Text = rsMySQL("ManualRate")
                sprEntry_Sheet1.Cells(4, 1).Value = rsMySQL("AmountPaid")
                sprEntry_Sheet1.Cells(3, 3).Value = rsMySQL("TDS")
                sprEntry_Sheet1.Cells(4, 3).Value = rsMySQL("Surcharge")
                sprEntry_Sheet1.Cells(5, 3).Value = rsMySQL("EduCess")
                sprEntry_Sheet1.Cells(0, 5).Value = rsMySQL("TotalTDS")
                sprEntry_Sheet1.Cells(1, 5).Value = rsMySQL("AmtAfterTDS")

                ' This path's code list differs from the SQL Server one. It knows G but not P, Q
                ' or U, so those three fall to Case Else and blank the reason cell. The SQL Server
                ' path knows P, Q and U but not G.
                Select Case rsMySQL("ReasonForDeduction")
                    Case "A"
                        sprEntry_Sheet1.Cells(1, 3).Text = "A - In case of lower deduction/no deduction on account of certificate under section 197"
                    Case "B"
                        sprEntry_Sheet1.Cells(1, 3).Text = "B - In case of no deduction on account of declaration under section 197A. Allowed only for section 194, 194A, 194EE and 193"
                    Case "C"
                        sprEntry_Sheet1.Cells(1, 3).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                    Case "T"
                        sprEntry_Sheet1.Cells(1, 3).Text = "T - In case of Transporter transaction and valid PAN is provided"
                    Case "Y"
                        sprEntry_Sheet1.Cells(1, 3).Text = "Y - Transaction where tax not been deducted as amount paid/credited to the vendor/party has not exceeded the threshold limit. "
                    Case "S"
                        sprEntry_Sheet1.Cells(1, 3).Text = "S  - For software acquired under section 194J (Notification 21/2012)."
                    Case "Z"
                        sprEntry_Sheet1.Cells(1, 3).Text = "Z - In case of no deduction on account of payment under section 197A (1F)."
                    Case "R"
                        sprEntry_Sheet1.Cells(1, 3).Text = "R - In case of deduction on Interest Income for Senior Citizens u/s 194A"
                    Case "N"
                        ' Same year-label string comparison as the SQL Server path. This N text
                        ' also ends with a full stop that the other path omits.
                        If lblFY.Text >= "2023-2024" Then
                            sprEntry_Sheet1.Cells(1, 3).Text = "N - Reason for non-deduction/lower deduction/higher deduction/threshold sec 194N.This is applicable for section code 194NC & 194NFT. This is applicable from FY 23-24 Q1 onwards."
                        Else
                            sprEntry_Sheet1.Cells(1, 3).Text = "N - Reason for non-deduction/lower deduction/higher deduction/threshold sec 194N"
                        End If
                    Case "D"
                        sprEntry_Sheet1.Cells(1, 3).Text = "D - In case of no deduction / lower deduction is on account of payment made to a person or class of person on accont of notification issued under sub-section (5) of section 194A"
                    Case "O"
                        sprEntry_Sheet1.Cells(1, 3).Text = "O - No deduction is as per the provisions of sub-section (2A) of section 194LBA"
                    Case "M"
                        If lblFY.Text >= "2023-2024" Then
                            sprEntry_Sheet1.Cells(1, 3).Text = "M - No deduction or lower deduction is on account of notification issued under second proviso to section 194N.This is applicable for section code 194NFT. This is applicable from FY 23-24 Q1 onwards"
                        Else
                            sprEntry_Sheet1.Cells(1, 3).Text = "M - No deduction or lower deduction is on account of notification issued under second proviso to section 194N"
                        End If
                    Case "G"
                        sprEntry_Sheet1.Cells(1, 3).Text = "G - No deduction is in view of clause (a) or clause (b) of sub-section (1D) of section 197A" 'added for Q2,2021-22
                    Case Else
                        sprEntry_Sheet1.Cells(1, 3).Text = ""
                End Select
                sprEntry_Sheet1.Cells(2, 3).Text = rsMySQL("CertNo")
                sprEntry_Sheet1.Cells(0, 9).Text = rsMySQL("ChallanStatus")
                '-----Added to show amount under each relevant section code
                sprEntry_Sheet1.Cells(1, 9).Text = Val(rsMySQL("AmtSec194N").ToString)
                sprEntry_Sheet1.Cells(2, 9).Text = Val(rsMySQL("AmtSec194NF20L").ToString)
                sprEntry_Sheet1.Cells(3, 9).Text = Val(rsMySQL("AmtSec194NF1Crore").ToString)
                sprEntry_Sheet1.Cells(4, 9).Text = Val(rsMySQL("AmtSec194N3Crore").ToString)
                sprEntry_Sheet1.Cells(5, 9).Text = Val(rsMySQL("AmtSec194NF20L3Crore").ToString)
                sprEntry_Sheet1.Cells(6, 9).Text = Val(rsMySQL("AmtSec194NFT3Crore").ToString)
                '-----end of code

                sprEntry_Sheet1.Cells(1, 7).Text = rsMySQL("DeducteeCode")
                ' Copied as stored, without MapNatureOfPayment, so the cell shows the database
                ' wording as it is.
                sprEntry_Sheet1.Cells(3, 1).Text = rsMySQL("NatureOfPayment").ToString
                sprEntry_Sheet1.Cells(2, 5).Text = rsMySQL("DeducteeStatus")
                sprEntry_Sheet1.Cells(3, 5).Text = rsMySQL("ResStatus")
                sprEntry_Sheet1.Cells(2, 7).Text = rsMySQL("DeducteeRecNo")
                ' The PAN flag sets the colour of the PAN cell exactly as in the SQL Server path.
                ' A flag other than N, Y or empty leaves the previous colour.
                sprEntry_Sheet1.Cells(3, 7).Text = rsMySQL("PANFlag")
                'Update PAN Backgroung color accordingly
                If sprEntry_Sheet1.Cells(3, 7).Text = "N" Then
                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                Else
                    If sprEntry_Sheet1.Cells(3, 7).Text = "Y" Then
                        sprEntry_Sheet1.Cells(4, 5).BackColor = lblMatch.BackColor
                    Else
                        If sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                            sprEntry_Sheet1.Cells(4, 5).BackColor = Color.Transparent
                        End If
                    End If
                End If
                sprEntry_Sheet1.Cells(4, 7).Text = rsMySQL("Pancounter")
                ' Same display rule as the other path: DBNull becomes "" for the test, and "92D"
                ' is shown as "2AA".
                If IIf(IsDBNull(rsMySQL("ReturnSecCode")), "", rsMySQL("ReturnSecCode")) = "92D" Then
                    sprEntry_Sheet1.Cells(5, 7).Text = "2AA"
                Else
                    sprEntry_Sheet1.Cells(5, 7).Text = rsMySQL("ReturnSecCode").ToString
                End If
                ' 1 selects the "Surcharge" label and anything else selects "No Surcharge", with
                ' the same leading spaces.
                If rsMySQL("SurchargeApplicable") = 1 Then
                    sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
                Else
                    sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge"
                End If
                sprEntry_Sheet1.Cells(5, 5).Text = rsMySQL("Branch").ToString
            End If
            ' The MySQL reader is closed after the copy, whether or not a row matched.
            rsMySQL.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rewrites a stored nature-of-payment description into the wording the sheet uses. The three
    ''' 194C texts lose the hyphen in "sub-contractors", and both 194Q spellings become one string.
    ''' The match is on the whole text, so any other value, including an empty string, comes back
    ''' unchanged.
    ''' </summary>
    Private Function MapNatureOfPayment(ByVal strNature As String) As String
        Select Case strNature
            Case "Payment of contractors and sub-contractors u/s -194C"
                Return "Payment of contractors and sub contractors u/s -194C"
            Case "Payment of contractors and sub-contractors for Transporter u/s -194C"
                Return "Payment of contractors and sub contractors for Transporter u/s -194C"
            Case "Payment of contractors and sub-contractors for Transporter owns > 10 Goods Carriages u/s -194C"
                Return "Payment of contractors and sub contractors for Transporter owns > 10 Goods Carriages u/s -194C"
            ' Two stored spellings, one ending "-194Q" and one ending "u/s -194Q", give the same
            ' result.
            Case "TDS on payment of certain sum for purchase of goods-194Q", "TDS on payment of certain sum for purchase of goods u/s -194Q"
                Return "TDS on payment of certain sum for purchase of goods u/s-94Q"
            Case Else
                Return strNature
        End Select
    End Function


#End Region

End Class
