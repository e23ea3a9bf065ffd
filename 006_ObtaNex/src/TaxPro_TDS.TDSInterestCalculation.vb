' Computes monthly interest on a tax amount for two kinds of delay: deducting it late after the
' payment, and depositing it late after deduction. All results go back through ByRef arguments.
' The code first checks whether the challan date is after 1 July 2010. Later challans get a due
' date built from the deduction month, form, deductor type, state and financial year, a 1% count
' from payment to deduction, and a deposit count at 1.5%, 1% or 0.75%. Earlier challans get one
' count at 1%. Dates travel as dd/MM/yyyy text, so parsing depends on a day-first culture.
Imports System.Data.SqlClient
Imports System.Environment
Imports System.Math
Imports System.IO.Directory
Imports System.IO.File
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.Fields
Imports System.ServiceModel.Description
Imports FarPoint.Win
Imports System.ServiceModel
Imports Newtonsoft.Json
Imports System.Reflection
Imports System.Xml.Serialization
Imports iTextSharp.text.pdf
Imports System.Runtime.InteropServices

Imports System.Reflection.Missing
Imports CrystalDecisions.CrystalReports.Engine
Partial Module GalreRen_TDS

    ''' <summary>
    ''' int1PerctIntMon and dbl1PerctInterest collect the months and amount at the first rate, and
    ''' int1andHalfPerctIntMon and dbl1andHalfInterest those of the deposit part. dblInterest is the
    ''' total, and strDueDateforPayment is the due date as dd/MM/yyyy text. All six are reset on
    ''' entry, so values passed in are discarded. strFY is "YYYY-YYYY" and is compared as a string,
    ''' which orders correctly only because each year has four digits.
    ''' </summary>
    Public Sub CalculateTDSInterestForProfessional(ByRef int1PerctIntMon As Integer, ByRef int1andHalfPerctIntMon As Integer, ByRef dbl1PerctInterest As Double, ByRef dbl1andHalfInterest As Double, ByRef strDueDateforPayment As String, ByVal strBookEntry As String, ByVal strPaymentDate As String, ByVal strFY As String, ByVal dblTDSAmt As Double, ByVal strChallanDate As String, ByVal strDeductionDate As String, ByRef dblInterest As Double, Optional ByVal strDeductorState As String = "", Optional ByVal blnTCS As Boolean = False, Optional ByVal blnGovtDeductor As Boolean = False, Optional ByVal blnPaymentByChallan As Boolean = True, Optional ByVal strForm As String = "")
        int1PerctIntMon = 0
        int1andHalfPerctIntMon = 0
        dbl1PerctInterest = 0
        dbl1andHalfInterest = 0
        ' The amount is floored to a whole hundred before any rate is applied, so 12,345.60
        ' becomes 12,300. The parameter is ByVal, so the caller's amount is unchanged.
        dblTDSAmt = Int(dblTDSAmt / 100) * 100
        dblInterest = 0
        ' strDueDate is a Date despite its prefix; text assigned to it is converted at run time.
        Dim dtmPayment As Date, dtmDeduction As Date, dtmChallanDate As Date, strDueDate As Date
        Dim intPayMonth As Integer, intDeductMonth As Integer, intChalMonth As Integer
        Dim intFromYear As Integer, intDueMonth As Integer, strChallanYear As String
        Dim intPayDay As Integer, intDueDay As Integer, intChalDay As Integer
        Dim int1andHalfPercentIntDedChal As Integer
        ' The two cutoffs are a day apart. Only challans after 1 July 2010 take the full
        ' calculation. Deductions after 30 June 2010 are charged wholly at the deposit rate, while
        ' earlier deductions are split at the end of June 2010.
        Dim dtFlowFrom1andHalfPerctIntDate As Date = DateValue("01/07/2010")
        Dim dtFlowFrom2PerctIntDate As Date = DateValue("30/06/2010")
        Dim yrFlowFrom2PerctIntDate As String = "2010"
        ' intFlowDay becomes 30 and intFromYear becomes 6, the day and month of the 30 June 2010
        ' cutoff. yrFlowFrom2PerctIntDate supplies that cutoff's year as text.
        Dim intFlowDay As Integer = DatePart(DateInterval.Day, dtFlowFrom2PerctIntDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        intFromYear = Month(dtFlowFrom2PerctIntDate)
        ' A challan or deduction text that is not a date leaves its Date at the default of 1
        ' January of year 1. A bad challan date therefore always falls into the pre-July-2010
        ' branch below.
        If IsDate(strChallanDate) = True Then dtmChallanDate = DateValue(strChallanDate)
        Dim intDeductDay As Integer
        If IsDate(strDeductionDate) = True Then dtmDeduction = DateValue(strDeductionDate) : intDeductDay = DatePart(DateInterval.Day, dtmDeduction, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        intDeductMonth = Month(dtmDeduction)
        Dim strDeductionYear As String
        ' Years are kept as text and turned back into numbers with Val wherever a count crosses a
        ' year boundary. strPayMonth, set below, likewise receives the payment year.
        strDeductionYear = Year(dtmDeduction)
        Dim strChalDateYear As String
        strChalDateYear = Year(dtmChallanDate)
        Dim strPayMonth As String
        If IsDate(strPaymentDate) = True Then dtmPayment = strPaymentDate
        If IsDate(dtmPayment) = True Then intPayMonth = Month(dtmPayment) : strPayMonth = Year(dtmPayment)
        strDueDateforPayment = ""
        ' Each month counter starts at zero and is charged only when it ends up positive. A
        ' challan month earlier than the start month therefore adds nothing.
        Dim int1PercIntPayDedMon1 As Integer = 0
        Dim int1PercentIntDedChalMon As Integer = 0
        Dim intIntDepBalDedMonFromDeduct As Integer = 0
        Dim intIntDepBalDedMonFromChalDate As Integer = 0
        ' Challans on or before 1 July 2010, or with no valid date, skip to the simpler 1%-only
        ' branch near the end.
        If dtmChallanDate > dtFlowFrom1andHalfPerctIntDate Then
            ' Without a valid payment date the routine returns zero interest and reports the due
            ' date while it is still unset.
            If IsDate(strPaymentDate) = True Then
                dtmPayment = strPaymentDate
                intPayDay = DatePart(DateInterval.Day, dtmPayment, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                ' VB's And binds tighter than Or. The test is either a book entry "Y" dated
                ' exactly "31/03/" plus the FY's end year for FY up to 2009-2010, or any March
                ' deduction from FY 2010-2011. The text must match exactly, so "31/3/2010" does
                ' not count as 31 March.
                If strDeductionDate = "31/03/" & Microsoft.VisualBasic.Right(strFY, 4) And strBookEntry = "Y" And strFY <= "2009-2010" Or intDeductMonth = 3 And strFY >= "2010-2011" Then
                    ' Within the March case, this separates the FY 2010-2011-onward rule from the
                    ' older 31 March book-entry rule. The newer rule counts the due date from the
                    ' end of the deduction month; the older one sets it two months after
                    ' deduction.
                    If strFY >= "2010-2011" And intDeductMonth = 3 Then
                        'Due date of the period from which interest liability arises.
                        intDueMonth = Month(dtmDeduction) + 1
                        ' The last day of the deduction month is the first of that month plus one
                        ' month minus one day, so 15/03/2021 gives 31/03/2021. Thirty days later
                        ' is 30/04/2021; seven days later is 07/04/2021.
                        Dim dtmlastDate1 As New Date(dtmDeduction.Year, dtmDeduction.Month, 1)
                        Dim dtmlastDate As Date = dtmlastDate1.AddMonths(1)
                        Dim dtmlastDat As Date = dtmlastDate.AddDays(-1)
                        ' The base due date for TCS is seven days after month end. Form 26QB gets
                        ' thirty days for payments from 1 June 2016 and seven for earlier ones.
                        ' Everything else gets thirty days.
                        If blnTCS = True Then
                            strDueDate = dtmlastDat.AddDays(7)
                        Else
                            If strForm = "26QB" Then
                                ' Comparing a Date with a string literal converts the literal to a
                                ' Date at run time. This test, like the other literal date
                                ' comparisons, relies on the text being read day-first.
                                If dtmPayment >= "01/06/2016" Then
                                    strDueDate = dtmlastDat.AddDays(30)
                                Else
                                    strDueDate = dtmlastDat.AddDays(7)
                                End If
                            Else
                                strDueDate = dtmlastDat.AddDays(30)
                            End If
                        End If
                        ' A government deductor replaces the base date. Payment by challan gives
                        ' month end plus seven days. Otherwise 26QB keeps its payment-date rule,
                        ' and any other form is due on the month-end date itself, passed through
                        ' dd/MM/yyyy text.
                        If blnGovtDeductor = True Then
                            If blnPaymentByChallan = True Then
                                strDueDate = dtmlastDat.AddDays(7)
                            Else
                                If strForm = "26QB" Then
                                    If dtmPayment >= "01/06/2016" Then
                                        strDueDate = dtmlastDat.AddDays(30)
                                    Else
                                        strDueDate = dtmlastDat.AddDays(7)
                                    End If
                                Else
                                    strDueDate = dtmlastDat.ToString("dd/MM/yyyy")
                                End If
                            End If
                        End If
                        ' intDueDay is the due date's day. The 2020 window counts below leave out
                        ' the due month when this is 30, as it is for 31 March plus thirty days.
                        intDueDay = DatePart(DateInterval.Day, strDueDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    Else
                        'Due date of the period from which interest liability arises.
                        intDueMonth = Month(dtmDeduction) + 2
                        ' DateAdd moves two calendar months and keeps the day, so 31/03/2009 gives
                        ' 31/05/2009. A day past the target month's end is clamped to that month's
                        ' last day.
                        strDueDate = DateAdd(DateInterval.Month, 2, dtmDeduction)
                        intDueDay = DatePart(DateInterval.Day, strDueDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    End If

                    ' The month and day fields are read again now that the due date is fixed.
                    ' intDueMonth takes the real due date's month, replacing the +1 or +2 set
                    ' above.
                    strChallanYear = Year(strDueDate)
                    strDueDateforPayment = strDueDate.ToString("dd/MM/yyyy")
                    intChalMonth = Month(dtmChallanDate)
                    intChalDay = DatePart(DateInterval.Day, dtmChallanDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    intPayMonth = Month(dtmPayment)
                    intDeductMonth = Month(dtmDeduction)
                    intDueMonth = Month(strDueDate)
                    'Calculate No. of months from Date of Payment to Date of Deduction:
                    If dtmDeduction > dtmPayment Then
                        ' When payment and deduction fall in the same month and year and deduction
                        ' is later, the count is one month: 3 - 3 + 1 = 1.
                        If intDeductMonth = intPayMonth And strDeductionYear = strPayMonth Then
                            If Val(strDeductionYear) > Val(strPayMonth) Then
                                int1PercIntPayDedMon1 = intDeductMonth + 12 * (Val(strDeductionYear) - Val(strPayMonth)) - intPayMonth + 1
                            Else
                                If dtmDeduction = dtmPayment Then
                                    int1PercIntPayDedMon1 = 0
                                Else
                                    int1PercIntPayDedMon1 = intDeductMonth - intPayMonth + 1
                                End If
                            End If
                        Else
                            If intDeductDay > intPayDay Then
                                If Val(strDeductionYear) > Val(strPayMonth) Then
                                    int1PercIntPayDedMon1 = intDeductMonth + 12 * (Val(strDeductionYear) - Val(strPayMonth)) - intPayMonth + 1
                                Else
                                    If dtmDeduction = dtmPayment Then
                                        int1PercIntPayDedMon1 = 0
                                    Else
                                        int1PercIntPayDedMon1 = intDeductMonth - intPayMonth + 1
                                    End If
                                End If
                            Else
                                If Val(strDeductionYear) > Val(strPayMonth) Then
                                    int1PercIntPayDedMon1 = intDeductMonth + 12 * (Val(strDeductionYear) - Val(strPayMonth)) - intPayMonth + 1
                                Else
                                    If dtmDeduction = dtmPayment Then
                                        int1PercIntPayDedMon1 = 0
                                    Else
                                        int1PercIntPayDedMon1 = intDeductMonth - intPayMonth + 1
                                    End If
                                End If
                            End If
                        End If
                        ' The rate drops from 1% to 0.75% inside the FY 2019-2020 window: due
                        ' month April and a challan from 20/03/2020 to 30/06/2020. For 3 months on
                        ' 12,300 that is 369 normally and 276.75 in the window.
                        If int1PercIntPayDedMon1 > 0 Then
                            int1PerctIntMon = int1PercIntPayDedMon1
                            If strFY = "2019-2020" And intDueMonth = 4 And dtmChallanDate >= "20/03/2020" And dtmChallanDate <= "30/06/2020" Then
                                dblInterest = dblInterest + (int1PercIntPayDedMon1 * dblTDSAmt * 0.0075)
                                dbl1PerctInterest = int1PercIntPayDedMon1 * dblTDSAmt * 0.0075
                            Else
                                dblInterest = dblInterest + (int1PercIntPayDedMon1 * dblTDSAmt * 0.01)
                                dbl1PerctInterest = int1PercIntPayDedMon1 * dblTDSAmt * 0.01
                            End If
                        End If
                    End If
                    'Calculate No. of months from Date of Deduction to Date of Deposit i.e. challan date:
                    If dtmChallanDate > strDueDate Then
                        ' Deductions after 30 June 2010 are counted wholly from deduction month to
                        ' challan month. Earlier ones go to the split below: months up to June
                        ' 2010 at 1%, later months at 1.5%.
                        If dtmDeduction > dtFlowFrom2PerctIntDate Then
                            If intChalMonth = intDeductMonth And strChalDateYear = strDeductionYear Then
                                If Val(strChalDateYear) > Val(strDeductionYear) Then
                                    If strDeductionDate = "31/03/" & Microsoft.VisualBasic.Right(strFY, 4) Or (blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True And strDeductionDate = DateTime.DaysInMonth(dtmDeduction.Year, dtmDeduction.Month).ToString & "/" & dtmDeduction.ToString("MM/yyyy")) Then
                                        int1PercentIntDedChalMon = intChalMonth + 12 * (Val(strChalDateYear) - Val(strDeductionYear)) - intDeductMonth
                                    Else
                                        int1PercentIntDedChalMon = intChalMonth + 12 * (Val(strChalDateYear) - Val(strDeductionYear)) - intDeductMonth + 1
                                    End If
                                Else
                                    ' The deduction month is left out when the deduction text is
                                    ' 31 March of the FY's end year. It is also left out when
                                    ' blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth is set
                                    ' and the text is its month's last day, built as DaysInMonth
                                    ' plus "/MM/yyyy", e.g. "30/04/2021". Since the raw text is
                                    ' compared, only zero-padded dd/MM/yyyy input matches.
                                    If strDeductionDate = "31/03/" & Microsoft.VisualBasic.Right(strFY, 4) Or (blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True And strDeductionDate = DateTime.DaysInMonth(dtmDeduction.Year, dtmDeduction.Month).ToString & "/" & dtmDeduction.ToString("MM/yyyy")) Then
                                        int1PercentIntDedChalMon = intChalMonth - intDeductMonth
                                    Else
                                        int1PercentIntDedChalMon = intChalMonth - intDeductMonth + 1
                                    End If
                                End If
                                ' When the due date falls between 20/03/2020 and 29/06/2020, a
                                ' second count runs from the due month to the challan month. A due
                                ' day of 30 leaves out the due month. Due 30/04/2020 with challan
                                ' 15/06/2020 gives 6 - 4 = 2; any other due day gives 6 - 4 + 1 =
                                ' 3.
                                If strDueDate >= "20/03/2020" And strDueDate <= "29/06/2020" Then
                                    If intDueDay = 30 Then
                                        intIntDepBalDedMonFromChalDate = intChalMonth - intDueMonth
                                    Else
                                        intIntDepBalDedMonFromChalDate = intChalMonth - intDueMonth + 1
                                    End If
                                End If
                            Else
                                If dtmChallanDate > strDueDate Then
                                    ' Both sides of the day comparison use the same formulas, so
                                    ' the challan and deduction days do not change the count here.
                                    If intChalDay > intDeductDay Then
                                        ' Across years, each year adds twelve months. Deduction
                                        ' 15/03/2021 with challan 10/06/2022 gives 6 + 12 * 1 - 3
                                        ' + 1 = 16 months, or 15 when the deduction month is left
                                        ' out.
                                        If Val(strChalDateYear) > Val(strDeductionYear) Then
                                            If strDeductionDate = "31/03/" & Microsoft.VisualBasic.Right(strFY, 4) Or (blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True And strDeductionDate = DateTime.DaysInMonth(dtmDeduction.Year, dtmDeduction.Month).ToString & "/" & dtmDeduction.ToString("MM/yyyy")) Then
                                                int1PercentIntDedChalMon = intChalMonth + 12 * (Val(strChalDateYear) - Val(strDeductionYear)) - intDeductMonth
                                            Else
                                                int1PercentIntDedChalMon = intChalMonth + 12 * (Val(strChalDateYear) - Val(strDeductionYear)) - intDeductMonth + 1
                                            End If
                                        Else
                                            ' Within one year, deduction 31/03/2021 in FY
                                            ' 2020-2021 with challan 10/05/2021 gives 5 - 3 = 2
                                            ' months. Deduction 15/03/2021 with the same challan
                                            ' gives 5 - 3 + 1 = 3.
                                            If strDeductionDate = "31/03/" & Microsoft.VisualBasic.Right(strFY, 4) Or (blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True And strDeductionDate = DateTime.DaysInMonth(dtmDeduction.Year, dtmDeduction.Month).ToString & "/" & dtmDeduction.ToString("MM/yyyy")) Then
                                                int1PercentIntDedChalMon = intChalMonth - intDeductMonth
                                            Else
                                                int1PercentIntDedChalMon = intChalMonth - intDeductMonth + 1
                                            End If
                                            If strDueDate >= "20/03/2020" And strDueDate <= "29/06/2020" Then
                                                If intDueDay = 30 Then
                                                    intIntDepBalDedMonFromChalDate = intChalMonth - intDueMonth
                                                Else
                                                    intIntDepBalDedMonFromChalDate = intChalMonth - intDueMonth + 1
                                                End If
                                            End If
                                        End If
                                    Else
                                        If Val(strChalDateYear) > Val(strDeductionYear) Then
                                            If strDeductionDate = "31/03/" & Microsoft.VisualBasic.Right(strFY, 4) Or (blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True And strDeductionDate = DateTime.DaysInMonth(dtmDeduction.Year, dtmDeduction.Month).ToString & "/" & dtmDeduction.ToString("MM/yyyy")) Then
                                                int1PercentIntDedChalMon = intChalMonth + 12 * (Val(strChalDateYear) - Val(strDeductionYear)) - intDeductMonth
                                            Else
                                                int1PercentIntDedChalMon = intChalMonth + 12 * (Val(strChalDateYear) - Val(strDeductionYear)) - intDeductMonth + 1
                                            End If
                                        Else
                                            If strDeductionDate = "31/03/" & Microsoft.VisualBasic.Right(strFY, 4) Or (blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True And strDeductionDate = DateTime.DaysInMonth(dtmDeduction.Year, dtmDeduction.Month).ToString & "/" & dtmDeduction.ToString("MM/yyyy")) Then
                                                int1PercentIntDedChalMon = intChalMonth - intDeductMonth
                                            Else
                                                int1PercentIntDedChalMon = intChalMonth - intDeductMonth + 1
                                            End If
                                            If strDueDate >= "20/03/2020" And strDueDate <= "29/06/2020" Then
                                                If intDueDay = 30 Then
                                                    intIntDepBalDedMonFromChalDate = intChalMonth - intDueMonth
                                                Else
                                                    intIntDepBalDedMonFromChalDate = intChalMonth - intDueMonth + 1
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' Inside the FY 2019-2020 window, TCS and TDS alike pay 0.75%. That
                            ' rate applies to the due-month count when it is positive, otherwise
                            ' to the deduction-month count. Outside the window, TCS pays 1% before
                            ' FY 2025-2026 and 1.5% from then, and TDS pays 1.5%. The month count
                            ' and part amount are assigned here, not added, because nothing has
                            ' been put in them earlier in this path.
                            If int1PercentIntDedChalMon > 0 Then
                                If strFY = "2019-2020" And intDueMonth = 4 And dtmChallanDate >= "20/03/2020" And dtmChallanDate <= "30/06/2020" Then
                                    If intIntDepBalDedMonFromChalDate > 0 Then
                                        If blnTCS = True Then
                                            int1andHalfPerctIntMon = intIntDepBalDedMonFromChalDate
                                            dblInterest = dblInterest + (intIntDepBalDedMonFromChalDate * dblTDSAmt * 0.0075)
                                            dbl1andHalfInterest = intIntDepBalDedMonFromChalDate * dblTDSAmt * 0.0075
                                        Else
                                            int1andHalfPerctIntMon = intIntDepBalDedMonFromChalDate
                                            dblInterest = dblInterest + (intIntDepBalDedMonFromChalDate * dblTDSAmt * 0.0075)
                                            dbl1andHalfInterest = intIntDepBalDedMonFromChalDate * dblTDSAmt * 0.0075
                                        End If
                                    Else
                                        If blnTCS = True Then
                                            int1andHalfPerctIntMon = int1PercentIntDedChalMon
                                            dblInterest = dblInterest + (int1PercentIntDedChalMon * dblTDSAmt * 0.0075)
                                            dbl1andHalfInterest = int1PercentIntDedChalMon * dblTDSAmt * 0.0075
                                        Else
                                            int1andHalfPerctIntMon = int1PercentIntDedChalMon
                                            dblInterest = dblInterest + (int1PercentIntDedChalMon * dblTDSAmt * 0.0075)
                                            dbl1andHalfInterest = int1PercentIntDedChalMon * dblTDSAmt * 0.0075
                                        End If
                                    End If
                                Else
                                    If blnTCS = True Then
                                        If strFY < "2025-2026" Then
                                            int1andHalfPerctIntMon = int1PercentIntDedChalMon
                                            dblInterest = dblInterest + (int1PercentIntDedChalMon * dblTDSAmt * 0.01)
                                            dbl1andHalfInterest = int1PercentIntDedChalMon * dblTDSAmt * 0.01
                                        Else
                                            int1andHalfPerctIntMon = int1PercentIntDedChalMon
                                            dblInterest = dblInterest + (int1PercentIntDedChalMon * dblTDSAmt * 0.015)
                                            dbl1andHalfInterest = int1PercentIntDedChalMon * dblTDSAmt * 0.015
                                        End If
                                    Else
                                        int1andHalfPerctIntMon = int1PercentIntDedChalMon
                                        dblInterest = dblInterest + (int1PercentIntDedChalMon * dblTDSAmt * 0.015)
                                        dbl1andHalfInterest = int1PercentIntDedChalMon * dblTDSAmt * 0.015
                                    End If
                                End If
                            End If
                        Else
                            ' For deductions on or before 30 June 2010, months run from the
                            ' deduction month through June, both counted. Deduction 15/04/2010
                            ' gives 6 - 4 + 1 = 3; deduction 10/11/2009 gives 6 + 12 * 1 - 11 + 1
                            ' = 8. The day comparison leads to the same formula either way.
                            If intFromYear = intDeductMonth Then
                                If Val(yrFlowFrom2PerctIntDate) > Val(strDeductionYear) Then
                                    intIntDepBalDedMonFromDeduct = intFromYear + 12 * (Val(yrFlowFrom2PerctIntDate) - Val(strDeductionYear)) - intDeductMonth + 1
                                Else
                                    intIntDepBalDedMonFromDeduct = intFromYear - intDeductMonth + 1
                                End If
                            Else
                                If intFlowDay > intDeductDay Then
                                    If Val(yrFlowFrom2PerctIntDate) > Val(strDeductionYear) Then
                                        intIntDepBalDedMonFromDeduct = intFromYear + 12 * (Val(yrFlowFrom2PerctIntDate) - Val(strDeductionYear)) - intDeductMonth + 1
                                    Else
                                        intIntDepBalDedMonFromDeduct = intFromYear - intDeductMonth + 1
                                    End If
                                Else
                                    If Val(yrFlowFrom2PerctIntDate) > Val(strDeductionYear) Then
                                        intIntDepBalDedMonFromDeduct = intFromYear + 12 * (Val(yrFlowFrom2PerctIntDate) - Val(strDeductionYear)) - intDeductMonth + 1
                                    Else
                                        intIntDepBalDedMonFromDeduct = intFromYear - intDeductMonth + 1
                                    End If
                                End If
                            End If

                            If intIntDepBalDedMonFromDeduct > 0 Then
                                ' The month count, dblInterest and dbl1PerctInterest add to the
                                ' payment-to-deduction part.
                                int1PerctIntMon = int1PerctIntMon + intIntDepBalDedMonFromDeduct
                                dblInterest = dblInterest + (intIntDepBalDedMonFromDeduct * dblTDSAmt * 0.01)
                                dbl1PerctInterest = dbl1PerctInterest + (intIntDepBalDedMonFromDeduct * dblTDSAmt * 0.01)
                            End If

                            ' This counts months after the cutoff up to the challan month at 1.5%.
                            ' For example, a challan in month 9 of the cutoff year gives 9 - 6
                            ' = 3. A challan in the cutoff month itself gives a negative count,
                            ' and nothing is charged.
                            If intFromYear = intChalMonth And strChalDateYear = yrFlowFrom2PerctIntDate Then
                                If Val(strChalDateYear) > Val(yrFlowFrom2PerctIntDate) Then
                                    int1andHalfPercentIntDedChal = intChalMonth + 12 * (Val(strChalDateYear) - Val(yrFlowFrom2PerctIntDate)) - intFromYear - 1
                                Else
                                    int1andHalfPercentIntDedChal = intChalMonth - intFromYear - 1
                                End If
                            Else
                                If intChalDay > intFlowDay Then
                                    If Val(strChalDateYear) > Val(yrFlowFrom2PerctIntDate) Then
                                        ' A challan in a later year adds twelve months per year. A
                                        ' challan on 10/02/2011 gives 2 + 12 * 1 - 6 = 8 months at
                                        ' 1.5%.
                                        int1andHalfPercentIntDedChal = intChalMonth + 12 * (Val(strChalDateYear) - Val(yrFlowFrom2PerctIntDate)) - intFromYear
                                    Else
                                        int1andHalfPercentIntDedChal = intChalMonth - intFromYear
                                    End If
                                Else
                                    If Val(strChalDateYear) > Val(yrFlowFrom2PerctIntDate) Then
                                        int1andHalfPercentIntDedChal = intChalMonth + 12 * (Val(strChalDateYear) - Val(yrFlowFrom2PerctIntDate)) - intFromYear
                                    Else
                                        int1andHalfPercentIntDedChal = intChalMonth - intFromYear
                                    End If
                                End If
                            End If
                            ' The month count is added to, but the amount is assigned, so
                            ' dbl1andHalfInterest holds only this 1.5% part. This path makes no
                            ' TCS distinction. For example, 8 months on 12,300 give 1,476.
                            If int1andHalfPercentIntDedChal > 0 Then
                                int1andHalfPerctIntMon = int1andHalfPerctIntMon + int1andHalfPercentIntDedChal
                                dblInterest = dblInterest + (int1andHalfPercentIntDedChal * dblTDSAmt * 0.015)
                                dbl1andHalfInterest = int1andHalfPercentIntDedChal * dblTDSAmt * 0.015
                            End If
                        End If
                    End If
                Else
                    ' This branch handles deductions outside the March test above, with due dates
                    ' taken from the following month. The total is reset here, and from now on
                    ' month counts and part amounts are added to rather than assigned.
                    dblInterest = 0
                    'Due date of the period from which interest liability arises.
                    intDueMonth = Month(dtmDeduction) + 1
                    intChalMonth = Month(dtmChallanDate)
                    ' For 26QB the due date is month end plus thirty days for payments from 1 June
                    ' 2016, and plus seven before that, as in the March case.
                    If strForm = "26QB" Then
                        Dim dtmlastDate1 As New Date(dtmDeduction.Year, dtmDeduction.Month, 1)
                        Dim dtmlastDate As Date = dtmlastDate1.AddMonths(1)
                        Dim dtmlastDat As Date = dtmlastDate.AddDays(-1)
                        If dtmPayment >= "01/06/2016" Then
                            strDueDate = dtmlastDat.AddDays(30)
                        Else
                            strDueDate = dtmlastDat.AddDays(7)
                        End If
                    Else

                        ' Fixed exceptions replace the usual 7th of the next month. Tamil Nadu
                        ' deductions in November of FY 2015-2016 fall due on the 20th. October
                        ' deductions of FY 2017-2018 fall due on the 8th. Non-TCS April deductions
                        ' of FY 2019-2020 in Orissa or Odisha fall due on 20 May. State names must
                        ' match the upper-case text exactly.
                        If strDeductorState = "TAMILNADU" And strFY = "2015-2016" And Month(dtmDeduction) = 11 Then
                            strDueDate = DateValue("20/" & Month(DateAdd(DateInterval.Month, 1, dtmDeduction)) & "/" & Year(DateAdd(DateInterval.Month, 1, dtmDeduction)))
                        Else
                            If strFY = "2017-2018" And Month(dtmDeduction) = 10 Then
                                strDueDate = DateValue("08/" & Month(DateAdd(DateInterval.Month, 1, dtmDeduction)) & "/" & Year(DateAdd(DateInterval.Month, 1, dtmDeduction)))
                            Else
                                If (strDeductorState = "ORISSA" Or strDeductorState = "ODISHA") And strFY = "2019-2020" And Month(dtmDeduction) = 4 And blnTCS = False Then
                                    strDueDate = DateValue("20/05/" & Year(DateAdd(DateInterval.Month, 1, dtmDeduction)))
                                Else
                                    ' The usual due date is the 7th of the month after deduction,
                                    ' built as text. 15/08/2019 gives 07/09/2019, and 20/12/2019
                                    ' gives 07/01/2020 because DateAdd rolls the year.
                                    strDueDate = DateValue("07/" & Month(DateAdd(DateInterval.Month, 1, dtmDeduction)) & "/" & Year(DateAdd(DateInterval.Month, 1, dtmDeduction)))
                                End If
                            End If
                        End If
                    End If

                    'Calculate No. of months from Date of Payment to Date of Deduction:
                    intPayMonth = Month(dtmPayment)
                    ' Month values are refreshed from the final due date before any counting.
                    intDueMonth = Month(strDueDate)
                    strDueDateforPayment = strDueDate.ToString("dd/MM/yyyy")
                    strChallanYear = Year(strDueDate)
                    intDeductMonth = Month(dtmDeduction)
                    intChalDay = DatePart(DateInterval.Day, dtmChallanDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    ' This uses the same inclusive payment-to-deduction count as the March case.
                    ' The same-month test here does not compare years, and the result is added to
                    ' int1PerctIntMon.
                    If dtmDeduction > dtmPayment Then
                        If intDeductMonth = intPayMonth Then
                            If Val(strDeductionYear) > Val(strPayMonth) Then
                                int1PercIntPayDedMon1 = intDeductMonth + 12 * (Val(strDeductionYear) - Val(strPayMonth)) - intPayMonth + 1
                            Else
                                If dtmDeduction = dtmPayment Then
                                    int1PercIntPayDedMon1 = 0
                                Else
                                    int1PercIntPayDedMon1 = intDeductMonth - intPayMonth + 1
                                End If
                            End If
                        Else
                            If intDeductDay > intPayDay Then
                                If Val(strDeductionYear) > Val(strPayMonth) Then
                                    int1PercIntPayDedMon1 = intDeductMonth + 12 * (Val(strDeductionYear) - Val(strPayMonth)) - intPayMonth + 1
                                Else
                                    If dtmDeduction = dtmPayment Then
                                        int1PercIntPayDedMon1 = 0
                                    Else
                                        int1PercIntPayDedMon1 = intDeductMonth - intPayMonth + 1
                                    End If
                                End If
                            Else
                                If Val(strDeductionYear) > Val(strPayMonth) Then
                                    int1PercIntPayDedMon1 = intDeductMonth + 12 * (Val(strDeductionYear) - Val(strPayMonth)) - intPayMonth + 1
                                Else
                                    If dtmDeduction = dtmPayment Then
                                        int1PercIntPayDedMon1 = 0
                                    Else
                                        int1PercIntPayDedMon1 = intDeductMonth - intPayMonth + 1
                                    End If
                                End If
                            End If
                        End If

                        ' The 0.75% window is wider here: FY 2019-2020 with an April due month, or
                        ' FY 2020-2021 with a May or June due month. Either way the challan must
                        ' fall between 20/03/2020 and 30/06/2020. The parentheses group the two
                        ' year tests before the challan limits apply.
                        If int1PercIntPayDedMon1 > 0 Then
                            int1PerctIntMon = int1PerctIntMon + int1PercIntPayDedMon1
                            If (strFY = "2019-2020" And intDueMonth = 4 Or strFY = "2020-2021" And (intDueMonth = 5 Or intDueMonth = 6)) And dtmChallanDate >= "20/03/2020" And dtmChallanDate <= "30/06/2020" Then
                                dblInterest = dblInterest + (int1PercIntPayDedMon1 * dblTDSAmt * 0.0075)
                                dbl1PerctInterest = int1PercIntPayDedMon1 * dblTDSAmt * 0.0075
                            Else
                                dblInterest = dblInterest + (int1PercIntPayDedMon1 * dblTDSAmt * 0.01)
                                dbl1PerctInterest = int1PercIntPayDedMon1 * dblTDSAmt * 0.01
                            End If
                        End If
                    End If

                    'Calculate No. of months from Date of Deduction to Date of Deposit i.e. challan date:
                    If dtmChallanDate > strDueDate Then
                        ' This uses the same deduction-to-challan count as the March case, but
                        ' only the last-day-of-month flag can leave out the deduction month. The
                        ' window count is set next to each formula and follows the same inclusion.
                        ' Due 07/05/2020 with challan 20/06/2020 and the flag off gives 6 - 5 + 1
                        ' = 2.
                        If dtmDeduction > dtFlowFrom2PerctIntDate Then
                            If intChalMonth = intDeductMonth And strChalDateYear = strDeductionYear Then
                                If Val(strChalDateYear) > Val(strDeductionYear) Then
                                    If blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True And strDeductionDate = DateTime.DaysInMonth(dtmDeduction.Year, dtmDeduction.Month).ToString & "/" & dtmDeduction.ToString("MM/yyyy") Then
                                        int1PercentIntDedChalMon = intChalMonth + 12 * (Val(strChalDateYear) - Val(strDeductionYear)) - intDeductMonth
                                    Else
                                        int1PercentIntDedChalMon = intChalMonth + 12 * (Val(strChalDateYear) - Val(strDeductionYear)) - intDeductMonth + 1
                                    End If
                                Else
                                    If blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True And strDeductionDate = DateTime.DaysInMonth(dtmDeduction.Year, dtmDeduction.Month).ToString & "/" & dtmDeduction.ToString("MM/yyyy") Then
                                        int1PercentIntDedChalMon = intChalMonth - intDeductMonth
                                        If strDueDate >= "20/03/2020" And strDueDate <= "29/06/2020" Then
                                            intIntDepBalDedMonFromChalDate = intChalMonth - intDueMonth
                                        End If
                                    Else
                                        int1PercentIntDedChalMon = intChalMonth - intDeductMonth + 1
                                        If strDueDate >= "20/03/2020" And strDueDate <= "29/06/2020" Then
                                            intIntDepBalDedMonFromChalDate = intChalMonth - intDueMonth + 1
                                        End If
                                    End If
                                End If
                            Else
                                If dtmChallanDate > strDueDate Then
                                    ' Both sides of the day comparison use the same formulas here
                                    ' as well.
                                    If intChalDay > intDeductDay Then
                                        If Val(strChalDateYear) > Val(strDeductionYear) Then
                                            If blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True And strDeductionDate = DateTime.DaysInMonth(dtmDeduction.Year, dtmDeduction.Month).ToString & "/" & dtmDeduction.ToString("MM/yyyy") Then
                                                int1PercentIntDedChalMon = intChalMonth + 12 * (Val(strChalDateYear) - Val(strDeductionYear)) - intDeductMonth
                                            Else
                                                int1PercentIntDedChalMon = intChalMonth + 12 * (Val(strChalDateYear) - Val(strDeductionYear)) - intDeductMonth + 1
                                            End If
                                        Else
                                            If blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True And strDeductionDate = DateTime.DaysInMonth(dtmDeduction.Year, dtmDeduction.Month).ToString & "/" & dtmDeduction.ToString("MM/yyyy") Then
                                                int1PercentIntDedChalMon = intChalMonth - intDeductMonth
                                                If strDueDate >= "20/03/2020" And strDueDate <= "29/06/2020" Then
                                                    intIntDepBalDedMonFromChalDate = intChalMonth - intDueMonth
                                                End If
                                            Else
                                                int1PercentIntDedChalMon = intChalMonth - intDeductMonth + 1
                                                If strDueDate >= "20/03/2020" And strDueDate <= "29/06/2020" Then
                                                    intIntDepBalDedMonFromChalDate = intChalMonth - intDueMonth + 1
                                                End If
                                            End If
                                        End If
                                    Else
                                        If Val(strChalDateYear) > Val(strDeductionYear) Then
                                            If blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True And strDeductionDate = DateTime.DaysInMonth(dtmDeduction.Year, dtmDeduction.Month).ToString & "/" & dtmDeduction.ToString("MM/yyyy") Then
                                                int1PercentIntDedChalMon = intChalMonth + 12 * (Val(strChalDateYear) - Val(strDeductionYear)) - intDeductMonth
                                            Else
                                                int1PercentIntDedChalMon = intChalMonth + 12 * (Val(strChalDateYear) - Val(strDeductionYear)) - intDeductMonth + 1
                                            End If
                                        Else
                                            If blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth = True And strDeductionDate = DateTime.DaysInMonth(dtmDeduction.Year, dtmDeduction.Month).ToString & "/" & dtmDeduction.ToString("MM/yyyy") Then
                                                int1PercentIntDedChalMon = intChalMonth - intDeductMonth
                                                If strDueDate >= "20/03/2020" And strDueDate <= "29/06/2020" Then
                                                    intIntDepBalDedMonFromChalDate = intChalMonth - intDueMonth
                                                End If
                                            Else
                                                int1PercentIntDedChalMon = intChalMonth - intDeductMonth + 1
                                                If strDueDate >= "20/03/2020" And strDueDate <= "29/06/2020" Then
                                                    intIntDepBalDedMonFromChalDate = intChalMonth - intDueMonth + 1
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' The rate table matches the March case but uses the wider window.
                            ' Here the deposit months are added to int1andHalfPerctIntMon, while
                            ' dbl1andHalfInterest is assigned just this amount.
                            If int1PercentIntDedChalMon > 0 Then
                                If (strFY = "2019-2020" And intDueMonth = 4 Or strFY = "2020-2021" And (intDueMonth = 5 Or intDueMonth = 6)) And dtmChallanDate >= "20/03/2020" And dtmChallanDate <= "30/06/2020" Then
                                    If intIntDepBalDedMonFromChalDate > 0 Then
                                        If blnTCS = True Then
                                            int1andHalfPerctIntMon = int1andHalfPerctIntMon + intIntDepBalDedMonFromChalDate
                                            dblInterest = dblInterest + (intIntDepBalDedMonFromChalDate * dblTDSAmt * 0.0075)
                                            dbl1andHalfInterest = intIntDepBalDedMonFromChalDate * dblTDSAmt * 0.0075
                                        Else
                                            int1andHalfPerctIntMon = int1andHalfPerctIntMon + intIntDepBalDedMonFromChalDate
                                            dblInterest = dblInterest + (intIntDepBalDedMonFromChalDate * dblTDSAmt * 0.0075)
                                            dbl1andHalfInterest = intIntDepBalDedMonFromChalDate * dblTDSAmt * 0.0075
                                        End If
                                    Else
                                        If blnTCS = True Then
                                            int1andHalfPerctIntMon = int1andHalfPerctIntMon + int1PercentIntDedChalMon
                                            dblInterest = dblInterest + (int1PercentIntDedChalMon * dblTDSAmt * 0.0075)
                                            dbl1andHalfInterest = int1PercentIntDedChalMon * dblTDSAmt * 0.0075
                                        Else
                                            int1andHalfPerctIntMon = int1andHalfPerctIntMon + int1PercentIntDedChalMon
                                            dblInterest = dblInterest + (int1PercentIntDedChalMon * dblTDSAmt * 0.0075)
                                            dbl1andHalfInterest = int1PercentIntDedChalMon * dblTDSAmt * 0.0075
                                        End If
                                    End If
                                Else
                                    If blnTCS = True Then
                                        If strFY < "2025-2026" Then
                                            int1andHalfPerctIntMon = int1andHalfPerctIntMon + int1PercentIntDedChalMon
                                            dblInterest = dblInterest + (int1PercentIntDedChalMon * dblTDSAmt * 0.01)
                                            dbl1andHalfInterest = int1PercentIntDedChalMon * dblTDSAmt * 0.01
                                        Else
                                            int1andHalfPerctIntMon = int1andHalfPerctIntMon + int1PercentIntDedChalMon
                                            dblInterest = dblInterest + (int1PercentIntDedChalMon * dblTDSAmt * 0.015)
                                            dbl1andHalfInterest = int1PercentIntDedChalMon * dblTDSAmt * 0.015
                                        End If
                                    Else
                                        int1andHalfPerctIntMon = int1andHalfPerctIntMon + int1PercentIntDedChalMon
                                        dblInterest = dblInterest + (int1PercentIntDedChalMon * dblTDSAmt * 0.015)
                                        dbl1andHalfInterest = int1PercentIntDedChalMon * dblTDSAmt * 0.015
                                    End If
                                End If
                            End If
                        Else
                            ' For pre-cutoff deductions, months run from the deduction through
                            ' June 2010 at 1%. Deduction 20/05/2010 gives 6 - 5 + 1 = 2, added to
                            ' the first part.
                            If intFromYear = intDeductMonth And yrFlowFrom2PerctIntDate = strDeductionYear Then
                                If Val(yrFlowFrom2PerctIntDate) > Val(strDeductionYear) Then
                                    intIntDepBalDedMonFromDeduct = intFromYear + 12 * (Val(yrFlowFrom2PerctIntDate) - Val(strDeductionYear)) - intDeductMonth + 1
                                Else
                                    intIntDepBalDedMonFromDeduct = intFromYear - intDeductMonth + 1
                                End If
                            Else
                                If intFlowDay > intDeductDay Then
                                    If Val(yrFlowFrom2PerctIntDate) > Val(strDeductionYear) Then
                                        intIntDepBalDedMonFromDeduct = intFromYear + 12 * (Val(yrFlowFrom2PerctIntDate) - Val(strDeductionYear)) - intDeductMonth + 1
                                    Else
                                        intIntDepBalDedMonFromDeduct = intFromYear - intDeductMonth + 1
                                    End If
                                Else
                                    If Val(yrFlowFrom2PerctIntDate) > Val(strDeductionYear) Then
                                        intIntDepBalDedMonFromDeduct = intFromYear + 12 * (Val(yrFlowFrom2PerctIntDate) - Val(strDeductionYear)) - intDeductMonth + 1
                                    Else
                                        intIntDepBalDedMonFromDeduct = intFromYear - intDeductMonth + 1
                                    End If
                                End If
                            End If

                            If intIntDepBalDedMonFromDeduct > 0 Then
                                dblInterest = dblInterest + (intIntDepBalDedMonFromDeduct * dblTDSAmt * 0.01)
                                int1PerctIntMon = int1PerctIntMon + intIntDepBalDedMonFromDeduct
                                dbl1PerctInterest = dbl1PerctInterest + (intIntDepBalDedMonFromDeduct * dblTDSAmt * 0.01)
                            End If

                            ' The 1.5% months start at July 2010 (intFromYear + 1 = 7) and run to
                            ' the challan month. A challan on 10/07/2010 gives 7 - 7 + 1 = 1. One
                            ' on 10/09/2010 reaches the last branch and gives 9 - 7 + 1 = 3. One
                            ' on 10/02/2011 reaches the earlier-month branch and gives 2 + 12 * 1
                            ' - 7 = 7.
                            If intFromYear + 1 = intChalMonth And strChalDateYear = yrFlowFrom2PerctIntDate Then
                                If Val(strChalDateYear) > Val(yrFlowFrom2PerctIntDate) Then
                                    int1andHalfPercentIntDedChal = intChalMonth + 12 * (Val(strChalDateYear) - Val(yrFlowFrom2PerctIntDate)) - (intFromYear + 1) + 1
                                Else
                                    int1andHalfPercentIntDedChal = intChalMonth - (intFromYear + 1) + 1
                                End If
                            Else
                                If intChalMonth < intFromYear + 1 Then
                                    If intChalDay > 1 Then
                                        If Val(strChalDateYear) > Val(yrFlowFrom2PerctIntDate) Then
                                            int1andHalfPercentIntDedChal = intChalMonth + 12 * (Val(strChalDateYear) - Val(yrFlowFrom2PerctIntDate)) - (intFromYear + 1)
                                        Else
                                            int1andHalfPercentIntDedChal = intChalMonth - (intFromYear + 1)
                                        End If
                                    Else
                                        If Val(strChalDateYear) > Val(yrFlowFrom2PerctIntDate) Then
                                            int1andHalfPercentIntDedChal = intChalMonth + 12 * (Val(strChalDateYear) - Val(yrFlowFrom2PerctIntDate)) - (intFromYear + 1)
                                        Else
                                            int1andHalfPercentIntDedChal = intChalMonth - intFromYear + 1
                                        End If
                                    End If
                                Else
                                    If intChalDay > 1 Then
                                        If Val(strChalDateYear) > Val(yrFlowFrom2PerctIntDate) Then
                                            int1andHalfPercentIntDedChal = intChalMonth + 12 * (Val(strChalDateYear) - Val(yrFlowFrom2PerctIntDate)) - (intFromYear + 1) + 1
                                        Else
                                            int1andHalfPercentIntDedChal = intChalMonth + 12 * (Val(strChalDateYear) - Val(yrFlowFrom2PerctIntDate)) - (intFromYear + 1) + 1
                                        End If
                                    Else
                                        If Val(strChalDateYear) > Val(yrFlowFrom2PerctIntDate) Then
                                            int1andHalfPercentIntDedChal = intChalMonth + 12 * (Val(strChalDateYear) - Val(yrFlowFrom2PerctIntDate)) - (intFromYear + 1)
                                        Else
                                            int1andHalfPercentIntDedChal = intChalMonth - (intFromYear + 1)
                                        End If
                                    End If
                                End If
                            End If
                            ' TDS pays 1.5% on these months. TCS pays 1% before FY 2025-2026 and
                            ' 1.5% from then. The months add to int1andHalfPerctIntMon, while
                            ' dbl1andHalfInterest holds only this amount.
                            If int1andHalfPercentIntDedChal > 0 Then
                                If blnTCS = True Then
                                    If strFY < "2025-2026" Then
                                        dblInterest = dblInterest + (int1andHalfPercentIntDedChal * dblTDSAmt * 0.01)
                                        int1andHalfPerctIntMon = int1andHalfPerctIntMon + int1andHalfPercentIntDedChal
                                        dbl1andHalfInterest = int1andHalfPercentIntDedChal * dblTDSAmt * 0.01
                                    Else
                                        dblInterest = dblInterest + (int1andHalfPercentIntDedChal * dblTDSAmt * 0.015)
                                        int1andHalfPerctIntMon = int1andHalfPerctIntMon + int1andHalfPercentIntDedChal
                                        dbl1andHalfInterest = int1andHalfPercentIntDedChal * dblTDSAmt * 0.015
                                    End If
                                Else
                                    dblInterest = dblInterest + (int1andHalfPercentIntDedChal * dblTDSAmt * 0.015)
                                    int1andHalfPerctIntMon = int1andHalfPerctIntMon + int1andHalfPercentIntDedChal
                                    dbl1andHalfInterest = int1andHalfPercentIntDedChal * dblTDSAmt * 0.015
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                ' No due date was computed on this path, so the reported text is the Date default.
                strDueDateforPayment = strDueDate.ToString("dd/MM/yyyy")
                dblInterest = 0
                Exit Sub
            End If
            ' Only the total is rounded, to two decimals, with midpoints going to the even digit:
            ' a total of 10.125 becomes 10.12. The two part amounts stay unrounded.
            dblInterest = Round(dblInterest, 2)
        Else
            ' Challans up to 1 July 2010, or with no valid date, get a single month count at 1%.
            ' It covers deduction to challan and is stored as the first part.
            If IsDate(strPaymentDate) = True Then
                dtmPayment = strPaymentDate
                ' This is the same March test as above. 26QB again uses month end plus thirty or
                ' seven days. FY 2010-2011-onward March deductions fall due on 30 April of the
                ' FY's end year. Older 31 March book entries fall due two months after deduction.
                If strDeductionDate = "31/03/" & Microsoft.VisualBasic.Right(strFY, 4) And strBookEntry = "Y" And strFY <= "2009-2010" Or intDeductMonth = 3 And strFY >= "2010-2011" Then
                    If strForm = "26QB" Then
                        Dim dtmlastDate1 As New Date(dtmDeduction.Year, dtmDeduction.Month, 1)
                        Dim dtmlastDate As Date = dtmlastDate1.AddMonths(1)
                        Dim dtmlastDat As Date = dtmlastDate.AddDays(-1)
                        If dtmPayment >= "01/06/2016" Then
                            strDueDate = dtmlastDat.AddDays(30)
                        Else
                            strDueDate = dtmlastDat.AddDays(7)
                        End If
                    Else
                        If strFY >= "2010-2011" And intDeductMonth = 3 Then
                            intDueMonth = Month(dtmDeduction) + 1
                            strDueDate = DateValue("30/04/" & Microsoft.VisualBasic.Right(strFY, 4))
                        Else
                            intDueMonth = Month(dtmDeduction) + 2
                            strDueDate = DateAdd(DateInterval.Month, 2, dtmDeduction)
                        End If
                    End If
                    strDueDateforPayment = strDueDate.ToString("dd/MM/yyyy")
                    strChallanYear = Year(strDueDate)
                    intChalMonth = Month(dtmChallanDate)
                    ' In the March case the deduction month is not counted. Deduction 31/03/2010
                    ' with challan 15/06/2010, after the 31/05/2010 due date, gives 6 - 3 = 3
                    ' months.
                    If dtmChallanDate > strDueDate Then
                        If Val(strChalDateYear) > Val(strDeductionYear) Then
                            intIntDepBalDedMonFromChalDate = intChalMonth + 12 * (Val(strChalDateYear) - Val(strDeductionYear)) - intDeductMonth
                        Else
                            intIntDepBalDedMonFromChalDate = intChalMonth - intDeductMonth
                        End If
                    Else
                        intIntDepBalDedMonFromChalDate = 0
                    End If
                Else
                    'Due date of the period from which interest liability arises.
                    intDueMonth = Month(dtmPayment) + 1
                    intChalMonth = Month(dtmChallanDate)

                    ' Other deductions fall due on the 7th of the next month. For 26QB the due
                    ' date is month end plus thirty days, with no payment-date test in this
                    ' branch.
                    If strForm = "26QB" Then
                        Dim dtmlastDate1 As New Date(dtmDeduction.Year, dtmDeduction.Month, 1)
                        Dim dtmlastDate As Date = dtmlastDate1.AddMonths(1)
                        Dim dtmlastDat As Date = dtmlastDate.AddDays(-1)
                        strDueDate = dtmlastDat.AddDays(30)
                    Else
                        strDueDate = DateValue("07/" & Month(DateAdd(DateInterval.Month, 1, dtmDeduction)) & "/" & Year(DateAdd(DateInterval.Month, 1, dtmDeduction)))
                    End If

                    strChallanYear = Year(strDueDate)
                    strDueDateforPayment = strDueDate.ToString("dd/MM/yyyy")
                    intChalDay = DatePart(DateInterval.Day, dtmChallanDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    If dtmChallanDate > strDueDate Then
                        ' The deduction month counts only when the challan day is later in its
                        ' month than the deduction day. Deduction 10/04/2009 with challan
                        ' 20/06/2009 gives 6 - 4 + 1 = 3; with challan 05/06/2009 it gives 6 - 4 =
                        ' 2.
                        If intChalDay > intDeductDay Then
                            If Val(strChalDateYear) > Val(strDeductionYear) Then
                                intIntDepBalDedMonFromChalDate = intChalMonth + 12 * (Val(strChalDateYear) - Val(strDeductionYear)) - intDeductMonth + 1
                            Else
                                intIntDepBalDedMonFromChalDate = intChalMonth - intDeductMonth + 1
                            End If
                        Else
                            If Val(strChalDateYear) > Val(strDeductionYear) Then
                                intIntDepBalDedMonFromChalDate = intChalMonth + 12 * (Val(strChalDateYear) - Val(strDeductionYear)) - intDeductMonth
                            Else
                                intIntDepBalDedMonFromChalDate = intChalMonth - intDeductMonth
                            End If
                        End If
                    Else
                        intIntDepBalDedMonFromChalDate = 0
                    End If
                End If
            Else
                ' This is the same early exit as the other branch when the payment date is not
                ' valid.
                strDueDateforPayment = strDueDate.ToString("dd/MM/yyyy")
                dblInterest = 0
                Exit Sub
            End If

            ' The first-part amount and the total are set to the same rounded value; 2 months on
            ' 12,300 give 246.00. int1andHalfPerctIntMon and dbl1andHalfInterest stay zero in this
            ' branch.
            If intIntDepBalDedMonFromChalDate > 0 Then
                int1PerctIntMon = int1PerctIntMon + intIntDepBalDedMonFromChalDate
                dbl1PerctInterest = Round(dblTDSAmt * 0.01 * intIntDepBalDedMonFromChalDate, 2)
                dblInterest = Round(dblTDSAmt * 0.01 * intIntDepBalDedMonFromChalDate, 2)
            Else
                dblInterest = 0
            End If
        End If
    End Sub

End Module
