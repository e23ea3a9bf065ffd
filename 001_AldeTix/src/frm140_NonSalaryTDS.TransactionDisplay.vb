' Loads one non-salary TDS transaction row into the entry spread sheet, or clears that sheet for a
' new entry. ShowTransaction builds a select on the table for the current strTaxYear, reads it
' with a SQL Server or MySQL reader chosen by blnIsMySql, and writes each column into a fixed cell
' of sprEntry_Sheet1. Reason codes are expanded to full text, and nature-of-payment text passes
' through MapNatureOfPayment on the way in. ClearTransaction empties the same cells, so the two
' methods must agree on the cell layout. Both methods share form state: sprEntry_Sheet1,
' cboReturnType, cboBranch and the colour labels.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports FarPoint.Excel
Imports FarPoint.Win.Spread

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

#Region "Display Functions"

    ''' <summary>
    ''' Reads the row whose ID equals lnID into the sheet. If no row matches, Read returns False and
    ''' every cell is left as it was. The surcharge label step at the end still runs, using whatever
    ''' value is already in cell (4,3).
    ''' </summary>
    Private Sub ShowTransaction(ByVal lnID As Long)
        ' Both check calls run before any query is built or executed, so keep them ahead of the
        ' GetReader calls.
        Call CheckDatabaseConnection()
        Call CheckTDSNonSalaryTDSTransactionTable("")
        Dim strSqlQuery As String
        Dim strTableNameFromQuery As String
        ' One field list serves both database branches. Items are read back by name below, so a
        ' new column needs adding here and reading in both branches. The '' entry selects an
        ' unnamed constant column that is never read.
        Dim strFieldNames As String = "ID,UpdationMode,DeducteeName,PAN,PaymentDate,DeductionDate,Rate,ManualRate,AmountPaid,TDS,Surcharge,EduCess,TotalTDS,AmtAfterTDS,ReasonForDeduction,CertNo,ChallanStatus,DeducteeCode,NatureOfPayment,DeducteeStatus,ResStatus,DeducteeRecNo,PANFlag,Pancounter,ReturnSecCode,'',Branch,AmtSec194N,AmtSec194NF20L,UIDNo,TDSYesNo"
        ' The table name is a fixed prefix plus strTaxYear, quoted with square brackets for SQL
        ' Server and backticks for MySQL. For example, strTaxYear "T1" gives
        ' [TDSForm140_NonSalaryTDSTransaction_T1] or `TDSForm140_NonSalaryTDSTransaction_T1`.
        If blnIsMySql = False Then
            strTableNameFromQuery = "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
        Else
            strTableNameFromQuery = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
        End If

        ' lnID is appended as a number, so an ID of 42 gives "... Where ID =42".
        strSqlQuery = "Select " & strFieldNames & "  From " & strTableNameFromQuery & " Where ID =" & lnID

        ' Both branches perform the same cell mapping with different reader types, so any change
        ' to one assignment must be copied to the other branch.
        If blnIsMySql = False Then
            Dim dr1 As SqlDataReader = Connect.GetReader(strSqlQuery)
            If dr1.Read = True Then
                ' UpdationMode is only loaded for revised returns; for any other return type
                ' cboUpdationMode keeps its current text.
                If cboReturnType.Text = "Revised" Then
                    cboUpdationMode.Text = dr1.Item("UpdationMode")
                End If
                ' Values go into odd-numbered columns of the sheet, and ClearTransaction empties
                ' the same cells. A new field needs a cell here, in the MySQL branch and in
                ' ClearTransaction.
                sprEntry_Sheet1.Cells(0, 7).Text = dr1.Item("ID")
                sprEntry_Sheet1.Cells(2, 1).Text = dr1.Item("DeducteeName")
                sprEntry_Sheet1.Cells(4, 5).Text = dr1.Item("PAN")
                sprEntry_Sheet1.Cells(0, 1).Text = dr1.Item("PaymentDate")
                sprEntry_Sheet1.Cells(1, 1).Text = dr1.Item("DeductionDate")

                sprEntry_Sheet1.Cells(5, 1).Text = dr1.Item("Rate")
                sprEntry_Sheet1.Cells(0, 3).Text = dr1.Item("ManualRate")
                ' Amounts are set through Value rather than Text, so the cells hold the reader's
                ' numbers. The surcharge test at the end of this method reads cell (4,3) through
                ' Value.
                sprEntry_Sheet1.Cells(4, 1).Value = dr1.Item("AmountPaid")
                sprEntry_Sheet1.Cells(3, 3).Value = dr1.Item("TDS")
                sprEntry_Sheet1.Cells(4, 3).Value = dr1.Item("Surcharge")
                sprEntry_Sheet1.Cells(5, 3).Value = dr1.Item("EduCess")
                ' Nullable columns are turned into an empty string first, so a NULL shows as a
                ' blank cell.
                sprEntry_Sheet1.Cells(6, 3).Text = If(IsDBNull(dr1.Item("TDSYesNo")), "", dr1.Item("TDSYesNo"))

                ' Single-letter reason codes are expanded to their full description in cell (1,3).
                ' Any other code blanks the cell, including an empty one; a NULL also gives ""
                ' through ToString.
                Select Case (dr1.Item("ReasonForDeduction").ToString)
                    Case "A"
                        sprEntry_Sheet1.Cells(1, 3).Text = "A-if lower deduction or no deduction is on account of a certificate under section 395(1)."
                    Case "B"
                        sprEntry_Sheet1.Cells(1, 3).Text = "B-if no deduction is on account of declaration under section 393(6)."
                    Case "C"
                        sprEntry_Sheet1.Cells(1, 3).Text = "C-if deduction is on higher rate under section 397(2) on account of non-furnishing of PAN."
                    Case "D"
                        sprEntry_Sheet1.Cells(1, 3).Text = "D-if no deduction or lower deduction is on account of payment made to a person or class of person on account of notification issued under section 194A(5) of the Income-tax Act, 1961 or being issued under section 400(1) of the Act."
                    Case "E"
                        sprEntry_Sheet1.Cells(1, 3).Text = "E-if no deduction is on account of payment being made to a person referred to in Board Circular No. 3 of 2002 dated 28th June, 2002 or Board Circular No. 11 of 2002 dated 22nd November, 2002 or Board Circular No. 18/2017 dated 29th May, 2017."
                    Case "N"
                        sprEntry_Sheet1.Cells(1, 3).Text = "N-if no deduction is on account of payment made to a person referred to in section 393(4) [Table: Sl. No. 18] of the Act or on account of notification issued under fifth proviso to section 194N of the Income-tax Act, 1961."
                    Case "O"
                        sprEntry_Sheet1.Cells(1, 3).Text = "O-if no deduction as per the provisions of section 393(4) [Table: Sl. No. 5]."
                    Case "P"
                        sprEntry_Sheet1.Cells(1, 3).Text = "P-if no deduction is on account of payment of dividend made to a business trust referred to in section 393(4) [Table: Sl. No. 10(d)] or in view of any notification issued under section 393(4) [Table: Sl. No. 10(e)]."
                    Case "Q"
                        sprEntry_Sheet1.Cells(1, 3).Text = "Q-if no deduction is on account of payment made to an entity referred to in section 393(4) Table: [Sl. No. 7(c)(v)]."
                    Case "S"
                        sprEntry_Sheet1.Cells(1, 3).Text = "S-if no deduction is in view of the tax being deductible or collectible under any provision of the Act w.r.t. transaction referred in section 393(1) [Table Sl. No. 8(ii)] Note 1(a)."
                    Case "T"
                        sprEntry_Sheet1.Cells(1, 3).Text = "T-if no deduction is on account of deductee/payee being transporter. PAN of deductee/payee is mandatory {section 393(4) [Table: Sl. No. 8]}."
                    Case "Y"
                        sprEntry_Sheet1.Cells(1, 3).Text = "Y-if no deduction is on account of payment below threshold limit as specified in the Act."
                    Case "Z"
                        sprEntry_Sheet1.Cells(1, 3).Text = "Z-if no deduction or lower deduction is on account of payment in view of notification issued under section 400(1) of the Act."
                    Case Else
                        sprEntry_Sheet1.Cells(1, 3).Text = ""
                End Select
                ' CertNo and ChallanStatus are assigned straight from the reader, without the
                ' IsDBNull guard used for the later columns.
                sprEntry_Sheet1.Cells(2, 3).Text = dr1.Item("CertNo")
                sprEntry_Sheet1.Cells(0, 9).Text = dr1.Item("ChallanStatus")

                ' Val parses the leading numeric part of the text and gives 0 for empty text, so a
                ' NULL amount shows as 0 rather than blank. For example, "1500.50" becomes 1500.5.
                sprEntry_Sheet1.Cells(1, 9).Text = Val(dr1.Item("AmtSec194N").ToString)
                sprEntry_Sheet1.Cells(2, 9).Text = Val(dr1.Item("AmtSec194NF20L").ToString)
                sprEntry_Sheet1.Cells(3, 9).Text = dr1.Item("UIDNo").ToString

                sprEntry_Sheet1.Cells(1, 7).Text = If(IsDBNull(dr1.Item("DeducteeCode")), "", dr1.Item("DeducteeCode"))

                ' Stored nature-of-payment text is rewritten by MapNatureOfPayment before display;
                ' text it does not recognise is shown unchanged.
                sprEntry_Sheet1.Cells(3, 1).Text = MapNatureOfPayment(dr1.Item("NatureOfPayment").ToString)
                sprEntry_Sheet1.Cells(2, 5).Text = If(IsDBNull(dr1.Item("DeducteeStatus")), "", dr1.Item("DeducteeStatus"))
                sprEntry_Sheet1.Cells(3, 5).Text = If(IsDBNull(dr1.Item("ResStatus")), "", dr1.Item("ResStatus"))
                sprEntry_Sheet1.Cells(2, 7).Text = If(IsDBNull(dr1.Item("DeducteeRecNo")), "", dr1.Item("DeducteeRecNo"))
                sprEntry_Sheet1.Cells(3, 7).Text = If(IsDBNull(dr1.Item("PANFlag")), "", dr1.Item("PANFlag"))
                ' The PAN cell (4,5) is tinted from PANFlag: "N" takes lblPartialMAtch's colour,
                ' "Y" takes lblMatch's, and empty becomes transparent. Any other flag leaves
                ' whatever colour the cell already had.
                If sprEntry_Sheet1.Cells(3, 7).Text = "N" Then
                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                ElseIf sprEntry_Sheet1.Cells(3, 7).Text = "Y" Then
                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblMatch.BackColor
                ElseIf sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                    sprEntry_Sheet1.Cells(4, 5).BackColor = Color.Transparent
                End If
                sprEntry_Sheet1.Cells(4, 7).Text = If(IsDBNull(dr1.Item("Pancounter")), "", dr1.Item("Pancounter"))
                sprEntry_Sheet1.Cells(5, 7).Text = If(IsDBNull(dr1.Item("ReturnSecCode")), "", dr1.Item("ReturnSecCode"))
                sprEntry_Sheet1.Cells(5, 5).Text = If(IsDBNull(dr1.Item("Branch")), "", dr1.Item("Branch"))
            End If
            ' The reader is closed after the single Read, whether or not a row matched.
            dr1.Close()
        Else
            ' MySQL branch; it fills the same cells in the same order as the SQL Server branch
            ' above.
            Dim drMysql As MySqlDataReader = Connect.GetReaderMysql(strSqlQuery)
            If drMysql.Read = True Then
                If cboReturnType.Text = "Revised" Then
                    cboUpdationMode.Text = drMysql.Item("UpdationMode")
                End If
                sprEntry_Sheet1.Cells(0, 7).Text = drMysql.Item("ID")
                sprEntry_Sheet1.Cells(2, 1).Text = drMysql.Item("DeducteeName")
                sprEntry_Sheet1.Cells(4, 5).Text = drMysql.Item("PAN")
                sprEntry_Sheet1.Cells(0, 1).Text = drMysql.Item("PaymentDate")
                sprEntry_Sheet1.Cells(1, 1).Text = drMysql.Item("DeductionDate")

                sprEntry_Sheet1.Cells(5, 1).Text = drMysql.Item("Rate")
                sprEntry_Sheet1.Cells(0, 3).Text = drMysql.Item("ManualRate")
                sprEntry_Sheet1.Cells(4, 1).Value = drMysql.Item("AmountPaid")
                sprEntry_Sheet1.Cells(3, 3).Value = drMysql.Item("TDS")
                sprEntry_Sheet1.Cells(4, 3).Value = drMysql.Item("Surcharge")
                sprEntry_Sheet1.Cells(5, 3).Value = drMysql.Item("EduCess")
                sprEntry_Sheet1.Cells(6, 3).Text = drMysql.Item("TDSYesNo")

                ' Same code-to-text table as the SQL Server branch; both copies must be kept
                ' identical.
                Select Case (drMysql.Item("ReasonForDeduction").ToString)
                    Case "A"
                        sprEntry_Sheet1.Cells(1, 3).Text = "A-if lower deduction or no deduction is on account of a certificate under section 395(1)."
                    Case "B"
                        sprEntry_Sheet1.Cells(1, 3).Text = "B-if no deduction is on account of declaration under section 393(6)."
                    Case "C"
                        sprEntry_Sheet1.Cells(1, 3).Text = "C-if deduction is on higher rate under section 397(2) on account of non-furnishing of PAN."
                    Case "D"
                        sprEntry_Sheet1.Cells(1, 3).Text = "D-if no deduction or lower deduction is on account of payment made to a person or class of person on account of notification issued under section 194A(5) of the Income-tax Act, 1961 or being issued under section 400(1) of the Act."
                    Case "E"
                        sprEntry_Sheet1.Cells(1, 3).Text = "E-if no deduction is on account of payment being made to a person referred to in Board Circular No. 3 of 2002 dated 28th June, 2002 or Board Circular No. 11 of 2002 dated 22nd November, 2002 or Board Circular No. 18/2017 dated 29th May, 2017."
                    Case "N"
                        sprEntry_Sheet1.Cells(1, 3).Text = "N-if no deduction is on account of payment made to a person referred to in section 393(4) [Table: Sl. No. 18] of the Act or on account of notification issued under fifth proviso to section 194N of the Income-tax Act, 1961."
                    Case "O"
                        sprEntry_Sheet1.Cells(1, 3).Text = "O-if no deduction as per the provisions of section 393(4) [Table: Sl. No. 5]."
                    Case "P"
                        sprEntry_Sheet1.Cells(1, 3).Text = "P-if no deduction is on account of payment of dividend made to a business trust referred to in section 393(4) [Table: Sl. No. 10(d)] or in view of any notification issued under section 393(4) [Table: Sl. No. 10(e)]."
                    Case "Q"
                        sprEntry_Sheet1.Cells(1, 3).Text = "Q-if no deduction is on account of payment made to an entity referred to in section 393(4) Table: [Sl. No. 7(c)(v)]."
                    Case "S"
                        sprEntry_Sheet1.Cells(1, 3).Text = "S-if no deduction is in view of the tax being deductible or collectible under any provision of the Act w.r.t. transaction referred in section 393(1) [Table Sl. No. 8(ii)] Note 1(a)."
                    Case "T"
                        sprEntry_Sheet1.Cells(1, 3).Text = "T-if no deduction is on account of deductee/payee being transporter. PAN of deductee/payee is mandatory {section 393(4) [Table: Sl. No. 8]}."
                    Case "Y"
                        sprEntry_Sheet1.Cells(1, 3).Text = "Y-if no deduction is on account of payment below threshold limit as specified in the Act."
                    Case "Z"
                        sprEntry_Sheet1.Cells(1, 3).Text = "Z-if no deduction or lower deduction is on account of payment in view of notification issued under section 400(1) of the Act."
                    Case Else
                        sprEntry_Sheet1.Cells(1, 3).Text = ""
                End Select
                sprEntry_Sheet1.Cells(2, 3).Text = drMysql.Item("CertNo")
                sprEntry_Sheet1.Cells(0, 9).Text = drMysql.Item("ChallanStatus")

                sprEntry_Sheet1.Cells(1, 9).Text = Val(drMysql.Item("AmtSec194N").ToString)
                sprEntry_Sheet1.Cells(2, 9).Text = Val(drMysql.Item("AmtSec194NF20L").ToString)
                sprEntry_Sheet1.Cells(3, 9).Text = drMysql.Item("UIDNo").ToString


                sprEntry_Sheet1.Cells(1, 7).Text = If(IsDBNull(drMysql.Item("DeducteeCode")), "", drMysql.Item("DeducteeCode"))

                sprEntry_Sheet1.Cells(3, 1).Text = MapNatureOfPayment(drMysql.Item("NatureOfPayment").ToString)
                sprEntry_Sheet1.Cells(2, 5).Text = If(IsDBNull(drMysql.Item("DeducteeStatus")), "", drMysql.Item("DeducteeStatus"))
                sprEntry_Sheet1.Cells(3, 5).Text = If(IsDBNull(drMysql.Item("ResStatus")), "", drMysql.Item("ResStatus"))
                sprEntry_Sheet1.Cells(2, 7).Text = If(IsDBNull(drMysql.Item("DeducteeRecNo")), "", drMysql.Item("DeducteeRecNo"))
                sprEntry_Sheet1.Cells(3, 7).Text = If(IsDBNull(drMysql.Item("PANFlag")), "", drMysql.Item("PANFlag"))
                ' Same PANFlag colouring rule as the SQL Server branch.
                If sprEntry_Sheet1.Cells(3, 7).Text = "N" Then
                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                ElseIf sprEntry_Sheet1.Cells(3, 7).Text = "Y" Then
                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblMatch.BackColor
                ElseIf sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                    sprEntry_Sheet1.Cells(4, 5).BackColor = Color.Transparent
                End If
                sprEntry_Sheet1.Cells(4, 7).Text = If(IsDBNull(drMysql.Item("Pancounter")), "", drMysql.Item("Pancounter"))
                sprEntry_Sheet1.Cells(5, 7).Text = If(IsDBNull(drMysql.Item("ReturnSecCode")), "", drMysql.Item("ReturnSecCode"))
                sprEntry_Sheet1.Cells(5, 5).Text = If(IsDBNull(drMysql.Item("Branch")), "", drMysql.Item("Branch"))
            End If
            drMysql.Close()
        End If
        ' Runs after either branch and sets the label cell (4,2) from the surcharge amount in
        ' (4,3). A value above 0 gives "   Surcharge"; 0, blank or NULL gives "   No Surcharge".
        ' The leading spaces are part of the label text.
        If If(IsDBNull(sprEntry_Sheet1.Cells(4, 3).Value), 0, Val(sprEntry_Sheet1.Cells(4, 3).Value)) > 0 Then
            sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
        Else
            sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge"
        End If
    End Sub

    ''' <summary>
    ''' Converts known stored spellings of a nature of payment to the spelling used for display. For
    ''' example, "sub-contractors" becomes "sub contractors" in the three 194C texts, and both
    ''' listed 194Q spellings map to one result. Unmatched text, including empty, is returned as is.
    ''' </summary>
    Private Function MapNatureOfPayment(ByVal strNature As String) As String
        Select Case strNature
            Case "Payment of contractors and sub-contractors u/s -194C"
                Return "Payment of contractors and sub contractors u/s -194C"
            Case "Payment of contractors and sub-contractors for Transporter u/s -194C"
                Return "Payment of contractors and sub contractors for Transporter u/s -194C"
            Case "Payment of contractors and sub-contractors for Transporter owns > 10 Goods Carriages u/s -194C"
                Return "Payment of contractors and sub contractors for Transporter owns > 10 Goods Carriages u/s -194C"
            Case "TDS on payment of certain sum for purchase of goods-194Q", "TDS on payment of certain sum for purchase of goods u/s -194Q"
                Return "TDS on payment of certain sum for purchase of goods u/s-94Q"
            Case Else
                Return strNature
        End Select
    End Function

    ''' <summary>
    ''' Resets the entry sheet for a new transaction. The nature-of-payment list is repopulated
    ''' first (passing False), then each data cell's Text is emptied. Only Text is reset, so the PAN
    ''' cell colour and the surcharge label in (4,2) keep the last values set by ShowTransaction.
    ''' </summary>
    Private Sub ClearTransaction()

        PopulateNatureOfPaymentist(False)

        ' The payment and deduction dates are kept when already filled, so consecutive entries
        ' carry the same dates forward. Only an empty cell receives today's date, formatted
        ' dd/MM/yyyy.
        If sprEntry_Sheet1.Cells(0, 1).Text = "" Then
            sprEntry_Sheet1.Cells(0, 1).Text = Date.Today.ToString("dd/MM/yyyy")
        End If

        If sprEntry_Sheet1.Cells(1, 1).Text = "" Then
            sprEntry_Sheet1.Cells(1, 1).Text = Date.Today.ToString("dd/MM/yyyy")
        End If

        ' Cells (0,5), (1,5), (4,9), (5,9) and (6,9) are cleared here even though ShowTransaction
        ' never writes them.
        sprEntry_Sheet1.Cells(2, 1).Text = ""
        sprEntry_Sheet1.Cells(3, 1).Text = ""
        sprEntry_Sheet1.Cells(4, 1).Text = ""
        sprEntry_Sheet1.Cells(5, 1).Text = ""
        sprEntry_Sheet1.Cells(0, 3).Text = ""
        sprEntry_Sheet1.Cells(1, 3).Text = ""
        sprEntry_Sheet1.Cells(2, 3).Text = ""
        sprEntry_Sheet1.Cells(3, 3).Text = ""
        sprEntry_Sheet1.Cells(4, 3).Text = ""
        sprEntry_Sheet1.Cells(5, 3).Text = ""
        sprEntry_Sheet1.Cells(6, 3).Text = ""
        sprEntry_Sheet1.Cells(0, 5).Text = ""
        sprEntry_Sheet1.Cells(1, 5).Text = ""
        sprEntry_Sheet1.Cells(2, 5).Text = ""
        sprEntry_Sheet1.Cells(3, 5).Text = ""
        sprEntry_Sheet1.Cells(4, 5).Text = ""
        ' The branch cell defaults to the branch chosen in cboBranch; when "All" is selected it is
        ' left blank instead.
        If cboBranch.Text = "All" Then
            sprEntry_Sheet1.Cells(5, 5).Text = ""
        Else
            sprEntry_Sheet1.Cells(5, 5).Text = cboBranch.Text
        End If
        ' The ID cell filled by ShowTransaction is emptied here as well, leaving the sheet with no
        ' loaded ID.
        sprEntry_Sheet1.Cells(0, 7).Text = ""
        sprEntry_Sheet1.Cells(1, 7).Text = ""
        sprEntry_Sheet1.Cells(2, 7).Text = ""
        sprEntry_Sheet1.Cells(3, 7).Text = ""
        sprEntry_Sheet1.Cells(4, 7).Text = ""
        sprEntry_Sheet1.Cells(5, 7).Text = ""
        sprEntry_Sheet1.Cells(0, 9).Text = ""
        sprEntry_Sheet1.Cells(1, 9).Text = ""
        sprEntry_Sheet1.Cells(2, 9).Text = ""
        sprEntry_Sheet1.Cells(3, 9).Text = ""
        sprEntry_Sheet1.Cells(4, 9).Text = ""
        sprEntry_Sheet1.Cells(5, 9).Text = ""
        sprEntry_Sheet1.Cells(6, 9).Text = ""

    End Sub

    ''' <summary>
    ''' Returns its argument unchanged for every input.
    ''' </summary>
    Private Function MapSection(strSec As String) As String
        Return strSec
    End Function
#End Region


End Class
