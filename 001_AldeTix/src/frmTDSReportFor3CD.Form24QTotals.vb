' Adds up amounts paid and tax deducted for one section code from up to four quarterly tables and
' adds them into Double fields that the form keeps. For each quarter whose return type is set,
' GetForm24QTotalAmtDetail runs seven SUM queries on that quarter's table. Each query is keyed on
' the assessee number shown on the form, that quarter's return type and the section code. Each
' result is added to its own dbl field. Nothing here clears those fields, so every call and every
' quarter adds on top of what they already hold. All queries run one after another on the shared
' connection cnTPTDS, and each closes its reader before the next one opens.
Imports AldeTix.GalreRen_TDS
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form
#Region "3CD Reports"

    ''' <summary>
    ''' Each quarter block has the same seven queries. They differ only in the column summed
    ''' (AmountPaid or TotalTDSDeducted) and in the Reason and ChallanNo filters, and they run
    ''' against that quarter's table with that quarter's return type. Quarters are read from Q1 to
    ''' Q4, and a quarter with an empty return type is skipped, so one section's totals can span one
    ''' to four quarters. Nothing is returned; results land only in the dbl fields, so they must be
    ''' zeroed before the call if a total for this section alone is wanted.
    ''' </summary>
    Private Sub GetForm24QTotalAmtDetail(strSection As String)
        ' A runtime error in any query jumps to ErrHandler, which shows a message and then runs
        ' ExitHandler, so nothing is thrown to the caller. Totals added before the failing query
        ' stay added, and the remaining queries and quarters are skipped.
        On Error GoTo ErrHandler
        Dim z As String
        Dim cn As New SqlCommand
        Dim da As New SqlDataAdapter
        Dim dt As New DataTable
        ' dtr stays Nothing until the first ExecuteReader. The check at ExitHandler relies on this
        ' when the section is not listed or the first command fails before any reader exists.
        Dim dtr As SqlDataReader
        ' Only section codes found in lst24QSec, compared after trimming, are totalled. Any other
        ' section code skips every query and leaves all totals unchanged.
        If lst24QSec.Contains(strSection.Trim) Then
            'For Q1
            If str24Q1ReturnType <> "" And CheckTableExist(strYearTable24Q) Then
                'Get TotalAmtPaymentOrReceipt
                z = "Select Isnull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete')" & " And SectionCode = @SectionCode"
                ' Table names cannot be passed as parameters, so the quarter's table name is
                ' joined into the text (a subquery on the year table) and only the values are parameters.
                ' UpdationMode goes through IsNull because a NULL compared with Not IN is unknown
                ' and would drop the row. With it, a row with no mode counts and only rows marked
                ' Delete are left out.
                DataGateway.CheckDatabaseConnection()
                ' Reaching here needs a non-empty Q1 return type and
                ' CheckTableExist(strYearTable24Q) to be true. VB's And evaluates both sides, so
                ' the table check runs even when the return type is empty. The same year-table
                ' check guards all four quarters.
                cn = New SqlCommand(z, cnTPTDS)
                ' The same three values are bound to every query: the assessee number shown in
                ' lblAssesseeNo, the quarter's return type and the section code as passed in.
                ' AddWithValue sends each of these strings as nvarchar.
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                ' A SUM with no GROUP BY returns exactly one row even when no rows match. IsNull
                ' turns that empty sum into 0, so Read is normally true and Val receives a number
                ' rather than DBNull.
                dtr = cn.ExecuteReader
                If dtr.Read Then
                    ' Using += instead of = is what carries totals across quarters and calls. For
                    ' example, 12000 paid in Q1 and 8000 in Q2 leave this field 20000 higher than
                    ' it was before the call.
                    dblTotalAmtPaymentOrReceipt += Val(dtr("TotalAmtPaymentOrReceipt"))
                End If
                ' The reader has to be closed before the next ExecuteReader on cnTPTDS. A
                ' SqlConnection allows only one open reader at a time unless multiple active
                ' result sets are enabled, so leaving it open makes the next query fail and jump
                ' to ErrHandler.
                dtr.Close()
                cn = Nothing

                'Get TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4
                z = "Select Isnull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTDSDeducted,0) > 0"
                ' The second figure sums AmountPaid over rows whose Reason starts with none of B,
                ' T, Y, S, Z or R and that carry TDS above zero; reason A rows stay in. Take
                ' example rows (Reason '', paid 5000, TDS 500), ('A', 2000, 40) and ('B', 3000,
                ' 0). The first two match, so 7000 is added. The third fails twice, on B and on
                ' zero TDS.
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    ' A row whose Reason is NULL gets NULL from Left, so both Not IN and =
                    ' evaluate to unknown for it. Such a row is therefore counted only in the
                    ' first figure and in the no-challan figure, never in the Reason-filtered
                    ' ones.
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 += Val(dtr("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                dtr.Close()
                cn = Nothing

                'Get TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5
                z = "Select Isnull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTDSDeducted,0) > 0"
                ' The third figure excludes reason A as well, so with the example rows only the
                ' first matches and 5000 is added. For rows with a non-null Reason, this figure
                ' plus the reason A figure further down equals the second figure: 5000 + 2000 =
                ' 7000.
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 += Val(dtr("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dtr.Close()
                cn = Nothing

                'Get AmtOfTaxDeductedOutOf6
                z = "Select Isnull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTDSDeducted,0) > 0"
                ' This uses the same row filter as the third figure but sums TotalTDSDeducted
                ' instead of AmountPaid, so amount and tax stay paired row for row. With the
                ' example rows it adds 500.
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblAmtOfTaxDeductedOutOf6 += Val(dtr("AmtOfTaxDeductedOutOf6"))
                End If
                dtr.Close()
                cn = Nothing

                'Get TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7
                z = "Select Isnull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) = 'A' And Isnull(TotalTDSDeducted,0) > 0"
                ' Only rows whose Reason starts with A and that carry TDS above zero are counted;
                ' with the example rows this adds 2000. This set never overlaps the third figure's
                ' set, because one requires A and the other excludes it.
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 += Val(dtr("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dtr.Close()
                cn = Nothing

                'Get AmtOfTaxDeductedOn8
                z = "Select Isnull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) = 'A' And Isnull(TotalTDSDeducted,0) > 0"
                ' This sums tax on the same reason A rows as the figure above, so the example adds
                ' 40. Together with the sixth figure, that gives 540 of tax over the example rows.
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblAmtOfTaxDeductedOn8 += Val(dtr("AmtOfTaxDeductedOn8"))
                End If
                dtr.Close()
                cn = Nothing

                'Get Deduct, Not Deposited, not Furnished Challan
                z = "Select IsNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanNo = 0" & " And SectionCode = @SectionCode" & " And Isnull(TotalTDSDeducted,0) > 0"
                ' Unlike the others, this query ignores Reason: any row with TDS above zero and
                ' ChallanNo equal to 0 counts. Its tax can therefore also sit inside the sixth or
                ' eighth figure. A row whose ChallanNo is NULL does not compare equal to 0, so it
                ' is left out.
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    ' If the example rows all had ChallanNo 0, this would add 540: the tax of the
                    ' first two rows, regardless of their reasons.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 += Val(dtr("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dtr.Close()
                cn = Nothing
            End If
            'For Q2
            If str24Q2ReturnType <> "" And CheckTableExist(strYearTable24Q) Then
                'Get TotalAmtPaymentOrReceipt
                z = "Select IsNull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode"
                ' Q2 repeats the Q1 block with strTable24Q2 and str24Q2ReturnType. A filter
                ' changed in one quarter block also has to change in the other three, or the
                ' quarters stop adding like for like.
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    ' This adds to whatever Q1 left in the field, so after Q2 it holds Q1 plus Q2
                    ' for this section, on top of anything from earlier calls.
                    dblTotalAmtPaymentOrReceipt += Val(dtr("TotalAmtPaymentOrReceipt"))
                End If
                dtr.Close()
                cn = Nothing

                'Get TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4
                z = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 += Val(dtr("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                dtr.Close()
                cn = Nothing

                'Get TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5
                z = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 += Val(dtr("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dtr.Close()
                cn = Nothing

                'Get AmtOfTaxDeductedOutOf6
                z = "Select IsNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblAmtOfTaxDeductedOutOf6 += Val(dtr("AmtOfTaxDeductedOutOf6"))
                End If
                dtr.Close()
                cn = Nothing

                'Get TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7
                z = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) = 'A' And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 += Val(dtr("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dtr.Close()
                cn = Nothing

                'Get AmtOfTaxDeductedOn8
                z = "Select IsNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) = 'A' And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblAmtOfTaxDeductedOn8 += Val(dtr("AmtOfTaxDeductedOn8"))
                End If
                dtr.Close()
                cn = Nothing

                'Get Deduct, Not Deposited, not Furnished Challan
                z = "Select IsNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanNo = 0" & " And SectionCode = @SectionCode" & " And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 += Val(dtr("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dtr.Close()
                cn = Nothing
            End If
            'For Q3
            If str24Q3ReturnType <> "" And CheckTableExist(strYearTable24Q) Then
                'Get TotalAmtPaymentOrReceipt
                z = "Select IsNull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode"
                ' The Q3 block runs the same seven queries on strTable24Q3, bound to
                ' str24Q3ReturnType, and adds into the same fields.
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblTotalAmtPaymentOrReceipt += Val(dtr("TotalAmtPaymentOrReceipt"))
                End If
                dtr.Close()
                cn = Nothing

                'Get TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4
                z = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTDSDeducted,0) > 0"
                ' The Reason filter here must stay identical to the one in the other quarters'
                ' second figure, or the second figure will no longer equal the third plus the
                ' reason A figure across the year.
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 += Val(dtr("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                dtr.Close()
                cn = Nothing

                'Get TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5
                z = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 += Val(dtr("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dtr.Close()
                cn = Nothing

                'Get AmtOfTaxDeductedOutOf6
                z = "Select IsNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblAmtOfTaxDeductedOutOf6 += Val(dtr("AmtOfTaxDeductedOutOf6"))
                End If
                dtr.Close()
                cn = Nothing

                'Get TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7
                z = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) = 'A' And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 += Val(dtr("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dtr.Close()
                cn = Nothing

                'Get AmtOfTaxDeductedOn8
                z = "Select IsNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) = 'A' And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblAmtOfTaxDeductedOn8 += Val(dtr("AmtOfTaxDeductedOn8"))
                End If
                dtr.Close()
                cn = Nothing

                'Get Deduct, Not Deposited, not Furnished Challan
                z = "Select IsNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanNo = 0" & " And SectionCode = @SectionCode" & " And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 += Val(dtr("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dtr.Close()
                cn = Nothing
            End If
            'For Q4
            If str24Q4ReturnType <> "" And CheckTableExist(strYearTable24Q) Then
                'Get TotalAmtPaymentOrReceipt
                z = "Select IsNull(Sum(AmountPaid),0) as TotalAmtPaymentOrReceipt From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode"
                ' The Q4 block is the last of the four; when it finishes, control falls through
                ' the End Ifs into ExitHandler.
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblTotalAmtPaymentOrReceipt += Val(dtr("TotalAmtPaymentOrReceipt"))
                End If
                dtr.Close()
                cn = Nothing

                'Get TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4
                z = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) Not IN ('B','T','Y','S','Z','R') And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 += Val(dtr("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4"))
                End If
                dtr.Close()
                cn = Nothing

                'Get TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5
                z = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 += Val(dtr("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5"))
                End If
                dtr.Close()
                cn = Nothing

                'Get AmtOfTaxDeductedOutOf6
                z = "Select IsNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOutOf6 From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) Not IN ('A','B','T','Y','S','Z','R') And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblAmtOfTaxDeductedOutOf6 += Val(dtr("AmtOfTaxDeductedOutOf6"))
                End If
                dtr.Close()
                cn = Nothing

                'Get TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7
                z = "Select IsNull(Sum(AmountPaid),0) as TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) = 'A' And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 += Val(dtr("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7"))
                End If
                dtr.Close()
                cn = Nothing

                'Get AmtOfTaxDeductedOn8
                z = "Select IsNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedOn8 From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') " & " And SectionCode = @SectionCode" & " And Left(Reason,1) = 'A' And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    dblAmtOfTaxDeductedOn8 += Val(dtr("AmtOfTaxDeductedOn8"))
                End If
                dtr.Close()
                cn = Nothing

                'Get Deduct, Not Deposited, not Furnished Challan
                z = "Select IsNull(Sum(TotalTDSDeducted),0) as AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" & " And Isnull(UpdationMode,'') Not IN ('Delete') And ChallanNo = 0" & " And SectionCode = @SectionCode" & " And Isnull(TotalTDSDeducted,0) > 0"
                DataGateway.CheckDatabaseConnection()
                cn = New SqlCommand(z, cnTPTDS)
                cn.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
                cn.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
                cn.Parameters.AddWithValue("@SectionCode", strSection)

                dtr = cn.ExecuteReader
                If dtr.Read Then
                    ' After this last add, each dbl field holds its earlier value plus this
                    ' section's sums over every quarter whose return type was set.
                    dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 += Val(dtr("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8"))
                End If
                dtr.Close()
                cn = Nothing
            End If
        End If
' ExitHandler is reached both by falling through after the last quarter and by Resume from
' ErrHandler, so this cleanup runs on both paths.
ExitHandler:
        ' dtr is Nothing only when no query ran; otherwise it holds the last reader, usually
        ' already closed. Closing an already closed SqlDataReader again has no effect. This Close
        ' is what ends a reader left open by an error between ExecuteReader and its own Close.
        If dtr IsNot Nothing Then
            cn = Nothing
            dtr.Close()
        End If
        cn = Nothing
        Exit Sub
' ErrHandler is reached only through On Error; the normal path leaves at Exit Sub above.
ErrHandler:
        ' The message names the form and the method and adds Err.Description. The user has to
        ' dismiss it before the method returns to its caller.
        MsgBox("Error at frmTDSReportFor3CD : GetForm24QTotalAmtDetail " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error and continues at ExitHandler, so the reader is closed and the
        ' method returns normally.
        Resume ExitHandler
    End Sub

#End Region

End Class
