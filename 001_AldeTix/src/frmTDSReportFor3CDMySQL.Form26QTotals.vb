' Adds up payment amounts and deducted tax for one section code into seven running totals held in
' fields of the form, reading the tables strTable26Q1 to strTable26Q4. For each of those tables
' whose return type string is set, the one method runs the same seven aggregate queries on the
' shared connection cnTPTDSMySql and adds each result to its field. The fields are only ever added
' to, so a caller summing several sections calls it repeatedly and reads the fields afterwards,
' and must zero them before it wants a fresh total. Errors are shown in a message box and then
' raised again to the caller.
#Region "Imports"
Imports System
Imports System.Data.SqlClient
Imports System.Data
Imports Syncfusion.DocIO
Imports Syncfusion.DocIO.DLS
Imports MySql.Data.MySqlClient
#End Region

Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form

#Region "Form 26Q Total Amount"
    ''' <summary>
    ''' Gives its result only through the seven total fields: nothing is returned, and each field
    ''' grows by the sums found. No query runs unless the trimmed section is in lst26QSec, and in
    ''' that case the totals stay as they were. strNatureOfPayment may be empty or Nothing. A
    ''' Nothing strSection makes the Trim call below fail, and that error goes to ErrHandler.
    ''' </summary>
    Private Sub GetForm26QTotalAmtDetail(strSection As String, strNatureOfPayment As String)
        'To Get Form 26Q's Total Amount Field Detail
        Dim myReader As MySqlDataReader
        ' Holds the exception taken in ErrHandler, so that CleanUp can run before the exception is
        ' thrown. It stays Nothing on the normal path, which is how CleanUp tells the two paths
        ' apart.
        Dim exError As Exception = Nothing
        ' From here any runtime error jumps to ErrHandler. This covers failures in the queries, in
        ' CheckTableExist, in CheckDatabaseConnection and in the Val conversions.
        On Error GoTo ErrHandler
        ' Starts as an empty command and is replaced by a new one for each of the queries below.
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        ' Holds each SQL text in turn and is rebuilt before every query.
        Dim str As String
        Dim strSecIncludingNOP As String
        ' The nature of payment narrows the pattern that SectionCode is matched against. Example:
        ' section "ABC" with nature "01" gives "ABC-01%". With an empty or Nothing nature the
        ' pattern is "ABC", which takes only that code, not a longer one such as "ABCD".
        If Not String.IsNullOrEmpty(strNatureOfPayment) Then
            ' Like also treats any % or _ inside the section or the nature as a wildcard, not only
            ' the % added at the end.
            strSecIncludingNOP = strSection & "-" & strNatureOfPayment & "%"
        Else
            strSecIncludingNOP = strSection
        End If
        ' When the section is absent from lst26QSec, control goes straight to CleanUp with every
        ' total unchanged.
        If lst26QSec.Contains(strSection.Trim) Then
            ' Both conditions are evaluated because And does not short-circuit, so CheckTableExist
            ' is called even when the return type is empty. All four blocks test strYearTable26Q,
            ' while their queries read strTable26Q1 to strTable26Q4.
            If str26Q1ReturnType <> "" And CheckTableExist(strYearTable26Q) Then
                ' The payment total takes every row of this assessee, return type and section
                ' pattern that is not marked Delete, with no filter on reason or tax. A NULL
                ' UpdationMode becomes an empty string, so such rows are kept. The table name is
                ' joined into the text because a parameter can only carry a value.
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable26Q1 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And SectionCode Like @SectionCode"
                ' Called before each of the seven commands, and every command runs on
                ' cnTPTDSMySql.
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                ' The assessee number is read from the label's text at each query, so the label
                ' must show the assessee whose totals are wanted.
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                ' The same field feeds both the guard above and this parameter, so only rows of
                ' the first table's return type are summed.
                cmd.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
                ' With a nature the pattern ends in "%", so every SectionCode that begins with the
                ' section and nature is summed; without one only the exact code is.
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                ' An aggregate without Group By returns exactly one row, and IfNull turns the NULL
                ' that Sum gives over no rows into 0, so this row always holds a number.
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    ' The sum is added to the field, not assigned, so the four blocks and repeated
                    ' calls build one total. Example: 1000 from the first table and 250 from the
                    ' fourth give 1250 after one call that started from zero.
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(myReader.Item("TotalAmtPaymentOrReceipt"))
                End If
                ' The reader is closed before the next command because a MySqlConnection allows
                ' only one open reader at a time. If it stayed open, the next ExecuteReader would
                ' fail.
                myReader.Close()
                ' Only the reference is dropped; the next query builds a new command.
                cmd = Nothing
                ' Column 4 needs tax deducted above zero and a reason whose first letter is not B,
                ' T, Y, S, Z or R. An empty reason passes but a NULL reason does not: Left gives
                ' NULL, Not IN then gives NULL, and Where drops the row. A NULL TotalTaxDeducted
                ' counts as 0, so that row is dropped as well.
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable26Q1 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And SectionCode Like @SectionCode" _
                & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(myReader.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                myReader.Close()
                cmd = Nothing
                ' Column 5 uses the column 4 filter, with A excluded as well. Example: two rows
                ' with tax deducted, one of 1000 with an empty reason and one of 500 with reason A. They give column 4 = 1500, column 5 = 1000
                ' and column 7 = 500.
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable26Q1 _
                    & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                    & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                    & " And SectionCode Like @SectionCode" _
                    & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(myReader.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                myReader.Close()
                cmd = Nothing
                ' Column 6 uses the same rows as column 5 but sums TotalTaxDeducted instead of
                ' AmountOfPayment. In the example above it adds only the tax on the 1000 row.
                str = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable26Q1 _
                    & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                    & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                    & " And SectionCode Like @SectionCode" _
                    & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(myReader.Item("AmtOfTaxDeductedOutOf6"))
                End If
                myReader.Close()
                cmd = Nothing
                ' Column 7 takes only rows whose reason starts with A and that have tax deducted.
                ' These are exactly the rows that column 4 keeps and column 5 drops, so for each
                ' table column 4 equals column 5 plus column 7.
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable26Q1 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And SectionCode Like @SectionCode" _
                & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(myReader.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7").ToString())
                End If
                myReader.Close()
                cmd = Nothing
                ' Column 8 uses the column 7 rows and sums their tax, so column 6 plus column 8 is
                ' the tax on all column 4 rows. In the earlier example it is the tax on the 500
                ' row.
                str = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable26Q1 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And SectionCode Like @SectionCode" _
                & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(myReader.Item("AmtOfTaxDeductedOn8"))
                End If
                myReader.Close()
                cmd = Nothing
                ' This query has no reason filter, so a row with tax deducted counts whatever its
                ' reason, B included, as long as ChallanRowNo is 0. A NULL ChallanRowNo does not
                ' equal 0, so it leaves the row out. Example: tax 90 on a row with ChallanRowNo 0
                ' and tax 40 on a row with ChallanRowNo 3 add 90.
                str = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable26Q1 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" _
                & " And SectionCode Like @SectionCode" _
                & " And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    ' This total is kept apart from column 6 and column 8. It is not subtracted
                    ' from them here.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(myReader.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                myReader.Close()
                cmd = Nothing
            End If
            ' The second table goes through the same seven sums with str26Q2ReturnType, run only
            ' when that return type is set. The results add to the same fields, so the first and
            ' second tables end up in one total.
            If str26Q2ReturnType <> "" And CheckTableExist(strYearTable26Q) Then
                ' Example: payments of 2000 here after 3000 from the first table leave the payment
                ' total at 5000, plus whatever earlier calls had added.
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable26Q2 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And SectionCode Like @SectionCode"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(myReader.Item("TotalAmtPaymentOrReceipt"))
                End If
                myReader.Close()
                cmd = Nothing
                ' Same column 4 filter as for the first table. A filter change has to be made in
                ' all four blocks for the totals to stay consistent.
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable26Q2 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And SectionCode Like @SectionCode" _
                & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(myReader.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                myReader.Close()
                cmd = Nothing
                ' Columns 5 and 6 share one filter so that their row sets match. Changing the
                ' letter list in one query but not the other would make column 6 stop being the
                ' tax on the column 5 rows.
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable26Q2 _
                    & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                    & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                    & " And SectionCode Like @SectionCode" _
                    & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(myReader.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                myReader.Close()
                cmd = Nothing
                str = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable26Q2 _
                    & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                    & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                    & " And SectionCode Like @SectionCode" _
                    & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(myReader.Item("AmtOfTaxDeductedOutOf6"))
                End If
                myReader.Close()
                cmd = Nothing
                ' Columns 7 and 8 must keep the A test that is the opposite of the column 5
                ' filter, or column 4 would no longer split into column 5 and column 7.
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable26Q2 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And SectionCode Like @SectionCode" _
                & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(myReader.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                myReader.Close()
                cmd = Nothing
                ' As in the first block, column 8 sums tax over exactly the column 7 rows.
                str = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable26Q2 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And SectionCode Like @SectionCode" _
                & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(myReader.Item("AmtOfTaxDeductedOn8"))
                End If
                myReader.Close()
                cmd = Nothing
                ' As in every block, the ChallanRowNo test applies only to this last sum; the six
                ' queries before it ignore that column.
                str = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable26Q2 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" _
                & " And SectionCode Like @SectionCode" _
                & " And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(myReader.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                myReader.Close()
                cmd = Nothing
            End If
            ' The third table, handled exactly like the first two, adds into the same fields and
            ' binds str26Q3ReturnType to every query.
            If str26Q3ReturnType <> "" And CheckTableExist(strYearTable26Q) Then
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable26Q3 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And SectionCode Like @SectionCode"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(myReader.Item("TotalAmtPaymentOrReceipt"))
                End If
                myReader.Close()
                cmd = Nothing
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable26Q3 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And SectionCode Like @SectionCode" _
                & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(myReader.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                myReader.Close()
                cmd = Nothing
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable26Q3 _
                    & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                    & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                    & " And SectionCode Like @SectionCode" _
                    & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(myReader.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                myReader.Close()
                cmd = Nothing
                ' Tax for column 6 from the third table. A row with tax deducted and a reason
                ' starting with A goes to column 8 instead.
                str = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable26Q3 _
                    & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                    & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                    & " And SectionCode Like @SectionCode" _
                    & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(myReader.Item("AmtOfTaxDeductedOutOf6"))
                End If
                myReader.Close()
                cmd = Nothing
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable26Q3 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And SectionCode Like @SectionCode" _
                & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(myReader.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                myReader.Close()
                cmd = Nothing
                str = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable26Q3 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And SectionCode Like @SectionCode" _
                & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(myReader.Item("AmtOfTaxDeductedOn8"))
                End If
                myReader.Close()
                cmd = Nothing
                ' Apart from the section and return type, ChallanRowNo = 0 is the only filter that
                ' sets this sum apart from the plain tax over rows with tax deducted.
                str = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable26Q3 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" _
                & " And SectionCode Like @SectionCode" _
                & " And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(myReader.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                myReader.Close()
                cmd = Nothing
            End If
            ' The fourth and last table. After this block the method falls through to CleanUp,
            ' whichever of the guards passed.
            If str26Q4ReturnType <> "" And CheckTableExist(strYearTable26Q) Then
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable26Q4 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And SectionCode Like @SectionCode"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(myReader.Item("TotalAmtPaymentOrReceipt"))
                End If
                myReader.Close()
                cmd = Nothing
                ' This text ends at the closing bracket of Delete with no trailing space, but the
                ' next piece starts with one, so the SQL matches the other blocks.
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable26Q4 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete')" _
                & " And SectionCode Like @SectionCode" _
                & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(myReader.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                myReader.Close()
                cmd = Nothing
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable26Q4 _
                    & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                    & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                    & " And SectionCode Like @SectionCode" _
                    & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(myReader.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                myReader.Close()
                cmd = Nothing
                str = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable26Q4 _
                    & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                    & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                    & " And SectionCode Like @SectionCode" _
                    & " And Left(ReasonForNonDed,1) Not IN ('A','B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(myReader.Item("AmtOfTaxDeductedOutOf6"))
                End If
                myReader.Close()
                cmd = Nothing
                ' Column 7 for the fourth table. This is the last place a reason starting with A
                ' adds payment amounts.
                str = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable26Q4 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And SectionCode Like @SectionCode" _
                & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(myReader.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                myReader.Close()
                cmd = Nothing
                str = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable26Q4 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                & " And SectionCode Like @SectionCode" _
                & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(myReader.Item("AmtOfTaxDeductedOn8"))
                End If
                myReader.Close()
                cmd = Nothing
                ' The last query of the method. Its sum is added below before the reader is
                ' closed.
                str = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable26Q4 _
                & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" _
                & " And IfNull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" _
                & " And SectionCode Like @SectionCode" _
                & " And IfNull(TotalTaxDeducted,0) > 0"
                Call CheckDatabaseConnection()
                cmd = New MySqlCommand(str, cnTPTDSMySql)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
                cmd.Parameters.AddWithValue("@SectionCode", strSecIncludingNOP)
                myReader = cmd.ExecuteReader()
                If myReader.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(myReader.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                myReader.Close()
                cmd = Nothing
            End If
        End If

' Both paths arrive here: the normal one by falling through after the last block, and the error
' one through Resume.
CleanUp:
        ' After an error the reader may still be open, so it is closed here to free the connection
        ' for later commands. On the normal path it was already closed after the last query.
        If myReader IsNot Nothing Then
            cmd = Nothing
            myReader.Close()
        End If
        cmd = Nothing
        ' Only ErrHandler sets exError, so a normal run ends at Exit Sub without throwing.
        If exError IsNot Nothing Then
            ' The handler is switched off first. With On Error GoTo ErrHandler still active, the
            ' Throw would be caught by this method's own handler instead of reaching the caller.
            On Error GoTo 0
            ' The caller receives the exception object that Err.GetException returned, not a new
            ' one.
            Throw exError
        End If
        ' Keeps the normal path from running on into ErrHandler below.
        Exit Sub
' The message names the form and method and adds the error text. The error is kept and raised
' again to the caller once CleanUp has run, so the caller does not take the totals as complete.
' The totals keep whatever was added before the error.
ErrHandler:
        ' MsgBox is modal, so the rethrow to the caller waits until the user closes the box.
        MsgBox("Error at frmTDSReportFor3CD : GetForm26QTotalAmtDetail " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' The exception is taken now because Resume clears Err, after which its details could no
        ' longer be read.
        exError = Err.GetException()
        ' Ends the error state and continues at CleanUp, so any open reader is closed before the
        ' error is thrown.
        Resume CleanUp
    End Sub
#End Region
End Class
