' Adds up, for one section and an optional nature-of-payment suffix, seven running totals from the
' quarterly 27Q tables of the assessee shown in lblAssesseeNo. A quarter is read only when its
' return-type string is non-empty and CheckTableExist accepts strYearTable27Q. Each quarter that
' is read runs seven SUM queries, one after another, on the shared connection cnTPTDS. Every query
' opens a reader, adds its single value onto a form-level Double through Val, and closes the
' reader before the next query starts. Nothing is read unless the section is in lst27QSec, and any
' error goes through one handler that reports it and then closes whatever reader is still open.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Security.Cryptography

Partial Public Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one section's totals from up to four quarterly 27Q tables onto the form-level dbl
    ''' totals. It only ever uses +=, so the caller must zero those totals before a new report.
    ''' Otherwise a second run adds onto the first.
    ''' </summary>
    Private Sub GetForm27QTotalAmtDetail(ByVal strSection As String, ByVal strNatureOfPayment As String)
        ' Any failure jumps to L1, shows a message and resumes at L0. The caller is never told,
        ' and totals already added before the failure stay added.
        On Error GoTo L1

        ' Declared without a value, so it is Nothing until the first ExecuteReader. Besides the
        ' unlisted-section case, it also stays Nothing when all four return types are empty, and
        ' L0 then skips Close.
        Dim rdoChild As SqlDataReader
        ' The command created here is never run. Each query replaces it with a new SqlCommand
        ' built on cnTPTDS, so no text or parameters carry from one query to the next.
        Dim cmdChild As New SqlCommand
        Dim daChild As New SqlDataAdapter
        Dim dtChild As New DataTable
        ' Holds only the text of the query about to run. It is overwritten 28 times when all four
        ' quarters are read.
        Dim strSQLQuery As String
        ' The same pattern is bound as @Sections in every query, so all seven totals of every
        ' quarter are filtered by one section match.
        Dim strSections As String

        ' Builds the SectionCode pattern. For section "195" and nature "27" the pattern becomes
        ' "195-27%". With no nature it is "195", which matches only that code.
        If Not String.IsNullOrEmpty(strNatureOfPayment) Then
            ' The trailing % also takes longer natures. Section "194C" with nature "1" gives
            ' "194C-1%", which matches rows coded "194C-1" and also "194C-12". strSection is not
            ' trimmed here, only in the list check below, so any spaces around it stay in the
            ' pattern.
            strSections = strSection & "-" & strNatureOfPayment & "%"
        Else
            ' A nature of Nothing and a nature of "" both land here. Because the pattern then has
            ' no wildcard, rows coded with a suffix, such as "195-27", are not counted.
            strSections = strSection
        End If

        ' Only the trimmed section is checked against lst27QSec. Sections not in that list add
        ' nothing and leave rdoChild as Nothing.
        If lst27QSec.Contains(strSection.Trim) Then

            ' The quarter-1 block. The blocks for quarters 2 to 4 repeat it except for the table
            ' and return type, so any change to a query must be made in all four. VB's And does
            ' not short-circuit, so CheckTableExist runs even when the return type is empty.
            If str27Q1ReturnType <> "" And CheckTableExist(strYearTable27Q) Then

                ' The table name cannot be a SQL parameter, so it is joined into the text (the
                ' quarter's subquery). Isnull(UpdationMode,'') is needed because NULL Not IN ('Delete') is
                ' unknown, and that would drop rows that have no mode. This total applies no
                ' reason-code or deducted-tax filter, so it counts every payment row of the
                ' section.
                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable27Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections"
                ' Each of the 28 queries calls this before its command is built, so it runs before
                ' every command and not just once for the method.
                DataGateway.CheckDatabaseConnection()
                ' No transaction is attached, so each of the seven totals of a quarter is read by
                ' its own separate statement against the same table.
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                ' The assessee comes from the label's text at the moment of the call, so the label
                ' must already show the right assessee. AddWithValue sends the String as an
                ' nvarchar parameter.
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                ' The four quarter blocks differ only here and in the table name. AssesseeNo and
                ' @Sections carry the same values in all of them.
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
                ' The pattern goes through LIKE, so any % or _ inside strSection or
                ' strNatureOfPayment also acts as a wildcard.
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                ' An aggregate without GROUP BY always returns exactly one row. With no matching
                ' rows, IsNull turns the NULL sum into 0, so Read succeeds and adds zero.
                rdoChild = cmdChild.ExecuteReader
                ' The name passed to Item must match the alias in the SELECT. If one is renamed
                ' without the other, Item throws, and control jumps to L1 with the earlier totals
                ' kept.
                If rdoChild.Read Then
                    ' The sum is added as a Double, so decimal amounts such as 0.10 are held only
                    ' approximately. If quarter 1 gives 1000 and quarter 2 gives 500, this total
                    ' grows by 1500 over the two blocks.
                    dblTotalAmtPaymentOrReceipt += Val(rdoChild.Item("TotalAmtPaymentOrReceipt"))
                End If
                ' The reader must be closed before the next ExecuteReader on cnTPTDS. The
                ' connection takes only one open reader at a time unless multiple active result
                ' sets are enabled.
                rdoChild.Close()
                ' The next query builds its own command, so dropping this reference keeps its
                ' three parameters from being reused.
                cmdChild = Nothing

                ' Column 4 leaves out rows whose reason starts with B, T, Y, S, Z or R, and rows
                ' with no positive deduction. A NULL ReasonForNonDed makes Left return NULL and
                ' the Not IN test unknown, so such rows are left out of columns 4 to 8 as well.
                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable27Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                ' A row whose ReasonForNonDed is an empty string passes the reason test above,
                ' because Left gives '' and '' is in neither list. Only a NULL reason is dropped
                ' that way.
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
                ' The section and mode filters match the payment total's, and more conditions are
                ' added, so column 4's rows are always a subset of the rows the payment total
                ' counted.
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    ' Example: a row with reason 'C' paying 800 with 80 deducted and a row with
                    ' reason 'T' paying 300 with 30 deducted add 800 here. The 'T' row counts only
                    ' in the payment total and, when it has no challan link, in the not-deposited
                    ' total.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 += Val(rdoChild.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                rdoChild.Close()
                ' A row with TotalTaxDeducted of 0 or NULL fails the > 0 test in columns 4 to 8
                ' and in the not-deposited total, so it reaches only the payment total.
                cmdChild = Nothing

                ' Columns 5 and 6 use the same filter as column 4 but drop 'A' instead of 'B'.
                ' Example: an A row paying 1000 with 20 deducted adds 1000 to columns 4 and 7 and
                ' 20 to column 8. A B row paying 500 with 50 deducted adds 500 to column 5 and 50
                ' to column 6, and nothing to column 4.
                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable27Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    ' Rows whose reason is in neither list land in both column 4 and column 5. So
                    ' column 5 plus column 7 equals column 4 plus the 'B' rows. With A 1000, B 500
                    ' and C 800, column 4 is 1800, column 5 is 1300 and column 7 is 1000, and 1300
                    ' + 1000 = 1800 + 500.
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 += Val(rdoChild.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                ' The filter must stay identical to column 5's, so that column 6 is the tax on
                ' exactly the payments summed there. This one sums TotalTaxDeducted, not
                ' AmountOfPayment.
                strSQLQuery = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable27Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    ' With a 'B' row deducting 50 and a 'C' row deducting 80, this adds 130. The
                    ' 'A' row's tax is left to column 8.
                    dblAmtOfTaxDeductedOutOf6 += Val(rdoChild.Item("AmtOfTaxDeductedOutOf6"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                ' Column 7 takes only reason 'A' rows, the lower-rate set left out of columns 5
                ' and 6.
                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable27Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                ' Column 7 is the only set here chosen by a positive match. Every other reason
                ' letter, including letters that appear in no list, is left out.
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 += Val(rdoChild.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                ' Same filter as column 7, so column 8 is the tax on the payments counted there.
                strSQLQuery = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable27Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    ' Column 6 excludes 'A' and column 8 takes only 'A', so no row's tax is
                    ' counted in both.
                    dblAmtOfTaxDeductedOn8 += Val(rdoChild.Item("AmtOfTaxDeductedOn8"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                ' No reason-code filter here, so undeposited tax from rows outside columns 6 and 8
                ' is counted too. ChallanRowNo = 0 marks a row not linked to a challan. A NULL
                ' ChallanRowNo fails the test and is not counted.
                strSQLQuery = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable27Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" & " And SectionCode Like @Sections" & " And Isnull(TotalTaxDeducted,0) > 0" 'if ChallanRowNo > 0 then tax deposited to central govt
                ' Example: three rows deducting 20, 50 and 30, of which only the 30 row has
                ' ChallanRowNo 0, add 30 here whatever their reason codes.
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    ' This total can exceed columns 6 and 8 together, since it also takes rows
                    ' with reasons T, Y, S, Z and R, and rows with a NULL reason.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 += Val(rdoChild.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                rdoChild.Close()
                ' The quarter-1 reader is now closed, so quarter 2 starts with no open reader on
                ' cnTPTDS.
                cmdChild = Nothing

            End If
            ' Quarter 2, the same seven totals as quarter 1, read from strTable27Q2 with
            ' str27Q2ReturnType.
            If str27Q2ReturnType <> "" And CheckTableExist(strYearTable27Q) Then

                ' The table check above looks at strYearTable27Q again, not at strTable27Q2, so
                ' every quarter test rests on that one table plus its own return type.
                ' CheckTableExist therefore runs up to four times per call with the same argument.
                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable27Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    ' Quarter 2 adds onto whatever quarter 1 left. A quarter whose block is
                    ' skipped contributes nothing and does not zero the total.
                    dblTotalAmtPaymentOrReceipt += Val(rdoChild.Item("TotalAmtPaymentOrReceipt"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                ' The filters in quarters 2 to 4 are copies of quarter 1's. A filter changed in
                ' one block but not the others would add differently filtered sums into the same
                ' totals.
                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable27Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 += Val(rdoChild.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                ' The 'A' exclusion here must stay in step with the column 6 query below, or
                ' column 6 would no longer be the tax on the payments summed in column 5.
                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable27Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 += Val(rdoChild.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                strSQLQuery = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable27Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblAmtOfTaxDeductedOutOf6 += Val(rdoChild.Item("AmtOfTaxDeductedOutOf6"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable27Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 += Val(rdoChild.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                strSQLQuery = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable27Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblAmtOfTaxDeductedOn8 += Val(rdoChild.Item("AmtOfTaxDeductedOn8"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                ' The trailing VB comment after the string is not part of the SQL. Only
                ' ChallanRowNo = 0 picks the rows here.
                strSQLQuery = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable27Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" & " And SectionCode Like @Sections" & " And Isnull(TotalTaxDeducted,0) > 0" 'if ChallanRowNo > 0 then tax deposited to central govt
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 += Val(rdoChild.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

            End If
            ' Quarter 3, the same seven totals, read from strTable27Q3 with str27Q3ReturnType.
            If str27Q3ReturnType <> "" And CheckTableExist(strYearTable27Q) Then

                ' Quarter 3 runs only when its own return type is set. The quarters are checked
                ' independently, so quarter 3 can be read even when quarter 2 was skipped.
                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable27Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections"
                DataGateway.CheckDatabaseConnection()
                ' strTable27Q3 is joined into the text like the other table names, so it must hold
                ' a bare table name for the statement to parse.
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblTotalAmtPaymentOrReceipt += Val(rdoChild.Item("TotalAmtPaymentOrReceipt"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable27Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 += Val(rdoChild.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable27Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 += Val(rdoChild.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                strSQLQuery = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable27Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblAmtOfTaxDeductedOutOf6 += Val(rdoChild.Item("AmtOfTaxDeductedOutOf6"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable27Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 += Val(rdoChild.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                strSQLQuery = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable27Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblAmtOfTaxDeductedOn8 += Val(rdoChild.Item("AmtOfTaxDeductedOn8"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                strSQLQuery = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable27Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" & " And SectionCode Like @Sections" & " And Isnull(TotalTaxDeducted,0) > 0" 'if ChallanRowNo > 0 then tax deposited to central govt
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 += Val(rdoChild.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

            End If
            ' Quarter 4, the same seven totals, read from strTable27Q4 with str27Q4ReturnType.
            If str27Q4ReturnType <> "" And CheckTableExist(strYearTable27Q) Then

                ' After this block, each total holds the sum over every quarter whose block ran,
                ' added onto whatever the total held when the method was entered.
                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable27Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblTotalAmtPaymentOrReceipt += Val(rdoChild.Item("TotalAmtPaymentOrReceipt"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable27Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    ' Quarter 4's column 4 amount is added last. No total is checked or rounded
                    ' before the method exits.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 += Val(rdoChild.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable27Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 += Val(rdoChild.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                strSQLQuery = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable27Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblAmtOfTaxDeductedOutOf6 += Val(rdoChild.Item("AmtOfTaxDeductedOutOf6"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                strSQLQuery = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable27Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 += Val(rdoChild.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                strSQLQuery = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable27Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode Like @Sections" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblAmtOfTaxDeductedOn8 += Val(rdoChild.Item("AmtOfTaxDeductedOn8"))
                End If
                rdoChild.Close()
                cmdChild = Nothing

                ' Example: one unlinked row in each quarter, deducting 10, 20, 30 and 40, brings
                ' this total up by 100 over the whole call.
                strSQLQuery = "Select IsNull(Sum(TotalTaxDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable27Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" & " And SectionCode Like @Sections" & " And Isnull(TotalTaxDeducted,0) > 0" 'if ChallanRowNo > 0 then tax deposited to central govt
                DataGateway.CheckDatabaseConnection()
                cmdChild = New SqlCommand(strSQLQuery, cnTPTDS)
                cmdChild.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmdChild.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
                cmdChild.Parameters.AddWithValue("@Sections", strSections)
                rdoChild = cmdChild.ExecuteReader
                If rdoChild.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 += Val(rdoChild.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                rdoChild.Close()
                ' This is the last reader of the normal path, so on arrival at L0 rdoChild refers
                ' to an already closed reader.
                cmdChild = Nothing

            End If

        End If

' Reached both when the method falls through normally and through Resume after an error.
L0:
        ' After a failure mid-query the reader can still be open. It is closed here so that later
        ' queries on cnTPTDS can open their own reader.
        If Not rdoChild Is Nothing Then
            ' This is not needed for the Close below, because cmdChild is cleared again after the
            ' If.
            cmdChild = Nothing
            ' On the normal path this Close runs on an already closed reader, which SqlDataReader
            ' allows without effect.
            rdoChild.Close()
        End If
        ' Runs whether or not any reader was opened, so both ways through L0 leave cmdChild as
        ' Nothing.
        cmdChild = Nothing
        ' Without this exit, the normal path would fall through into L1 and show the error message
        ' even though nothing failed.
        Exit Sub

' Only the On Error statement sends control here. Err.Description then holds the message of the
' failing call, for example a SqlException thrown by ExecuteReader.
L1:
        ' The section's totals may be only partly added at this point. The message is the only
        ' sign of that.
        MsgBox("Error at frmTDSReportFor3CD : GetForm27QTotalAmtDetail " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume L0 also clears the error state, so the method still runs the cleanup and then
        ' exits normally.
        Resume L0
    End Sub

End Class
