' Adds one section's Form 27Q payment and tax figures from up to four quarterly MySQL tables onto
' seven running totals declared outside this method. Apart from the section and nature, all inputs
' come from form state: the assessee number in lblAssesseeNo, a return type and table name per
' quarter, the allowed sections in lst27QSec and the shared connection cnTPTDSMySql. Each quarter
' that passes its guard runs seven aggregate queries in turn, and each query gives one row whose
' value goes through Val into its own total. A runtime error anywhere stops the querying and shows
' a message box, and the method then returns normally.
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports MySql.Data.MySqlClient


Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds this section's Form 27Q figures from the four quarterly tables onto the form-level
    ''' totals. Nothing is reset here, so every call adds to whatever the totals already hold.
    ''' Calling it twice for one section, or for two natures whose codes share a prefix, counts the
    ''' same rows twice. Example for one quarter with five live, matching rows. Reason starting A:
    ''' 1000 paid, 20 deducted. Reason starting B: 500 paid, 50 deducted. NULL reason: 300 paid, 30
    ''' deducted, ChallanRowNo 0. The other two rows carry a nonzero ChallanRowNo. The quarter adds
    ''' 1800 to the total paid, 1000 to column 4, 500 to column 5, 50 to column 6, 1000 to column 7,
    ''' 20 to column 8 and 30 to the not-deposited figure.
    ''' </summary>
    Private Sub GetForm27QTotalAmtDetail(ByVal strSection As String, ByVal strNatureOfPayment As String)
        ' Starts as Nothing, which L0 relies on to tell whether any reader was opened.
        Dim dtrMySql As MySqlDataReader
        ' The handler is set before any query and before the section test, so a failure there also
        ' goes to L1. A Nothing strSection gets through the pattern building below, because
        ' concatenation treats it as empty text. strSection.Trim then raises an error, L1 shows
        ' it, and no total changes.
        On Error GoTo L1

        ' This first MySqlCommand is never executed, because every query below gives sqlCmd a new
        ' command built from strSQL and cnTPTDSMySql.
        Dim sqlCmd As New MySqlCommand
        Dim sqlDa As New MySqlDataAdapter
        Dim dtb As New DataTable

        ' strSQL is rebuilt before every query. strSectionCode is set once below and bound as
        ' @SectionCode to all 28 commands, seven per quarter.
        Dim strSQL, strSectionCode As String

        ' Len of Nothing is 0, so a Nothing nature behaves like an empty one and only the section
        ' goes into the pattern.
        If Len(strNatureOfPayment) > 0 Then
            ' The pattern has only a trailing %, so a code must begin with the section, a hyphen
            ' and the nature. Section "ABC" with nature "01" picks up "ABC-01" and "ABC-01X", but
            ' not "ABC-1", "ABC" or "XABC-01".
            strSectionCode = strSection & "-" & strNatureOfPayment & "%"
        Else
            ' Without a nature there is no wildcard, so "ABC" leaves out "ABC-01". Rows under a
            ' nature are counted only by calls that pass that nature.
            strSectionCode = strSection
        End If

        ' The list test uses the trimmed section, but the LIKE pattern uses strSection as passed.
        ' A padded section passes here and then matches only codes carrying the same spaces. A
        ' section not in lst27QSec adds nothing and raises no error.
        If lst27QSec.Contains(strSection.Trim) Then
            ' VB And does not short-circuit, so CheckTableExist runs even when the return type is
            ' empty. A quarter with no return type or no table is skipped and adds nothing, while
            ' the other quarters still add.
            If str27Q1ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable27Q) = True Then
                ' The total paid has no reason or deduction filter, so every live row counts.
                ' IfNull on UpdationMode keeps rows with no mode; without it NULL NOT IN gives
                ' unknown and drops them. Only the exact value 'Delete' is excluded. An aggregate
                ' with no GROUP BY always returns one row, and Sum over no rows gives NULL, so
                ' IfNull makes Read succeed with 0 rather than NULL. The table name is
                ' concatenated because identifiers cannot be bound as parameters. It comes from
                ' strTable27Q1, which was checked with CheckTableExist just before.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt" _
                                                       & " From " & strTable27Q1 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode"

                ' This is called before every one of the 28 commands, not once per method, each
                ' time just before a command is bound to cnTPTDSMySql.
                Call DataGateway.CheckDatabaseConnection()
                ' A fresh command starts with an empty parameter collection. So the three
                ' AddWithValue calls below are its only parameters, and none carries over from the
                ' previous query.
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                ' The label's text is read again at every query. So lblAssesseeNo must already
                ' show the assessee when the method is called and must not change while it runs.
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                ' Each quarter binds its own return type with its own table. Here
                ' str27Q1ReturnType, which the guard has just found nonempty, goes with
                ' strTable27Q1.
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
                ' Section "ABC" with nature "01" gives the prefix "ABC-01%". With no nature it
                ' gives "ABC", which matches only that code. A % or _ inside the section or
                ' nature text also acts as a wildcard.
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                ' A Connector/NET connection allows only one open reader at a time. Each reader is
                ' closed before the next ExecuteReader on cnTPTDSMySql, and L0 closes one left
                ' open by an error.
                dtrMySql = sqlCmd.ExecuteReader
                ' Item is read by the alias given in the SELECT. Renaming an alias in strSQL means
                ' renaming it in the matching Item call too, or the lookup raises an error and
                ' control goes to L1.
                If dtrMySql.Read Then
                    ' Val reads the summed value; because IfNull returns 0 for an empty quarter,
                    ' the total is unchanged rather than receiving a NULL.
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(dtrMySql.Item("TotalAmtPaymentOrReceipt"))
                End If
                ' After Close, dtrMySql still refers to this closed reader until the next
                ' ExecuteReader assigns another. So from the first query onward it is never
                ' Nothing again.
                dtrMySql.Close()
                ' Setting sqlCmd to Nothing only drops the reference. The command is not disposed
                ' here, and the next query builds its own.
                sqlCmd = Nothing


                ' Column 4 keeps rows whose reason code starts with A but drops those starting
                ' with B, while columns 5 and 6 do the reverse. So whenever B rows exist, column 4
                ' is not the sum of columns 5 and 7. A NULL ReasonForNonDed makes Left() NULL and
                ' the NOT IN test unknown, so such rows are left out of columns 4 to 8 even though
                ' they still count in the total paid. Rows with no tax deducted are also left out,
                ' because IfNull turns a NULL deduction into 0, which fails the > 0 test.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4" _
                                                       & " From " & strTable27Q1 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"

                ' One row can spread across several columns. A row with reason "C1", 400 paid and
                ' 40 deducted goes into columns 4 and 5 and adds 40 to column 6. Reason "A1" goes
                ' into columns 4 and 7. Reason "T1" reaches none of columns 4 to 8, yet its 400
                ' still counts in the total paid.
                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    ' All four quarter blocks add into this same field. When the method ends it
                    ' holds column 4 summed over every quarter that ran, on top of what it held
                    ' before.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(dtrMySql.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing


                ' Columns 5 and 6 share one filter, so column 6 is the tax on exactly the amounts
                ' in column 5. A change to one filter has to be made to the other.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5" _
                                                       & " From " & strTable27Q1 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"

                ' An empty-string reason gives Left of '', which is in neither exclusion list and
                ' is not 'A'. Such a row goes into columns 4, 5 and 6 but not 7 or 8. A NULL
                ' reason, by contrast, drops out of all five.
                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(dtrMySql.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

                ' Sums TotalTaxDeducted, not AmountOfPayment, under the same filter as column 5.
                strSQL = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6" _
                                                       & " From " & strTable27Q1 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"

                ' Columns 6 and 8 never share a row, because this filter excludes reasons starting
                ' with A and column 8's filter requires them. A row with tax above 0 and a reason
                ' starting outside A, B, T, Y, S, Z and R counts in columns 4, 5 and 6 at once.
                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(dtrMySql.Item("AmtOfTaxDeductedOutOf6"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing


                ' Columns 7 and 8 take only reason codes starting with A, which are exactly the
                ' rows that columns 5 and 6 drop. Column 8 must keep the same filter so it stays
                ' the tax on column 7's amounts.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7" _
                                                       & " From " & strTable27Q1 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"

                ' Columns 5 and 7 never overlap. Together they hold every row with tax above 0
                ' whose reason is not NULL and does not start with T, Y, S, Z or R. Column 4 is
                ' that same amount minus the rows whose reason starts with B.
                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(dtrMySql.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

                ' Sums TotalTaxDeducted under the same filter as column 7.
                strSQL = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8" _
                                                       & " From " & strTable27Q1 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(dtrMySql.Item("AmtOfTaxDeductedOn8"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

                ' Counts tax on rows not linked to any challan (ChallanRowNo = 0). A NULL
                ' ChallanRowNo fails the = 0 test and is not counted. There is no reason-code
                ' filter here, so rows with any reason, including NULL and codes outside columns 6
                ' and 8, add in. The sum is TotalTaxDeducted, not AmountOfPayment.
                strSQL = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8" _
                                                       & " From " & strTable27Q1 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And IfNull(TotalTaxDeducted,0) > 0"

                ' A row with reason "T1", 30 deducted and ChallanRowNo 0 adds 30 here, though it
                ' is in neither column 6 nor column 8. So this figure can exceed the sum of those
                ' two columns.
                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(dtrMySql.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

            End If

            ' Repeats the first-quarter block with the second-quarter table and return type. Any
            ' change to a filter or column has to be repeated in all four quarter blocks, or the
            ' quarters will be summed on different rules.
            If str27Q2ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable27Q) = True Then
                ' Only the table name differs from the first quarter's query text. The guard
                ' tested strYearTable27Q, not strTable27Q2. If strTable27Q2 names no table,
                ' ExecuteReader raises an error here and control goes to L1 with the first
                ' quarter's sums already added.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt" _
                                                       & " From " & strTable27Q2 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                ' Only rows whose ReturnType equals str27Q2ReturnType pass, so rows in
                ' strTable27Q2 under other return types are ignored.
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    ' A quarter whose matching rows are all marked 'Delete' adds 0, the same as a
                    ' quarter skipped by its guard.
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(dtrMySql.Item("TotalAmtPaymentOrReceipt"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing


                ' A row with reason "R1", 600 paid and 60 deducted adds its 600 to the total paid
                ' above, and nothing here or in columns 5 to 8. Its 60 goes to the not-deposited
                ' figure only if its ChallanRowNo is 0.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4" _
                                                       & " From " & strTable27Q2 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(dtrMySql.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing


                ' A row with a NULL AmountOfPayment can pass this filter, but Sum skips the NULL.
                ' So it adds nothing here, while its tax still counts in column 6 below.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5" _
                                                       & " From " & strTable27Q2 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(dtrMySql.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

                ' Within a quarter the seven queries could run in any sequence, since each adds to
                ' its own field. What the code does need is that each reader closes before the
                ' next ExecuteReader.
                strSQL = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6" _
                                                       & " From " & strTable27Q2 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    ' Suppose an error struck on this line. Quarter 1 would be complete and
                    ' quarter 2 added only up to column 5. The rest of quarter 2 and all of
                    ' quarters 3 and 4 would be missing.
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(dtrMySql.Item("AmtOfTaxDeductedOutOf6"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing


                ' Only the first character of the reason is tested, so "A", "A1" and "AB" all
                ' count here alike.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7" _
                                                       & " From " & strTable27Q2 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(dtrMySql.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

                strSQL = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8" _
                                                       & " From " & strTable27Q2 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(dtrMySql.Item("AmtOfTaxDeductedOn8"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

                ' ChallanRowNo is compared with 0. A row linked to any nonzero challan number adds
                ' nothing here, however much tax it carries.
                strSQL = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8" _
                                                       & " From " & strTable27Q2 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(dtrMySql.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

            End If

            ' Third-quarter block; same filters as the first quarter, with strTable27Q3 and
            ' str27Q3ReturnType.
            If str27Q3ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable27Q) = True Then
                ' If this first third-quarter query fails, all seven totals keep the first two
                ' quarters' additions and nothing from quarters 3 or 4 is added.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt" _
                                                       & " From " & strTable27Q3 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                ' Rows are matched on both the table and the return type. A nonempty
                ' str27Q3ReturnType with no matching rows in strTable27Q3 adds 0 without any
                ' error.
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(dtrMySql.Item("TotalAmtPaymentOrReceipt"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing


                ' A row with reason "S1", 200 paid, 20 deducted and ChallanRowNo 3 is left out
                ' here, out of columns 5 to 8, and out of the not-deposited figure. It adds only
                ' its 200 to the total paid.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4" _
                                                       & " From " & strTable27Q3 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(dtrMySql.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing


                ' Nothing in these queries groups or removes duplicates. A payment entered twice
                ' as two live rows counts twice in every column it matches.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5" _
                                                       & " From " & strTable27Q3 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(dtrMySql.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

                ' The > 0 test excludes only zero, negative and NULL deductions, so any positive
                ' deduction, however small, counts here.
                strSQL = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6" _
                                                       & " From " & strTable27Q3 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(dtrMySql.Item("AmtOfTaxDeductedOutOf6"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing


                ' There is no sign test on AmountOfPayment. A row with reason "A", a negative
                ' amount and positive tax is included, and it lowers this column, column 4 and the
                ' total paid.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7" _
                                                       & " From " & strTable27Q3 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(dtrMySql.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

                strSQL = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8" _
                                                       & " From " & strTable27Q3 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(dtrMySql.Item("AmtOfTaxDeductedOn8"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

                ' A row with no UpdationMode, ChallanRowNo 0 and 15 deducted adds 15 here. The
                ' same row marked 'Delete' adds nothing.
                strSQL = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8" _
                                                       & " From " & strTable27Q3 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(dtrMySql.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

            End If

            ' Fourth-quarter block; same filters as the first quarter, with strTable27Q4 and
            ' str27Q4ReturnType.
            If str27Q4ReturnType <> "" And TaxPro_TDS.CheckTableExist(strYearTable27Q) = True Then
                ' Like the other three, this block runs only when its return type is nonempty and
                ' strYearTable27Q exists. A call with all four return types empty runs no query
                ' and changes no total.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt" _
                                                       & " From " & strTable27Q4 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(dtrMySql.Item("TotalAmtPaymentOrReceipt"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing


                ' Take three rows, each with 100 paid and 10 deducted, and reasons "A", "B" and
                ' "C". They give 200 here (A and C) and 200 in column 5 (B and C). They also give
                ' 20 in column 6, 100 in column 7, 10 in column 8 and 300 in the total paid.
                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4" _
                                                       & " From " & strTable27Q4 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    ' Val returns a Double, so each query's sum is converted to floating point
                    ' before it is added to the running total.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(dtrMySql.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))

                End If
                dtrMySql.Close()
                sqlCmd = Nothing

                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5" _
                                                       & " From " & strTable27Q4 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(dtrMySql.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

                strSQL = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6" _
                                                       & " From " & strTable27Q4 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(dtrMySql.Item("AmtOfTaxDeductedOutOf6"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing


                strSQL = "Select IfNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7" _
                                                       & " From " & strTable27Q4 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(dtrMySql.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

                strSQL = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8" _
                                                       & " From " & strTable27Q4 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') " _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And Left(ReasonForNonDed,1) = 'A' And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(dtrMySql.Item("AmtOfTaxDeductedOn8"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

                ' This is the last of the 28 queries. When it succeeds its reader is closed just
                ' after the read, and that closed reader is the one L0 finds.
                strSQL = "Select IfNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8" _
                                                       & " From " & strTable27Q4 _
                                                       & " Where AssesseeNo = @AssesseeNo" _
                                                       & " And ReturnType=@ReturnType" _
                                                       & " And IfNull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" _
                                                       & " And SectionCode Like @SectionCode" _
                                                       & " And IfNull(TotalTaxDeducted,0) > 0"

                Call DataGateway.CheckDatabaseConnection()
                sqlCmd = New MySqlCommand(strSQL, cnTPTDSMySql)
                sqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                sqlCmd.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
                sqlCmd.Parameters.AddWithValue("@SectionCode", strSectionCode)
                dtrMySql = sqlCmd.ExecuteReader
                If dtrMySql.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(dtrMySql.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dtrMySql.Close()
                sqlCmd = Nothing

            End If
        End If

' Reached both on normal exit and via Resume after an error. Totals added before the error stay
' added, so a failure partway leaves partial sums across quarters and columns. dtrMySql is Nothing
' only when no reader was ever opened. Otherwise Close runs here even if the reader was already
' closed.
L0:
        ' dtrMySql is assigned at the first ExecuteReader and never reset. So this test is true
        ' whenever any query ran, whether the method failed or not.
        If Not dtrMySql Is Nothing Then
            sqlCmd = Nothing
            ' If an error struck between an ExecuteReader and its Close, this is the only Close
            ' that reader gets. It frees cnTPTDSMySql for the next reader, including one opened by
            ' a later call to this method.
            dtrMySql.Close()
        End If

        ' This also runs when no reader was opened, for instance when the section is not in
        ' lst27QSec or every quarter was skipped.
        sqlCmd = Nothing
        ' This ends the normal path before L1, so the handler and its message box run only when an
        ' error sent control there.
        Exit Sub

' Shows the message and resumes at L0, so no error ever reaches the caller. The caller cannot tell
' partial totals from complete ones.
L1:
        ' MsgBoxStyle.Information shows the failure with an information icon and waits for the
        ' user to dismiss it before the method goes on. Err.Description carries the message of
        ' whichever call failed.
        MsgBox("Error at frmTDSReportFor3CD : GetForm27QTotalAmtDetail " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and continues at L0. So the reader cleanup there also runs
        ' after a failure, and the method then returns normally.
        Resume L0

    End Sub


End Class
