' Works out interest on a late TDS or TCS deposit and returns every result through ByRef
' arguments: the lower-rate months and amount, the higher-rate months and amount, the total, and
' the due date as dd/MM/yyyy text. The amount is first floored to a whole hundred. The challan
' date then picks the rules. Challans after 1 July 2010 can earn 1% a month for deducting after
' the payment date and 1.5% a month (1% for TCS before FY 2025-2026) for depositing after the due
' date, with a reduced 0.75% rate for some 2020 challans. Earlier challans earn only 1% a month
' for late deposit. Month counts come from calendar month and year differences, so part of a month
' usually counts in full, and an invalid payment date ends the call with zero interest.
Partial Module GalreRen_TDS

    ''' <summary>
    ''' Every ByRef output is reset before it is used, so callers need not clear them.
    ''' strPaymentDate is compared with the deduction date for late-deduction interest, and
    ''' strChallanDate is the deposit date compared with the due date. strBookEntry "Y" and strForm
    ''' "26QB" select special due dates. strFY is compared as text, which orders correctly only
    ''' while it keeps the "yyyy-yyyy" shape.
    ''' </summary>
    Public Sub CalculateTDSInterestForProfessional(ByRef int1PerctIntMon As Integer, ByRef int1andHalfPerctIntMon As Integer, ByRef dbl1PerctInterest As Double, ByRef dbl1andHalfInterest As Double, ByRef strDueDateforPayment As String, ByVal strBookEntry As String, ByVal strPaymentDate As String, ByVal strFY As String, ByVal dblTDSAmt As Double, ByVal strChallanDate As String, ByVal strDeductionDate As String, ByRef dblInterest As Double, Optional strDeductorState As String = "", Optional blnTCS As Boolean = False, Optional blnGovtDeductor As Boolean = False, Optional blnPaymentByChallan As Boolean = True, Optional ByVal strForm As String = "")
        'CALCULATION OF INTEREST
        int1PerctIntMon = 0
        int1andHalfPerctIntMon = 0
        dbl1PerctInterest = 0
        dbl1andHalfInterest = 0

        ' Floors the amount to a whole hundred before any rate is applied, so 12,345.50 becomes
        ' 12,300 and every figure below is based on the floored amount. The change stays local
        ' because dblTDSAmt is ByVal.
        dblTDSAmt = Int(dblTDSAmt / 100) * 100

        ' The total builds up across the late-deduction and late-deposit parts below, so it starts
        ' at zero.
        dblInterest = 0

        Dim dtPaymentDate As Date
        Dim dtChallan As Date
        Dim dtRes As Date
        Dim dtDueDateForPayment As Date
        ' Read day first, these are 1 July 2010 and 30 June 2010; the other date literals and the
        ' dd/MM/yyyy outputs in this method are also day first. They split interest into the
        ' period up to June 2010 and the period from July 2010.
        Dim dtSept10 As Date = DateValue("01/07/2010")
        Dim dtAug10 As Date = DateValue("30/06/2010")
        ' Day of 30 June 2010, so 30. It is compared with deduction and challan days in the split
        ' around July 2010.
        Dim intAug10Month As Integer = DatePart(DateInterval.Day, dtAug10, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        ' Month number 6; endyear below supplies the matching year 2010.
        Dim intAug10monthnum As Integer = Month(dtAug10)
        ' An unparseable challan date leaves dtChallan at the Date default, 1 January of year 1,
        ' which sends the call to the 1%-only path at the end.
        If IsDate(strChallanDate) = True Then dtChallan = DateValue(strChallanDate)
        Dim intChallanDay As Integer
        Dim intDedDay As Integer
        Dim intCalDay As Integer

        ' intDedDay is the day of the month of deduction. It is compared with the payment and
        ' challan days when deciding whether a part month counts.
        If IsDate(strDeductionDate) = True Then
            dtRes = DateValue(strDeductionDate)
            intDedDay = DatePart(DateInterval.Day, dtRes, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        End If

        Dim intstrpointdedmonth As Integer
        Dim strdueyear As String
        Dim endyear As String
        ' The year of the July 2010 split, held as text like the other year variables so it can be
        ' compared with them.
        endyear = "2010"

        Dim strpointdedyear As String

        Dim intChallanmonth As Integer
        Dim intChallanmonth1 As Integer
        Dim intCalcMonth1 As Integer
        Dim presentmonth, intcalmonth2 As Integer
        ' dtRes is already a Date, so IsDate is True here even when no deduction date parsed; the
        ' month and year then come from the Date default, month 1 of year 1.
        If IsDate(dtRes) = True Then
            intstrpointdedmonth = Month(dtRes)
            strpointdedyear = Year(dtRes)
        End If
        Dim strpointchallanyear As String
        ' Years are held as strings. Comparisons such as Val(x) > y convert the string side back
        ' to a number.
        strpointchallanyear = Year(dtChallan)

        Dim strcalcdateyear As String
        ' Implicit string-to-Date conversion under the current culture. An invalid payment date
        ' keeps the Date default, and the method later exits with zero interest.
        If IsDate(strPaymentDate) = True Then dtPaymentDate = strPaymentDate

        ' Month and year of the payment date, where the late-deduction period starts.
        presentmonth = Month(dtPaymentDate)
        strcalcdateyear = Year(dtPaymentDate)
        ' Set again on every path below, including the early exits, which format the unset due
        ' date.
        strDueDateforPayment = ""
        ' intOnePerctMonth counts late-deduction months and intMonth counts late-deposit months.
        ' intfirstmonth and intsecondmonth split a deposit delay at July 2010, and intdollarmonth1
        ' holds the day of the due date.
        Dim intOnePerctMonth As Integer = 0
        Dim intMonth As Integer = 0
        Dim intfirstmonth As Integer = 0
        Dim intsecondmonth As Integer = 0
        Dim intdollarmonth1 As Integer
        ' Challans after 1 July 2010 use the two-rate rules. Any earlier challan, or a missing
        ' one, goes to the 1%-only branch at the end.
        If dtChallan > dtSept10 Then
            If IsDate(strPaymentDate) Then
                dtPaymentDate = strPaymentDate
                ' Day of the payment date, paired with intDedDay in the late-deduction count.
                intCalDay = DatePart(DateInterval.Day, dtPaymentDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                'removed on 09.02.09 after discussion
                If (strDeductionDate = "31/03/" & Right(strFY, 4) _
                            And strBookEntry = "Y" And strFY <= "2009-2010" Or (intstrpointdedmonth = 3 And strFY >= "2010-2011")) Then
                    ' This block is reached for any March deduction from FY 2010-2011 on, or for a
                    ' book-entry deduction dated 31 March of the FY's closing year up to FY
                    ' 2009-2010. In the test above, And binds tighter than Or, so the book-entry
                    ' and FY limits apply only to the first alternative. Here the due date is
                    ' counted from the last day of the deduction month.
                    If strFY >= "2010-2011" And intstrpointdedmonth = 3 Then
                        Dim date1 As Date
                        'added on 23.10.09 to make same interest calculation irrespective of FY
                        intChallanmonth = Month(dtRes) + 1

                        'Section 200 of the Income-tax Act deals with duty to pay deducted tax to the credit of the Central Government.

                        'Deductor regularly filing TDS/TCS statements, on or before the due dates, will be liable to pay simple interest@1 per cent for each month or part of month on the defaulted amount for the period starting on the date such tax was deducted or collected, and ending on the date, on which this tax was deposited in the Central Government's account.

                        date1 = New Date(dtRes.Year, dtRes.Month, 1).AddMonths(1)

                        'Get the last day of the current month
                        Dim lastDay As Date = date1.AddDays(-1)
                        ' date1 is the first day of the next month, so lastDay is the last day of
                        ' the deduction month, which is 31 March for a March deduction. TCS then
                        ' falls due 7 days later, on 7 April.
                        If blnTCS = True Then
                            dtDueDateForPayment = lastDay.AddDays(7)
                        Else
                            ' Form 26QB moves from 7 to 30 days after the month end for payment
                            ' dates on or after 1 June 2016. Other forms get 30 days, which is 30
                            ' April for a March deduction.
                            If strForm = "26QB" Then
                                ' The string literal is converted to a Date under the current
                                ' culture for this comparison.
                                If dtPaymentDate >= "01/06/2016" Then
                                    dtDueDateForPayment = lastDay.AddDays(30)
                                Else
                                    dtDueDateForPayment = lastDay.AddDays(7)
                                End If
                            Else
                                dtDueDateForPayment = lastDay.AddDays(30)
                            End If
                        End If

                        ' A government deductor overrides the date above. Paying by challan gives
                        ' 7 days after the month end, form 26QB keeps its rule, and otherwise the
                        ' due date is the month end itself, 31 March.
                        If blnGovtDeductor = True Then  ' if do not have BSR Code
                            If blnPaymentByChallan = True Then
                                dtDueDateForPayment = lastDay.AddDays(7)
                            Else
                                If strForm = "26QB" Then
                                    If dtPaymentDate >= "01/06/2016" Then
                                        dtDueDateForPayment = lastDay.AddDays(30)
                                    Else
                                        dtDueDateForPayment = lastDay.AddDays(7)
                                    End If
                                Else
                                    ' Round-trips lastDay through dd/MM/yyyy text, which gives
                                    ' back the same date under a day-first culture.
                                    dtDueDateForPayment = CDate(lastDay.ToString("dd/MM/yyyy"))
                                End If
                            End If
                        End If
                        ' Day of the due date. A value of 30, as for 30 April, makes the
                        ' intcalmonth2 count below leave out the due month itself.
                        intdollarmonth1 = DatePart(DateInterval.Day, dtDueDateForPayment, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    Else
                        ' Book-entry case up to FY 2009-2010. The deposit is due two calendar
                        ' months after deduction, so 31/03/2009 falls due on 31/05/2009.
                        intChallanmonth = Month(dtRes) + 2
                        '12.01.08 added
                        dtDueDateForPayment = DateAdd(DateInterval.Month, 2, dtRes)
                        ' DateAdd keeps the deduction day unless the target month is shorter, in
                        ' which case it uses that month's last day.
                        intdollarmonth1 = DatePart(DateInterval.Day, dtDueDateForPayment, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    End If
                    strdueyear = Year(dtDueDateForPayment)
                    ' The due date is returned as text whatever happens to the interest below.
                    strDueDateforPayment = dtDueDateForPayment.ToString("dd/MM/yyyy")

                    ' The challan month and day drive the late-deposit count.
                    intChallanmonth1 = Month(dtChallan)

                    'updated on 15.05.2010 to consider the day also -----
                    intChallanDay = DatePart(DateInterval.Day, dtChallan, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    'updated on 07.02.09 to consider maturing in next month Bkentry
                    presentmonth = Month(dtPaymentDate)
                    intstrpointdedmonth = Month(dtRes)
                    ' From here intChallanmonth means the due date's month, replacing the value
                    ' set above. The 2020 reduced-rate tests and intcalmonth2 read it.
                    intChallanmonth = Month(dtDueDateForPayment)
                    ' Late deduction earns 1% a month, counted from the payment month to the
                    ' deduction month with both months included. Payment 20/05/2011 and deduction
                    ' 10/07/2011 give 7 − 5 + 1 = 3 months. Across a year end, payment 15/11/2010
                    ' and deduction 10/01/2011 give 1 + 12 − 11 + 1 = 3.
                    If dtRes > dtPaymentDate Then
                        ' Same month and year: the year test inside is false, and dtRes >
                        ' dtPaymentDate rules out equal dates, so this yields 1 month.
                        If intstrpointdedmonth = presentmonth And strpointdedyear = strcalcdateyear Then
                            If Val(strpointdedyear) > strcalcdateyear Then
                                intOnePerctMonth = intstrpointdedmonth + (12 * (Val(strpointdedyear) - Val(strcalcdateyear))) - presentmonth + 1
                            Else
                                If dtRes = dtPaymentDate Then
                                    intOnePerctMonth = 0
                                Else
                                    intOnePerctMonth = intstrpointdedmonth - presentmonth + 1
                                End If
                            End If
                        Else
                            ' Both day-order branches apply the same formulas, so the deduction
                            ' and payment days do not change the count here.
                            If intDedDay > intCalDay Then
                                If Val(strpointdedyear) > strcalcdateyear Then
                                    intOnePerctMonth = intstrpointdedmonth + (12 * (Val(strpointdedyear) - Val(strcalcdateyear))) - presentmonth + 1
                                Else
                                    If dtRes = dtPaymentDate Then
                                        intOnePerctMonth = 0
                                    Else
                                        intOnePerctMonth = intstrpointdedmonth - presentmonth + 1
                                    End If
                                End If
                            Else
                                If Val(strpointdedyear) > strcalcdateyear Then
                                    intOnePerctMonth = intstrpointdedmonth + (12 * (Val(strpointdedyear) - Val(strcalcdateyear))) - presentmonth + 1
                                Else
                                    If dtRes = dtPaymentDate Then
                                        intOnePerctMonth = 0
                                    Else
                                        intOnePerctMonth = intstrpointdedmonth - presentmonth + 1
                                    End If
                                End If
                            End If
                        End If
                        ' The month count is assigned, not added; it was zeroed at entry. At 1%, 3
                        ' months on 50,000 give 1,500.
                        If intOnePerctMonth > 0 Then
                            int1PerctIntMon = intOnePerctMonth
                            ' The 0.75% rate applies only for FY 2019-2020 with the due date in
                            ' April and a challan from 20/03/2020 to 30/06/2020. Three months on
                            ' 50,000 then give 1,125.
                            If strFY = "2019-2020" And intChallanmonth = 4 And (dtChallan >= "20/03/2020" And dtChallan <= "30/06/2020") Then
                                dblInterest = dblInterest + (intOnePerctMonth * dblTDSAmt * 0.0075)
                                dbl1PerctInterest = intOnePerctMonth * dblTDSAmt * 0.0075
                            Else
                                dblInterest = dblInterest + (intOnePerctMonth * dblTDSAmt * 0.01)
                                dbl1PerctInterest = intOnePerctMonth * dblTDSAmt * 0.01
                            End If
                        End If

                    End If


                    ' Only a challan after the due date earns late-deposit interest. A challan on
                    ' or before it leaves intMonth at 0.
                    If dtChallan > dtDueDateForPayment Then
                        ' Deductions after 30 June 2010 count wholly at the higher rate. Earlier
                        ' ones are split at July 2010 in the Else part.
                        If dtRes > dtAug10 Then
                            ' Challan in the deduction month of the same year: the year test just
                            ' inside is false, so the count is 0 or 1 month.
                            If intChallanmonth1 = intstrpointdedmonth And strpointchallanyear = strpointdedyear Then
                                If Val(strpointchallanyear) > strpointdedyear Then
                                    ' The deduction month is left out when the deduction falls on
                                    ' 31 March of the FY's closing year. It is also left out for
                                    ' any month end while
                                    ' blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth, which
                                    ' this method reads but never sets, is True. The string test
                                    ' matches only an exact dd/MM/yyyy deduction date.
                                    If strDeductionDate = "31/03/" & Right(strFY, 4) Or ((blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True) And strDeductionDate = DateTime.DaysInMonth(dtRes.Year, dtRes.Month).ToString & "/" & dtRes.ToString("MM/yyyy")) Then

                                        intMonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(strpointdedyear))) - intstrpointdedmonth

                                    Else


                                        intMonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(strpointdedyear))) - intstrpointdedmonth + 1
                                    End If

                                Else
                                    If strDeductionDate = "31/03/" & Right(strFY, 4) Or ((blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True) And strDeductionDate = DateTime.DaysInMonth(dtRes.Year, dtRes.Month).ToString & "/" & dtRes.ToString("MM/yyyy")) Then

                                        intMonth = intChallanmonth1 - intstrpointdedmonth
                                    Else

                                        intMonth = intChallanmonth1 - intstrpointdedmonth + 1
                                    End If


                                End If
                                ' Due dates from 20/03/2020 to 29/06/2020 also get intcalmonth2,
                                ' the months from the due month to the challan month. A due date
                                ' of 30/04/2020 with a challan on 15/06/2020 gives 6 − 4 = 2
                                ' because the due day is 30; another due day would give 3.
                                If dtDueDateForPayment >= "20/03/2020" And dtDueDateForPayment <= "29/06/2020" Then
                                    If intdollarmonth1 = 30 Then
                                        intcalmonth2 = intChallanmonth1 - intChallanmonth
                                    Else
                                        intcalmonth2 = intChallanmonth1 - intChallanmonth + 1
                                    End If

                                End If

                            Else
                                If dtChallan > dtDueDateForPayment Then

                                    ' Whichever of the challan and deduction days is later, both
                                    ' branches use the same formulas, counting from the deduction
                                    ' month to the challan month. Deduction 15/03/2011 and challan
                                    ' 10/05/2011 give 5 − 3 + 1 = 3 months. Deduction 31/03/2011
                                    ' in FY 2010-2011 drops March and gives 2.
                                    If intChallanDay > intDedDay Then
                                        ' A challan in a later year adds 12 months per year of
                                        ' difference: deduction 15/03/2011 and challan 10/02/2012
                                        ' give 2 + 12 − 3 + 1 = 12. intcalmonth2 is not set on
                                        ' this year-crossing path.
                                        If Val(strpointchallanyear) > strpointdedyear Then
                                            If strDeductionDate = "31/03/" & Right(strFY, 4) Or ((blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True) And strDeductionDate = DateTime.DaysInMonth(dtRes.Year, dtRes.Month).ToString & "/" & dtRes.ToString("MM/yyyy")) Then

                                                intMonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(strpointdedyear))) - intstrpointdedmonth

                                            Else


                                                intMonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(strpointdedyear))) - intstrpointdedmonth + 1
                                            End If

                                        Else
                                            If strDeductionDate = "31/03/" & Right(strFY, 4) Or ((blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True) And strDeductionDate = DateTime.DaysInMonth(dtRes.Year, dtRes.Month).ToString & "/" & dtRes.ToString("MM/yyyy")) Then

                                                intMonth = intChallanmonth1 - intstrpointdedmonth
                                            Else

                                                intMonth = intChallanmonth1 - intstrpointdedmonth + 1
                                            End If
                                            If dtDueDateForPayment >= "20/03/2020" And dtDueDateForPayment <= "29/06/2020" Then
                                                If intdollarmonth1 = 30 Then
                                                    intcalmonth2 = intChallanmonth1 - intChallanmonth
                                                Else
                                                    intcalmonth2 = intChallanmonth1 - intChallanmonth + 1
                                                End If

                                            End If

                                        End If
                                    Else
                                        If Val(strpointchallanyear) > strpointdedyear Then

                                            If strDeductionDate = "31/03/" & Right(strFY, 4) Or ((blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True) And strDeductionDate = DateTime.DaysInMonth(dtRes.Year, dtRes.Month).ToString & "/" & dtRes.ToString("MM/yyyy")) Then

                                                intMonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(strpointdedyear))) - intstrpointdedmonth

                                            Else


                                                intMonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(strpointdedyear))) - intstrpointdedmonth + 1
                                            End If

                                        Else
                                            If strDeductionDate = "31/03/" & Right(strFY, 4) Or ((blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True) And strDeductionDate = DateTime.DaysInMonth(dtRes.Year, dtRes.Month).ToString & "/" & dtRes.ToString("MM/yyyy")) Then

                                                intMonth = intChallanmonth1 - intstrpointdedmonth
                                            Else

                                                intMonth = intChallanmonth1 - intstrpointdedmonth + 1
                                            End If
                                            If dtDueDateForPayment >= "20/03/2020" And dtDueDateForPayment <= "29/06/2020" Then
                                                If intdollarmonth1 = 30 Then
                                                    intcalmonth2 = intChallanmonth1 - intChallanmonth
                                                Else
                                                    intcalmonth2 = intChallanmonth1 - intChallanmonth + 1
                                                End If
                                            End If

                                        End If

                                    End If

                                End If

                            End If
                            ' In the FY 2019-2020 window with an April due date and a challan from
                            ' 20/03/2020 to 30/06/2020, 0.75% applies to intcalmonth2 when it is
                            ' positive, otherwise to intMonth. TCS and TDS are treated alike.
                            If intMonth > 0 Then
                                If strFY = "2019-2020" And intChallanmonth = 4 And (dtChallan >= "20/03/2020" And dtChallan <= "30/06/2020") Then
                                    If intcalmonth2 > 0 Then
                                        If blnTCS = True Then
                                            int1andHalfPerctIntMon = intcalmonth2
                                            dblInterest = dblInterest + intcalmonth2 * dblTDSAmt * 0.0075
                                            dbl1andHalfInterest = intcalmonth2 * dblTDSAmt * 0.0075
                                        Else
                                            int1andHalfPerctIntMon = intcalmonth2
                                            dblInterest = dblInterest + intcalmonth2 * dblTDSAmt * 0.0075
                                            dbl1andHalfInterest = intcalmonth2 * dblTDSAmt * 0.0075
                                        End If
                                    Else
                                        If blnTCS = True Then
                                            int1andHalfPerctIntMon = intMonth
                                            dblInterest = dblInterest + intMonth * dblTDSAmt * 0.0075
                                            dbl1andHalfInterest = intMonth * dblTDSAmt * 0.0075
                                        Else
                                            int1andHalfPerctIntMon = intMonth
                                            dblInterest = dblInterest + intMonth * dblTDSAmt * 0.0075
                                            dbl1andHalfInterest = intMonth * dblTDSAmt * 0.0075
                                        End If
                                    End If

                                Else
                                    ' Outside that window, TCS pays 1.5% from FY 2025-2026 on and
                                    ' 1% before, and TDS pays 1.5%. Three months on 50,000 at 1.5%
                                    ' give 2,250.
                                    If blnTCS = True Then
                                        If strFY >= "2025-2026" Then
                                            int1andHalfPerctIntMon = intMonth
                                            dblInterest = dblInterest + intMonth * dblTDSAmt * 0.015
                                            dbl1andHalfInterest = intMonth * dblTDSAmt * 0.015
                                        Else
                                            int1andHalfPerctIntMon = intMonth
                                            dblInterest = dblInterest + intMonth * dblTDSAmt * 0.01
                                            dbl1andHalfInterest = intMonth * dblTDSAmt * 0.01
                                        End If
                                    Else
                                        int1andHalfPerctIntMon = intMonth
                                        dblInterest = dblInterest + intMonth * dblTDSAmt * 0.015
                                        dbl1andHalfInterest = intMonth * dblTDSAmt * 0.015
                                    End If

                                End If

                            End If

                        Else
                            ' Deduction on or before 30 June 2010: the months up to June 2010 earn
                            ' 1%. Deduction 15/04/2010 gives 6 − 4 + 1 = 3 months, and 10/12/2009
                            ' gives 6 + 12 − 12 + 1 = 7. The three branches use one formula, so
                            ' the deduction day does not change the count.
                            If intAug10monthnum = intstrpointdedmonth Then
                                If Val(endyear) > strpointdedyear Then
                                    intfirstmonth = intAug10monthnum + (12 * (Val(endyear) - Val(strpointdedyear))) - intstrpointdedmonth + 1
                                Else
                                    intfirstmonth = intAug10monthnum - intstrpointdedmonth + 1

                                End If
                            Else
                                If intAug10Month > intDedDay Then
                                    If Val(endyear) > strpointdedyear Then

                                        intfirstmonth = intAug10monthnum + (12 * (Val(endyear) - Val(strpointdedyear))) - intstrpointdedmonth + 1
                                    Else
                                        intfirstmonth = intAug10monthnum - intstrpointdedmonth + 1
                                    End If

                                Else
                                    If Val(endyear) > strpointdedyear Then

                                        intfirstmonth = intAug10monthnum + (12 * (Val(endyear) - Val(strpointdedyear))) - intstrpointdedmonth + 1
                                    Else
                                        intfirstmonth = intAug10monthnum - intstrpointdedmonth + 1
                                    End If

                                End If

                            End If


                            If intfirstmonth > 0 Then
                                ' The month count, dbl1PerctInterest and dblInterest add to any
                                ' months already counted for deduction after payment.
                                int1PerctIntMon = int1PerctIntMon + intfirstmonth
                                dblInterest = dblInterest + (intfirstmonth * dblTDSAmt * 0.01)
                                dbl1PerctInterest = dbl1PerctInterest + (intfirstmonth * dblTDSAmt * 0.01)

                            End If
                            ' This is the second part: 1.5% up to the challan month, counted from
                            ' July 2010. A challan on 15/09/2010 gives 9 − 6 = 3 months.
                            If intAug10monthnum = intChallanmonth1 And strpointchallanyear = endyear Then
                                If Val(strpointchallanyear) > endyear Then
                                    intsecondmonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(endyear))) - intAug10monthnum - 1
                                Else
                                    intsecondmonth = intChallanmonth1 - intAug10monthnum - 1
                                End If
                            Else
                                ' Both day branches agree: a challan on 20/06/2011 gives 6 + 12 −
                                ' 6 = 12 months, July 2010 to June 2011.
                                If intChallanDay > intAug10Month Then
                                    If Val(strpointchallanyear) > endyear Then
                                        intsecondmonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(endyear))) - intAug10monthnum
                                    Else
                                        intsecondmonth = intChallanmonth1 - intAug10monthnum
                                    End If
                                Else
                                    If Val(strpointchallanyear) > endyear Then
                                        intsecondmonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(endyear))) - intAug10monthnum
                                    Else
                                        intsecondmonth = intChallanmonth1 - intAug10monthnum
                                    End If
                                End If

                            End If
                            ' The month count is added, while dbl1andHalfInterest is assigned;
                            ' 10,000 over 3 months gives 450 at 1.5%.
                            If intsecondmonth > 0 Then
                                int1andHalfPerctIntMon = int1andHalfPerctIntMon + intsecondmonth
                                dblInterest = dblInterest + (intsecondmonth * dblTDSAmt * 0.015)
                                dbl1andHalfInterest = intsecondmonth * dblTDSAmt * 0.015
                            End If

                        End If

                    End If


                Else
                    ' Other deductions fall due on the 7th of the next month, apart from form 26QB
                    ' and the state and year exceptions below. The total is cleared again because
                    ' this path adds to it.
                    dblInterest = 0
                    intChallanmonth = Month(dtRes) + 1
                    intChallanmonth1 = Month(dtChallan)

                    'Changed on 28.04.2016 due to TINnum Circular - modified the Duedate of Challan Payment of TDS/TCS
                    If strForm = "26QB" Then
                        ' For 26QB the due date is 30 days after the deduction month ends for
                        ' payment dates from 1 June 2016, and 7 days otherwise. A deduction on
                        ' 12/08/2016 paid after that date falls due on 30/09/2016.
                        Dim date1 As Date
                        date1 = New Date(dtRes.Year, dtRes.Month, 1).AddMonths(1)

                        'Get the last day of the current month
                        Dim lastDay As Date = date1.AddDays(-1)
                        If dtPaymentDate >= "01/06/2016" Then
                            dtDueDateForPayment = lastDay.AddDays(30)
                        Else
                            dtDueDateForPayment = lastDay.AddDays(7)
                        End If
                    Else
                        ' Special due dates: Tamil Nadu November deductions in FY 2015-2016 fall
                        ' due on 20 December, and October deductions in FY 2017-2018 on 8
                        ' November. Non-TCS Odisha April deductions in FY 2019-2020 fall due on
                        ' 20/05/2019. strDeductorState must match these literals as written.
                        If strDeductorState = "TAMILNADU" And strFY = "2015-2016" And Month(dtRes) = 11 Then
                            dtDueDateForPayment = DateValue("20/" & Month(DateAdd(DateInterval.Month, 1, dtRes)) & "/" & Year(DateAdd(DateInterval.Month, 1, dtRes)))  'modified on 27.04.2016 due to TINnum Issue # Following the ITNS 281 MIS Circular - Replaced 07 with 20
                        Else
                            If strFY = "2017-2018" And Month(dtRes) = 10 Then
                                dtDueDateForPayment = DateValue("08/" & Month(DateAdd(DateInterval.Month, 1, dtRes)) & "/" & Year(DateAdd(DateInterval.Month, 1, dtRes)))
                            Else
                                If (strDeductorState = "ORISSA" Or strDeductorState = "ODISHA") And strFY = "2019-2020" And Month(dtRes) = 4 And blnTCS = False Then
                                    dtDueDateForPayment = DateValue("20/05/2019")
                                Else
                                    ' By default the deposit is due on the 7th of the month after
                                    ' deduction. DateAdd carries the year, so a deduction on
                                    ' 15/12/2015 falls due on 07/01/2016. The built string has no
                                    ' leading zero on the month and is parsed day first.
                                    dtDueDateForPayment = DateValue("07/" & Month(DateAdd(DateInterval.Month, 1, dtRes)) & "/" & Year(DateAdd(DateInterval.Month, 1, dtRes)))
                                End If
                            End If
                        End If
                    End If
                    ' Recomputed once the due date is fixed; intChallanmonth now holds the due
                    ' month for the reduced-rate tests.
                    presentmonth = Month(dtPaymentDate)
                    intChallanmonth = Month(dtDueDateForPayment)
                    strDueDateforPayment = dtDueDateForPayment.ToString("dd/MM/yyyy")
                    strdueyear = Year(dtDueDateForPayment)
                    intstrpointdedmonth = Month(dtRes)
                    intChallanDay = DatePart(DateInterval.Day, dtChallan, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    ' Late-deduction months are counted as in the March path, but this month test
                    ' skips the year. Equal months in different years fall to the year formula
                    ' inside: payment 10/05/2015 and deduction 10/05/2016 give 5 + 12 − 5 + 1 =
                    ' 13.
                    If dtRes > dtPaymentDate Then
                        If intstrpointdedmonth = presentmonth Then
                            If Val(strpointdedyear) > strcalcdateyear Then
                                intOnePerctMonth = intstrpointdedmonth + (12 * (Val(strpointdedyear) - Val(strcalcdateyear))) - presentmonth + 1
                            Else
                                If dtRes = dtPaymentDate Then
                                    intOnePerctMonth = 0
                                Else
                                    intOnePerctMonth = intstrpointdedmonth - presentmonth + 1
                                End If
                            End If
                        Else
                            ' The day comparison again gives the same count in both branches.
                            If intDedDay > intCalDay Then
                                If Val(strpointdedyear) > strcalcdateyear Then
                                    intOnePerctMonth = intstrpointdedmonth + (12 * (Val(strpointdedyear) - Val(strcalcdateyear))) - presentmonth + 1
                                Else
                                    If dtRes = dtPaymentDate Then
                                        intOnePerctMonth = 0
                                    Else
                                        intOnePerctMonth = intstrpointdedmonth - presentmonth + 1
                                    End If
                                End If
                            Else
                                If Val(strpointdedyear) > strcalcdateyear Then
                                    intOnePerctMonth = intstrpointdedmonth + (12 * (Val(strpointdedyear) - Val(strcalcdateyear))) - presentmonth + 1
                                Else
                                    If dtRes = dtPaymentDate Then
                                        intOnePerctMonth = 0
                                    Else
                                        intOnePerctMonth = intstrpointdedmonth - presentmonth + 1
                                    End If
                                End If
                            End If
                        End If
                        If intOnePerctMonth > 0 Then
                            ' Adds to the month count, which is still 0 on this path.
                            int1PerctIntMon = int1PerctIntMon + intOnePerctMonth
                            ' Here the 0.75% rate also covers due months of May and June in FY
                            ' 2020-2021, besides April in FY 2019-2020, still only for challans
                            ' from 20/03/2020 to 30/06/2020.
                            If (strFY = "2019-2020" And intChallanmonth = 4 Or strFY = "2020-2021" And (intChallanmonth = 5 Or intChallanmonth = 6)) And dtChallan >= "20/03/2020" And dtChallan <= "30/06/2020" Then
                                dblInterest = dblInterest + (intOnePerctMonth * dblTDSAmt * 0.0075)
                                dbl1PerctInterest = intOnePerctMonth * dblTDSAmt * 0.0075
                            Else
                                dblInterest = dblInterest + (intOnePerctMonth * dblTDSAmt * 0.01)
                                dbl1PerctInterest = intOnePerctMonth * dblTDSAmt * 0.01
                            End If
                        End If
                    End If

                    ' Late deposit is counted as in the March path, but only the month-end flag
                    ' drops the deduction month; there is no 31 March rule. Deduction 15/08/2016,
                    ' due 07/09/2016 and challan 20/10/2016 give 10 − 8 + 1 = 3 months, or 2,250
                    ' on 50,000 at 1.5%.
                    If dtChallan > dtDueDateForPayment Then
                        If dtRes > dtAug10 Then
                            If intChallanmonth1 = intstrpointdedmonth And strpointchallanyear = strpointdedyear Then
                                If Val(strpointchallanyear) > strpointdedyear Then
                                    If (blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True) And strDeductionDate = DateTime.DaysInMonth(dtRes.Year, dtRes.Month).ToString & "/" & dtRes.ToString("MM/yyyy") Then
                                        intMonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(strpointdedyear))) - intstrpointdedmonth
                                    Else
                                        intMonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(strpointdedyear))) - intstrpointdedmonth + 1
                                    End If
                                Else
                                    If (blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True) And strDeductionDate = DateTime.DaysInMonth(dtRes.Year, dtRes.Month).ToString & "/" & dtRes.ToString("MM/yyyy") Then
                                        intMonth = intChallanmonth1 - intstrpointdedmonth
                                        ' Here intcalmonth2 follows the month-end rule rather than
                                        ' the due day. A due date of 07/05/2020 with a challan on
                                        ' 15/06/2020 gives 6 − 5 + 1 = 2.
                                        If dtDueDateForPayment >= "20/03/2020" And dtDueDateForPayment <= "29/06/2020" Then
                                            intcalmonth2 = intChallanmonth1 - intChallanmonth
                                        End If
                                    Else
                                        intMonth = intChallanmonth1 - intstrpointdedmonth + 1
                                        If dtDueDateForPayment >= "20/03/2020" And dtDueDateForPayment <= "29/06/2020" Then
                                            intcalmonth2 = intChallanmonth1 - intChallanmonth + 1
                                        End If
                                    End If
                                End If
                            Else
                                If dtChallan > dtDueDateForPayment Then
                                    ' As above, the day comparison does not change the formulas
                                    ' used.
                                    If intChallanDay > intDedDay Then
                                        If Val(strpointchallanyear) > strpointdedyear Then
                                            If (blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True) And strDeductionDate = DateTime.DaysInMonth(dtRes.Year, dtRes.Month).ToString & "/" & dtRes.ToString("MM/yyyy") Then
                                                intMonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(strpointdedyear))) - intstrpointdedmonth
                                            Else
                                                intMonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(strpointdedyear))) - intstrpointdedmonth + 1
                                            End If
                                        Else
                                            If (blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True) And strDeductionDate = DateTime.DaysInMonth(dtRes.Year, dtRes.Month).ToString & "/" & dtRes.ToString("MM/yyyy") Then
                                                intMonth = intChallanmonth1 - intstrpointdedmonth
                                                If dtDueDateForPayment >= "20/03/2020" And dtDueDateForPayment <= "29/06/2020" Then
                                                    intcalmonth2 = intChallanmonth1 - intChallanmonth
                                                End If
                                            Else
                                                intMonth = intChallanmonth1 - intstrpointdedmonth + 1
                                                If dtDueDateForPayment >= "20/03/2020" And dtDueDateForPayment <= "29/06/2020" Then
                                                    intcalmonth2 = intChallanmonth1 - intChallanmonth + 1
                                                End If
                                            End If
                                        End If
                                    Else
                                        If Val(strpointchallanyear) > strpointdedyear Then
                                            If (blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True) And strDeductionDate = DateTime.DaysInMonth(dtRes.Year, dtRes.Month).ToString & "/" & dtRes.ToString("MM/yyyy") Then
                                                intMonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(strpointdedyear))) - intstrpointdedmonth
                                            Else
                                                intMonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(strpointdedyear))) - intstrpointdedmonth + 1
                                            End If
                                        Else
                                            If (blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True) And strDeductionDate = DateTime.DaysInMonth(dtRes.Year, dtRes.Month).ToString & "/" & dtRes.ToString("MM/yyyy") Then
                                                intMonth = intChallanmonth1 - intstrpointdedmonth
                                                If dtDueDateForPayment >= "20/03/2020" And dtDueDateForPayment <= "29/06/2020" Then
                                                    intcalmonth2 = intChallanmonth1 - intChallanmonth
                                                End If
                                            Else
                                                intMonth = intChallanmonth1 - intstrpointdedmonth + 1
                                                If dtDueDateForPayment >= "20/03/2020" And dtDueDateForPayment <= "29/06/2020" Then
                                                    intcalmonth2 = intChallanmonth1 - intChallanmonth + 1
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            If intMonth > 0 Then
                                ' The reduced-rate test matches the late-deduction one, and the
                                ' TCS and TDS rates follow the March path. Month counts and the
                                ' total add to whatever the late-deduction part set.
                                If (strFY = "2019-2020" And intChallanmonth = 4 Or strFY = "2020-2021" And (intChallanmonth = 5 Or intChallanmonth = 6)) And dtChallan >= "20/03/2020" And dtChallan <= "30/06/2020" Then
                                    If intcalmonth2 > 0 Then
                                        If blnTCS = True Then
                                            int1andHalfPerctIntMon = int1andHalfPerctIntMon + intcalmonth2
                                            dblInterest = dblInterest + intcalmonth2 * dblTDSAmt * 0.0075
                                            dbl1andHalfInterest = intcalmonth2 * dblTDSAmt * 0.0075
                                        Else
                                            int1andHalfPerctIntMon = int1andHalfPerctIntMon + intcalmonth2
                                            dblInterest = dblInterest + intcalmonth2 * dblTDSAmt * 0.0075
                                            dbl1andHalfInterest = intcalmonth2 * dblTDSAmt * 0.0075
                                        End If
                                    Else
                                        If blnTCS = True Then
                                            int1andHalfPerctIntMon = int1andHalfPerctIntMon + intMonth
                                            dblInterest = dblInterest + intMonth * dblTDSAmt * 0.0075
                                            dbl1andHalfInterest = intMonth * dblTDSAmt * 0.0075
                                        Else
                                            int1andHalfPerctIntMon = int1andHalfPerctIntMon + intMonth
                                            dblInterest = dblInterest + intMonth * dblTDSAmt * 0.0075
                                            dbl1andHalfInterest = intMonth * dblTDSAmt * 0.0075
                                        End If
                                    End If
                                Else
                                    If blnTCS = True Then
                                        If strFY >= "2025-2026" Then
                                            int1andHalfPerctIntMon = int1andHalfPerctIntMon + intMonth
                                            dblInterest = dblInterest + intMonth * dblTDSAmt * 0.015
                                            dbl1andHalfInterest = intMonth * dblTDSAmt * 0.015
                                        Else
                                            int1andHalfPerctIntMon = int1andHalfPerctIntMon + intMonth
                                            dblInterest = dblInterest + intMonth * dblTDSAmt * 0.01
                                            dbl1andHalfInterest = intMonth * dblTDSAmt * 0.01
                                        End If
                                    Else
                                        int1andHalfPerctIntMon = int1andHalfPerctIntMon + intMonth
                                        dblInterest = dblInterest + intMonth * dblTDSAmt * 0.015
                                        dbl1andHalfInterest = intMonth * dblTDSAmt * 0.015
                                    End If
                                End If
                            End If
                        Else
                            ' Deduction on or before 30 June 2010 earns 1% from the deduction
                            ' month through June 2010. Unlike the March path, this test also
                            ' checks that the year is 2010.
                            If intAug10monthnum = intstrpointdedmonth And endyear = strpointdedyear Then
                                If Val(endyear) > strpointdedyear Then
                                    intfirstmonth = intAug10monthnum + (12 * (Val(endyear) - Val(strpointdedyear))) - intstrpointdedmonth + 1
                                Else
                                    intfirstmonth = intAug10monthnum - intstrpointdedmonth + 1
                                End If
                            Else
                                If intAug10Month > intDedDay Then
                                    If Val(endyear) > strpointdedyear Then
                                        intfirstmonth = intAug10monthnum + (12 * (Val(endyear) - Val(strpointdedyear))) - intstrpointdedmonth + 1
                                    Else
                                        intfirstmonth = intAug10monthnum - intstrpointdedmonth + 1
                                    End If
                                Else
                                    If Val(endyear) > strpointdedyear Then
                                        intfirstmonth = intAug10monthnum + (12 * (Val(endyear) - Val(strpointdedyear))) - intstrpointdedmonth + 1
                                    Else
                                        intfirstmonth = intAug10monthnum - intstrpointdedmonth + 1
                                    End If
                                End If
                            End If
                            ' Added to any late-deduction months already counted.
                            If intfirstmonth > 0 Then
                                dblInterest = dblInterest + (intfirstmonth * dblTDSAmt * 0.01)
                                int1PerctIntMon = int1PerctIntMon + intfirstmonth
                                dbl1PerctInterest = dbl1PerctInterest + (intfirstmonth * dblTDSAmt * 0.01)
                            End If
                            ' The second part starts in July 2010, month 7, so a challan in July
                            ' 2010 gives 1 month.
                            If intAug10monthnum + 1 = intChallanmonth1 And strpointchallanyear = endyear Then
                                If Val(strpointchallanyear) > endyear Then
                                    intsecondmonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(endyear))) - (intAug10monthnum + 1) + 1
                                Else
                                    intsecondmonth = intChallanmonth1 - (intAug10monthnum + 1) + 1
                                End If
                            Else
                                ' A challan month below 7 means the challan is in a later year,
                                ' since challans here are after 1 July 2010. A challan on
                                ' 10/02/2011 gives 2 + 12 − 7 + 1 = 8 months when its day is past
                                ' the 1st.
                                If intChallanmonth1 < intAug10monthnum + 1 Then
                                    If intChallanDay > 1 Then
                                        If Val(strpointchallanyear) > endyear Then
                                            intsecondmonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(endyear))) - (intAug10monthnum + 1) + 1
                                        Else
                                            intsecondmonth = intChallanmonth1 - (intAug10monthnum + 1)
                                        End If
                                    Else
                                        If Val(strpointchallanyear) > endyear Then
                                            intsecondmonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(endyear))) - (intAug10monthnum + 1)
                                        Else
                                            intsecondmonth = intChallanmonth1 - intAug10monthnum + 1
                                        End If
                                    End If
                                Else
                                    ' Challan in month 7 or later: counting from July 2010
                                    ' includes the challan month when its day is past the 1st, so
                                    ' 15/09/2010 gives 9 − 7 + 1 = 3. A challan on the 1st drops
                                    ' its own month, so 01/09/2010 gives 2.
                                    If intChallanDay > 1 Then
                                        If Val(strpointchallanyear) > endyear Then
                                            intsecondmonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(endyear))) - (intAug10monthnum + 1) + 1
                                        Else
                                            intsecondmonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(endyear))) - (intAug10monthnum + 1) + 1
                                        End If
                                    Else
                                        If Val(strpointchallanyear) > endyear Then
                                            intsecondmonth = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(endyear))) - (intAug10monthnum + 1)
                                        Else
                                            intsecondmonth = intChallanmonth1 - (intAug10monthnum + 1)
                                        End If
                                    End If
                                End If
                            End If
                            ' Rates match the later-deduction case: TCS pays 1.5% from FY
                            ' 2025-2026 and 1% before, and TDS pays 1.5%. This split has no 0.75%
                            ' rate.
                            If intsecondmonth > 0 Then
                                If blnTCS = True Then
                                    If strFY >= "2025-2026" Then
                                        dblInterest = dblInterest + intsecondmonth * dblTDSAmt * 0.015
                                        int1andHalfPerctIntMon = int1andHalfPerctIntMon + intsecondmonth
                                        dbl1andHalfInterest = intsecondmonth * dblTDSAmt * 0.015
                                    Else
                                        dblInterest = dblInterest + intsecondmonth * dblTDSAmt * 0.01
                                        int1andHalfPerctIntMon = int1andHalfPerctIntMon + intsecondmonth
                                        dbl1andHalfInterest = intsecondmonth * dblTDSAmt * 0.01
                                    End If
                                Else
                                    dblInterest = dblInterest + intsecondmonth * dblTDSAmt * 0.015
                                    int1andHalfPerctIntMon = int1andHalfPerctIntMon + intsecondmonth
                                    dbl1andHalfInterest = intsecondmonth * dblTDSAmt * 0.015
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                ' Invalid payment date: no interest, and the due date returned is the unset Date
                ' formatted as 01/01/0001.
                strDueDateforPayment = dtDueDateForPayment.ToString("dd/MM/yyyy")
                dblInterest = 0
                Exit Sub
            End If
            ' Math.Round with 2 digits rounds halves to even. Only the total is rounded here; the
            ' part amounts keep full precision.
            dblInterest = System.Math.Round(dblInterest, 2)
        Else
            ' Challans on or before 1 July 2010, or with no valid challan date, earn only 1% a
            ' month for late deposit. This path has no late-deduction part, and the 1.5% outputs
            ' stay zero.
            If IsDate(strPaymentDate) = True Then
                dtPaymentDate = strPaymentDate
                ' Same March and book-entry test as in the later-challan path.
                If (strDeductionDate = "31/03/" & Right(strFY, 4) _
                            And strBookEntry = "Y" And strFY <= "2009-2010" Or (intstrpointdedmonth = 3 And strFY >= "2010-2011")) Then

                    'Changed on 28.04.2016 due to TINnum Circular - modified the Duedate of Challan Payment of TDS/TCS
                    If strForm = "26QB" Then
                        Dim date1 As Date
                        date1 = New Date(dtRes.Year, dtRes.Month, 1).AddMonths(1)

                        'Get the last day of the current month
                        Dim lastDay As Date = date1.AddDays(-1)
                        ' For 26QB the due date is 30 days after the month end for payments from 1
                        ' June 2016, and 7 days otherwise.
                        If dtPaymentDate >= "01/06/2016" Then
                            dtDueDateForPayment = lastDay.AddDays(30)
                        Else
                            dtDueDateForPayment = lastDay.AddDays(7)
                        End If
                    Else
                        ' A March deduction from FY 2010-2011 on falls due on 30 April of the FY's
                        ' closing year, for example 30/04/2011 for FY 2010-2011. Other cases fall
                        ' due two months after deduction.
                        If strFY >= "2010-2011" And intstrpointdedmonth = 3 Then
                            intChallanmonth = Month(dtRes) + 1
                            dtDueDateForPayment = CDate("30/04/" & Right(strFY, 4))
                        Else
                            intChallanmonth = Month(dtRes) + 2
                            '12.01.08 added
                            dtDueDateForPayment = DateAdd(DateInterval.Month, 2, dtRes)
                        End If
                    End If

                    strDueDateforPayment = dtDueDateForPayment.ToString("dd/MM/yyyy")
                    strdueyear = Year(dtDueDateForPayment)

                    intChallanmonth1 = Month(dtChallan)


                    ' Counting starts after the deduction month, with no +1. Book-entry deduction
                    ' 31/03/2010, due 31/05/2010, with challan 15/06/2010 gives 6 − 3 = 3 months.
                    If dtChallan > dtDueDateForPayment Then
                        If Val(strpointchallanyear) > Val(strpointdedyear) Then
                            intCalcMonth1 = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(strpointdedyear))) - intstrpointdedmonth
                        Else
                            intCalcMonth1 = intChallanmonth1 - intstrpointdedmonth
                        End If
                    Else
                        intCalcMonth1 = 0
                    End If

                Else

                    ' For other deductions, 26QB falls due 30 days after the deduction month ends,
                    ' with no 1 June 2016 split here. Other forms fall due on the 7th of the next
                    ' month.
                    intChallanmonth = Month(dtPaymentDate) + 1
                    intChallanmonth1 = Month(dtChallan)

                    'Changed on 28.04.2016 due to TINnum Circular - modified the Duedate of Challan Payment of TDS/TCS
                    If strForm = "26QB" Then
                        Dim date1 As Date
                        date1 = New Date(dtRes.Year, dtRes.Month, 1).AddMonths(1)

                        'Get the last day of the current month
                        Dim lastDay As Date = date1.AddDays(-1)
                        dtDueDateForPayment = lastDay.AddDays(30)
                    Else
                        dtDueDateForPayment = DateValue("07/" & Month(DateAdd(DateInterval.Month, 1, dtRes)) & "/" & Year(DateAdd(DateInterval.Month, 1, dtRes)))  'modified on 28.04.2016 due to TINnum Circular
                    End If

                    strdueyear = Year(dtDueDateForPayment)
                    strDueDateforPayment = dtDueDateForPayment.ToString("dd/MM/yyyy")

                    intChallanDay = DatePart(DateInterval.Day, dtChallan, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    If dtChallan > dtDueDateForPayment Then

                        ' Here the day order matters: a challan day after the deduction day also
                        ' counts the deduction month. Deduction 10/01/2010 with challan 20/03/2010
                        ' gives 3 − 1 + 1 = 3, while challan 05/03/2010 gives 3 − 1 = 2.
                        If intChallanDay > intDedDay Then
                            If Val(strpointchallanyear) > Val(strpointdedyear) Then
                                intCalcMonth1 = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(strpointdedyear))) - intstrpointdedmonth + 1
                            Else
                                intCalcMonth1 = intChallanmonth1 - intstrpointdedmonth + 1
                            End If

                        Else
                            If Val(strpointchallanyear) > Val(strpointdedyear) Then
                                intCalcMonth1 = intChallanmonth1 + (12 * (Val(strpointchallanyear) - Val(strpointdedyear))) - intstrpointdedmonth
                            Else
                                intCalcMonth1 = intChallanmonth1 - intstrpointdedmonth
                            End If
                        End If
                    Else
                        intCalcMonth1 = 0
                    End If


                End If
            Else
                ' Invalid payment date: zero interest and the unset due date, as in the
                ' later-challan path.
                strDueDateforPayment = dtDueDateForPayment.ToString("dd/MM/yyyy")
                dblInterest = 0
                Exit Sub
            End If


            'Interest block starts here
            If intCalcMonth1 > 0 Then
                int1PerctIntMon = int1PerctIntMon + intCalcMonth1
                dbl1PerctInterest = System.Math.Round(dblTDSAmt * 0.01 * intCalcMonth1, 2)
                dblInterest = System.Math.Round(dblTDSAmt * 0.01 * intCalcMonth1, 2)
            Else
                dblInterest = 0
            End If

        End If

    End Sub
End Module
