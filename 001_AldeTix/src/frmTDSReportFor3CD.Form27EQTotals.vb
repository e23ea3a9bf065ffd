' Adds up, for one section and an optional nature of payment, seven money totals from the four
' quarterly collection-return tables into form-level Double fields. Each quarter whose return type
' is set runs the same seven aggregate queries on the shared connection cnTPTDS, one reader at a
' time. Every query filters by the assessee in lblAssesseeNo, by that quarter's return type and by
' a collection-code prefix built from the two arguments. Col 5 takes every non-deleted row, 3.2 to
' 4.2 split rows by the first letter of ReasonForNonDed, and 4.3 takes rows whose ChallanRowNo is
' 0. The caller must first fill the label, the return types, the table names and lst27EQSec and
' zero the totals, then call once per section and read the fields.
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Graphics
Imports Syncfusion.Pdf.Parsing
Imports Syncfusion.Pdf.Tables
Imports Syncfusion.DocIO.DLS
Imports System.Math

Partial Public Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds, for one section, the column totals from the four quarterly collection-return tables
    ''' into the form-level dbl fields. It only adds and never clears them. The caller must zero the
    ''' totals before a new report. It can call this once per section to build a grand total. Rows
    ''' whose UpdationMode is 'Delete' are left out of every column.
    ''' </summary>
    Private Sub GetForm27EQTotalAmtDetail(ByVal strSection As String, ByVal strNatureOfPayment As String)
        ' Any failure jumps to L1, shows the message and leaves through Exit_Sub. Totals added by
        ' queries that already ran stay added, so an error part-way through leaves partial sums.
        On Error GoTo L1
        ' cmd, dr and strSQL are shared by every query block. Each block overwrites strSQL and
        ' builds a new cmd before it runs, so nothing from an earlier query carries into a later
        ' one.
        Dim cmd As New SqlClient.SqlCommand
        Dim adp As New SqlClient.SqlDataAdapter
        Dim ds As New DataTable
        ' dr starts as Nothing. It stays Nothing when the section is not in lst27EQSec or no
        ' quarter runs, which is why the cleanup at Exit_Sub tests it before closing.
        Dim dr As SqlClient.SqlDataReader
        Dim strSQL As String

        ' Holds the prefix that every LIKE pattern below is built from. It is set once here and
        ' used unchanged by all four quarters and all seven columns.
        Dim strCollectionCode As String

        ' The code is matched as a prefix. With a nature of payment, only that sub-code matches:
        ' section "X" and nature "Y" give "X-Y%". With an empty nature, every code that starts
        ' with the section text matches.
        If strNatureOfPayment <> "" Then
            strCollectionCode = strSection + "-" + strNatureOfPayment
        Else
            ' A bare section has no separator after it, so section 'AB' also matches codes such as
            ' 'ABC-1'. Any % or _ in the section or nature text acts as a LIKE wildcard, because
            ' the parameter value is placed inside the pattern.
            strCollectionCode = strSection
        End If

        ' Sections not in lst27EQSec add nothing. The check uses the trimmed section, but the code
        ' built above keeps any surrounding spaces.
        If lst27EQSec.Contains(strSection.Trim) = True Then

            ' VB And does not short-circuit, so CheckTableExist runs even when the return type is
            ' empty. A quarter is read only when both conditions hold. The four quarter blocks
            ' differ only in table and return type, so a change to one column's filter must be
            ' made in all four.
            If str27EQ1ReturnType <> "" And CheckTableExist(strYearTable27EQ) = True Then

                '============== Col 5 ============
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'"
                ' Col 5 sums every non-deleted row for the code, whatever its reason code or tax
                ' collected, so it is the widest total. IsNull(UpdationMode,'') keeps rows whose
                ' mode is NULL; without it NOT IN would be unknown for them and drop them. The
                ' quarter's subquery is spliced in as text because an identifier cannot be passed as
                ' a parameter.
                Call DataGateway.CheckDatabaseConnection()
                ' Each query gets a new SqlCommand on cnTPTDS, so the three parameters added below
                ' belong to this query alone and are never added twice to one command.
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                ' The assessee comes from the label, so the label must be filled before this is
                ' called.
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                ' AddWithValue takes the SQL type from the .NET value, so a String return type is
                ' sent as nvarchar and is compared with ReturnType under that column's collation.
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ1ReturnType))
                ' The parameter holds only the prefix, and the SQL appends the '%'. A code exactly
                ' equal to the prefix also matches, because % matches zero characters.
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                ' An aggregate without GROUP BY always returns exactly one row, and IsNull turns
                ' an empty sum into 0. So Read succeeds and adds 0 when nothing matches.
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' Val turns the returned sum into a Double before it is added. Repeated calls
                    ' keep adding: a first section giving 1000 and a second giving 250 leave the
                    ' field at 1250.
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(dr("TotalAmtPaymentOrReceipt"))
                End If
                ' The reader is closed before the next ExecuteReader on cnTPTDS. Without multiple
                ' active result sets, a second reader cannot open while one is still open on that
                ' connection.
                dr.Close()
                ' Setting cmd to Nothing only drops the reference. The next block replaces it with
                ' a new command anyway.
                cmd = Nothing

                '============== Col 3.2 =============
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTaxCollected,0) > 0"
                ' Col 3.2 keeps rows with tax collected above zero whose reason code does not
                ' start with B, T, Y, S, Z or R. Rows coded 'A' and rows with a blank code are
                ' included. A NULL ReasonForNonDed makes Left() NULL and the NOT IN test unknown.
                ' Such rows drop out here and in 3.3, 3.4, 3.5 and 4.2, and count only in Col 5
                ' and Col 4.3.
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ1ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' Worked case for 3.2: an 'A' row of 1000 with tax 10, a blank-code row of 500
                    ' with tax 5, a 'B' row of 200 with tax 2 and a 'T' row of 300 with tax 3 add
                    ' 1500 here. The 'B' and 'T' rows are excluded by their first letter.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(dr("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 3.3 ============= ' 3.ii.c.
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxCollected,0) > 0"
                ' Col 3.3 uses the same filter but also excludes 'A', so it equals 3.2 minus the
                ' 'A' rows summed in 3.5. Example: an 'A' row of 1000 and a blank-code row of 500
                ' give 3.2 = 1500, 3.3 = 500 and 3.5 = 1000.
                Call DataGateway.CheckDatabaseConnection()
                ' SUM skips NULL AmountOfPayment values. A row with tax above zero but no amount
                ' therefore adds nothing to 3.3, yet its tax still counts in 3.4.
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ1ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' The 3.3 list excludes 'A' but not 'B', so 'B' rows that 3.2 leaves out are
                    ' summed here. With the example rows, 3.3 adds 500 + 200 = 700 while 3.2 added
                    ' 1500 and 3.5 adds 1000. So 3.3 equals 3.2 minus 3.5 only when no 'B' rows
                    ' are present.
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(dr("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 3.4 ============= ' 3.ii.d.
                strSQL = "Select IsNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOutOf6 From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxCollected,0) > 0"
                ' Col 3.4 sums the tax collected, not the payment, over exactly the rows of 3.3,
                ' so the amount and its tax stay paired. Change both filters together.
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ1ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' Same rows as 3.3, but the tax is summed: with the example rows this adds 5 +
                    ' 2 = 7.
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(dr("AmtOfTaxDeductedOutOf6"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 3.5 ============= ' 3.ii.e.
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxCollected,0) > 0"
                ' Col 3.5 takes only rows with tax collected above zero whose reason code starts
                ' with 'A'. These are the lower-rate rows that 3.3 leaves out.
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ1ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' With the example rows this adds 1000. An 'A' row with tax 0 or NULL is kept
                    ' out here and in 4.2 but still counts in Col 5. Whether a lowercase 'a' also
                    ' matches depends on the collation of ReasonForNonDed.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(dr("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 4.2 ============= ' 4.ii.b
                strSQL = "Select IsNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOn8 From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxCollected,0) > 0"
                ' Col 4.2 is the tax on the same 'A' rows as 3.5. Keep the two filters identical,
                ' or the tax will no longer match its amount.
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ1ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' Adds the tax on the 'A' rows: 10 for the example rows, which is the tax on
                    ' the 1000 added to 3.5.
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(dr("AmtOfTaxDeductedOn8"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 4.3 ============= ' 4.ii.c
                strSQL = "Select IsNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" & " And CollectionCode Like @CollectionCode + '%'" & " And Isnull(TotalTaxCollected,0) > 0"
                ' Col 4.3 ignores the reason code. It takes any non-deleted row with tax collected
                ' above zero and ChallanRowNo = 0, so it can include rows from both 3.4 and 4.2. A
                ' NULL ChallanRowNo fails "= 0" and is not counted.
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ1ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' Example: if only the blank-code row (tax 5) and the 'A' row (tax 10) have
                    ' ChallanRowNo 0, this adds 15. That total mixes tax already counted in 3.4
                    ' with tax already counted in 4.2.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(dr("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dr.Close()
                cmd = Nothing

            End If

            ' Quarter 2 repeats the quarter 1 queries against strTable27EQ2 with
            ' str27EQ2ReturnType. The same filters and pairing rules apply.
            If str27EQ2ReturnType <> "" And CheckTableExist(strYearTable27EQ) = True Then

                '============== Col 5 ============
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'"
                ' As in quarter 1, the guard checks strYearTable27EQ while the queries read
                ' strTable27EQ2. All four guards pass the same table name, so among the quarters
                ' it is the return type that decides which ones run.
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                ' lblAssesseeNo.Text is read afresh for each of the up to 28 queries (four
                ' quarters of seven), so the label must not change while this method runs.
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ2ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' Quarter totals stack on the same field. If quarter 1 gave 4000 and quarter 2
                    ' gives 2500, Col 5 rises by 6500 in this call before any other section is
                    ' added.
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(dr("TotalAmtPaymentOrReceipt"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 3.2 =============
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ2ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' SUM keeps negative amounts. A qualifying row with amount -100 and tax 5
                    ' lowers 3.2 by 100 while still raising the tax columns by 5.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(dr("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 3.3 ============= ' 3.ii.c.
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ2ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' Rows whose code starts with T, Y, S, Z or R fall in none of 3.2, 3.3 and
                    ' 3.5. They add only to Col 5, and to 4.3 when their tax is above zero and
                    ' ChallanRowNo is 0.
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(dr("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 3.4 ============= ' 3.ii.d.
                strSQL = "Select IsNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOutOf6 From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ2ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' IsNull maps a NULL tax to 0, and the > 0 test then drops it, so a row with
                    ' NULL tax and a row with tax 0 are treated alike and add nothing to 3.3 or
                    ' 3.4.
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(dr("AmtOfTaxDeductedOutOf6"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 3.5 ============= ' 3.ii.e.
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ2ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(dr("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 4.2 ============= ' 4.ii.b
                strSQL = "Select IsNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOn8 From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ2ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' The 3.5 and 4.2 filters here are the same text as in quarter 1, so within
                    ' each quarter 4.2 is the tax on exactly the amount that 3.5 added.
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(dr("AmtOfTaxDeductedOn8"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 4.3 ============= ' 4.ii.c
                strSQL = "Select IsNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" & " And CollectionCode Like @CollectionCode + '%'" & " And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ2ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' ChallanRowNo is compared directly with 0. A row whose challan number is
                    ' later set drops out of 4.3 on the next run, while its amount and tax stay in
                    ' the other columns.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(dr("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dr.Close()
                cmd = Nothing

            End If

            ' Quarter 3 repeats the same queries against strTable27EQ3 with str27EQ3ReturnType.
            If str27EQ3ReturnType <> "" And CheckTableExist(strYearTable27EQ) = True Then

                '============== Col 5 ============
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'"
                ' Quarter 3 runs whenever its own return type is set, whether or not quarters 1
                ' and 2 ran. An empty return type for one quarter leaves that quarter's share out
                ' of every total.
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ3ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(dr("TotalAmtPaymentOrReceipt"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 3.2 =============
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ3ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' Amounts are summed in SQL at the column's own precision, then converted to
                    ' Double by Val. Each addition here is floating point, so after many sections
                    ' and quarters the totals can differ by small fractions from an exact decimal
                    ' sum.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(dr("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 3.3 ============= ' 3.ii.c.
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ3ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(dr("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 3.4 ============= ' 3.ii.d.
                strSQL = "Select IsNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOutOf6 From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ3ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' For a quarter whose only rows are a blank-code row of 800 with tax 8 and an
                    ' 'A' row of 200 with tax 2, this adds 8, while 3.3 adds 800, 3.5 adds 200 and
                    ' 4.2 adds 2.
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(dr("AmtOfTaxDeductedOutOf6"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 3.5 ============= ' 3.ii.e.
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ3ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' Only the first character is tested, so a code such as 'AB' also counts here
                    ' as an 'A' row. A code that begins with a space has a space as its first
                    ' character and is not an 'A' row.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(dr("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 4.2 ============= ' 4.ii.b
                strSQL = "Select IsNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOn8 From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ3ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' With the quarter-3 example rows above, this adds 2, the tax on the 200
                    ' summed into 3.5.
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(dr("AmtOfTaxDeductedOn8"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 4.3 ============= ' 4.ii.c
                strSQL = "Select IsNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" & " And CollectionCode Like @CollectionCode + '%'" & " And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ3ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(dr("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dr.Close()
                cmd = Nothing

            End If

            ' Quarter 4 repeats the same queries against strTable27EQ4 with str27EQ4ReturnType.
            If str27EQ4ReturnType <> "" And CheckTableExist(strYearTable27EQ) = True Then

                '============== Col 5 ============
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtPaymentOrReceipt From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'"
                ' Quarter 4 is the last block. After it, control reaches Exit_Sub, and each field
                ' then holds this section's four quarters added to whatever it held on entry.
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ4ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' For a nature-specific call such as section 'X' with nature 'Y', only codes
                    ' starting with 'X-Y' are summed here. A second call for section 'X' with an
                    ' empty nature would count those same rows again in every column.
                    dblTotalAmtPaymentOrReceipt = dblTotalAmtPaymentOrReceipt + Val(dr("TotalAmtPaymentOrReceipt"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 3.2 =============
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ4ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 + Val(dr("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 3.3 ============= ' 3.ii.c.
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ4ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' The 3.3 exclusion list here must stay the same as the one in the 3.4 query
                    ' below. Otherwise this quarter's tax in 3.4 no longer belongs to the amount
                    ' in 3.3.
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 + Val(dr("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 3.4 ============= ' 3.ii.d.
                strSQL = "Select IsNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOutOf6 From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) Not IN ('A','T','Y','S','Z','R') And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ4ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    dblAmtOfTaxDeductedOutOf6 = dblAmtOfTaxDeductedOutOf6 + Val(dr("AmtOfTaxDeductedOutOf6"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 3.5 ============= ' 3.ii.e.
                strSQL = "Select IsNull(Sum(AmountOfPayment),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ4ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' Rows coded 'A' land here and in 4.2 and never in 3.3 or 3.4, so each
                    ' qualifying row appears in exactly one of the two amount-and-tax pairs.
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 + Val(dr("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 4.2 ============= ' 4.ii.b
                strSQL = "Select IsNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedOn8 From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And CollectionCode Like @CollectionCode + '%'" & " And Left(ReasonForNonDed,1) = 'A' And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ4ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    dblAmtOfTaxDeductedOn8 = dblAmtOfTaxDeductedOn8 + Val(dr("AmtOfTaxDeductedOn8"))
                End If
                dr.Close()
                cmd = Nothing

                '============== Col 4.3 ============= ' 4.ii.c
                strSQL = "Select IsNull(Sum(TotalTaxCollected),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo" & " And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanRowNo = 0" & " And CollectionCode Like @CollectionCode + '%'" & " And Isnull(TotalTaxCollected,0) > 0"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cmd.Parameters.AddWithValue("@ReturnType", CStr(str27EQ4ReturnType))
                cmd.Parameters.AddWithValue("@CollectionCode", strCollectionCode)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' Grand-total example for 4.3: if the four quarters give 15, 0, 20 and 5, this
                    ' call adds 40 to the field.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 + Val(dr("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dr.Close()
                cmd = Nothing

            End If

        End If

' Both paths meet here: a normal run falls through from the last End If, and the error handler
' arrives by Resume.
Exit_Sub:
        ' The reader is also closed here so that a failure between ExecuteReader and Close does
        ' not leave it open on cnTPTDS.
        If dr IsNot Nothing Then
            cmd = Nothing
            ' On a normal run dr still refers to the last reader, which is already closed. After
            ' an error it may be a reader that was left open.
            dr.Close()
        End If
        ' Set again outside the If so the reference is dropped even when dr was never assigned.
        cmd = Nothing
        ' Exit Sub keeps a normal run from falling into the error handler below.
        Exit Sub
L1:
        ' The message names the form and the method and adds Err.Description. MsgBox waits until
        ' the user closes it, so the caller does not continue until then.
        MsgBox("Error at frmTDSReportFor3CD : GetForm27EQTotalAmtDetail " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error and runs the cleanup. The caller gets no error signal and sees
        ' only the totals gathered before the failure.
        Resume Exit_Sub
    End Sub
End Class
