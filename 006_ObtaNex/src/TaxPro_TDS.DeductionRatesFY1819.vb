' Picks the percentage rate for one payment and returns it through ByRef parameters, with a
' surcharge fraction and two flags set by the slab tables that fold surcharge and cess into the
' rate. Control passes three stages in order. A PAN and reason gate can end the call at 20. A
' Select over the section code holds each rate table. For Form 27Q from 2024-2025, an override
' keyed on the nature-of-payment text replaces whatever any section produced. No module field is
' read or written, and apart from Visual Basic runtime functions the only call made is CheckPan.
Imports MK
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Excel
Imports System.ComponentModel
Imports RestSharp
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports System.Web


Partial Module GalreRen_TDS

    ''' <summary>
    ''' Sets dblRate for one payment from the section code strSec, then the form, payee status,
    ''' residency, PAN holder type, amount slab, financial year and payment date. Results come back
    ''' only through the ByRef parameters. dblRate is in percent, while dblSCRate is a fraction:
    ''' 0.05 goes with 32.76, which is 30 × 1.05 × 1.04.
    ''' </summary>
    Public Sub GetTDSTCSRateFY1819(ByVal strFY As String, ByVal strSec As String, ByVal strPAN As String, ByVal strReason As String, ByVal strCertNo As String, ByVal dblAmtPay As Double, ByRef dblRate As Double, Optional ByVal strNatureOfRemitance As String = "", Optional ByVal blnTransporter As Boolean = False, Optional ByVal strStatus As String = "", Optional ByVal strResStatus As String = "", Optional ByRef blnEduCess As Boolean = False, Optional ByRef blnSC As Boolean = False, Optional ByRef dblSCRate As Double = 0.0, Optional ByVal strForm As String = "", Optional ByVal strNatureOfPayment As String = "", Optional ByVal strPaymentDate As String = "")
        ' Any runtime error jumps to err_err, which shows a message box and leaves through
        ' lineexit without rethrowing. dblRate and the flags then hold whatever was assigned
        ' before the failing line. That can be the 0 from the reset below or a half-set branch.
        ' Typical triggers are a Nothing strPAN at the first ToUpper, a PAN shorter than four
        ' characters reaching Substring(3, 1), or a date literal the current culture cannot parse.
        On Error GoTo err_err
        ' Declared inside the procedure, so it starts False on every call and stays False for
        ' every caller whose gate branch below did not fire, including every Form 27Q call, since
        ' 27Q skips the gate.
        Dim blnPANDependent As Boolean = False
        ' Only dblRate is reset here. blnEduCess, blnSC and dblSCRate are ByRef and are written
        ' only by the branches that name them. Sections such as 193, 94C, 94K or the 6C codes
        ' return those three exactly as the caller passed them in, so a caller that reuses its
        ' variables across calls has to clear them itself.
        dblRate = 0.0

        'Default rate as per PAN of Deductee is applicable 
        If (strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "") And strForm <> "27Q" Then
            ' For Form 27EQ, the 5 here is only a starting value, because the section Select below
            ' overwrites dblRate for every section it lists. blnPANDependent carries the missing
            ' PAN forward instead. It is read only in the resident Case Else branches of A–N, B–D,
            ' F–H and I, where it gives 5 (10 for I). The Foreign Company and Non-Resident
            ' branches ignore it.
            If strForm = "27EQ" Then
                dblRate = 5.0
                blnPANDependent = True
            Else
                ' 94O and 94Q do not exit here. They continue into the Select, where the CheckPan
                ' result chooses between the lower rate and 5.
                If strSec = "94O" Or strSec = "94Q" Then
                    ' Both 94O and 94Q assign dblRate in every branch of their Cases, so this 5
                    ' never survives to the caller. A placeholder word such as "PANNOTAVBL" is
                    ' passed on unchanged to CheckPan.
                    dblRate = 5.0
                Else
                    ' Every other section on a form other than 27Q or 27EQ stops at 20 without
                    ' entering the Select. No flag, date or year rule is applied, and the 27Q
                    ' override at the end is skipped too.
                    dblRate = 20.0
                    ' Example: section 194 with "PANNOTAVBL" on a form other than 27Q and 27EQ
                    ' returns 20, not the 10 the section table would give, and blnEduCess, blnSC
                    ' and dblSCRate come back exactly as passed.
                    GoTo lineexit
                End If
            End If
        ElseIf strReason = "C" And strForm <> "27Q" Then
            ' Reached only when the PAN is not a placeholder or empty. Reason "C" forces 20 and
            ' skips everything below, except on Form 27Q, which falls through to the section
            ' rates.
            dblRate = 20.0
            ' Example: on any form but 27Q, a payee with a PAN of normal shape, reason "C" and
            ' section 94C gets 20 instead of 1 or 2, and the holder letter is never read.
            GoTo lineexit
        End If

        ' Section codes are matched exactly and case-sensitively. A code not listed leaves dblRate
        ' at 0 and the flags as passed in, or at 5 for a 27EQ placeholder PAN. Several sections
        ' appear under both a long and a short code, such as "194BA" and "9BA", and both have to
        ' change together.
        Select Case strSec
            ' A flat 10 that reads nothing else: no PAN letter, amount, form or date. On 27Q a
            ' placeholder PAN reaches this Case too and still gets 10, and the flags come back as
            ' passed in. The 27Q override further down can still replace this 10.
            Case "193", "194", "94A", "194T", "94T"
                dblRate = 10.0
            ' BA1, BA2 and BA3 are separate codes with their own flat rates of 5, 10 and 30. None
            ' of them shares a Case with the 194BA group below, so changing one leaves the others
            ' untouched.
            Case "BA1"
                dblRate = 5.0
            Case "BA2"
                dblRate = 10.0
            Case "BA3"
                dblRate = 30.0
            ' Four codes share 30. As in every flat Case, a 27EQ placeholder PAN's starting 5 is
            ' overwritten, so such a payee also gets 30 here.
            Case "194BA", "9BA", "194BAP", "4AP"
                dblRate = 30.0
            Case "194NFT", "9FT"
                ' The test is strict, so exactly 30000000 still gets 2.
                If dblAmtPay > 30000000 Then
                    ' Example: 45000000 gives 5 and 1200000 gives 2. The amount is compared as
                    ' passed, with no rounding, so 30000000.5 already takes 5.
                    dblRate = 5.0
                Else
                    ' An amount of 0 or a negative amount also lands here and gets 2; no branch of
                    ' this Case rejects it.
                    dblRate = 2.0
                End If
            Case "94O"
                ' Example: with CheckPan True and strPaymentDate "15/11/2024" under en-IN, IsDate
                ' passes and 15 November 2024 is on or after 1 October 2024, so the rate is 0.1;
                ' "30/09/2024" gives 1.0.
                If CheckPan(strPAN) Then
                    ' IsDate and CDate parse with the current culture. So "01/10/2024" means 1
                    ' October 2024 only under a day-first culture such as en-IN, and under a
                    ' month-first culture it reads as 10 January 2024. strPaymentDate is parsed
                    ' the same way. An empty or unparseable payment date makes IsDate false,
                    ' AndAlso then skips CDate, and the older rate applies.
                    If IsDate(strPaymentDate) AndAlso CDate(strPaymentDate) >= CDate("01/10/2024") Then dblRate = 0.1 Else dblRate = 1.0
                Else
                    ' A False from CheckPan gives 5 whatever the date, so the date rule only
                    ' splits PAN holders that pass the check.
                    dblRate = 5.0
                End If
            Case "94Q"
                If CheckPan(strPAN) = True Then
                    ' 94Q has no date rule. A passing PAN gets 0.1 on any payment date and a
                    ' failing one gets 5; comparing with True is the same test as the bare call in
                    ' 94O.
                    dblRate = 0.1
                Else
                    dblRate = 5.0
                End If
            Case "94B", "4BB"
                ' Only Form 27Q uses the status and amount slabs. Every other form gets a flat 30
                ' and leaves the flags untouched.
                If strForm = "27Q" Then
                    ' strStatus must equal "Foreign Company" exactly. Foreign companies use only
                    ' two surcharge steps, 0.05 above 100000000 and 0.02 above 10000000, and never
                    ' reach the PAN holder-type test.
                    If strStatus = "Foreign Company" Then
                        ' dblRate already includes surcharge and cess: 30 × 1.05 × 1.04 = 32.76,
                        ' 30 × 1.02 × 1.04 = 31.824 and 30 × 1.04 = 31.2. blnEduCess, blnSC and
                        ' dblSCRate are set alongside. Whenever a rate in any table is changed,
                        ' they have to stay consistent with the factors folded into dblRate.
                        If dblAmtPay > 100000000 Then
                            dblRate = 32.76
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.05
                        Else
                            ' Example: 50000000 fails the 100000000 test and passes this one,
                            ' giving 31.824 with dblSCRate 0.02. Exactly 100000000 also lands here
                            ' because the outer test is strict.
                            If dblAmtPay > 10000000 Then
                                dblRate = 31.824
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                ' Every slab branch writes all three flag outputs, including the
                                ' ones it clears, so a value left from an earlier call cannot leak
                                ' through anywhere in 94B on 27Q. Amounts of 0 or below also fall
                                ' into this lowest step.
                                dblRate = 31.2
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0.0
                            End If
                        End If
                    Else
                        ' The fourth PAN character is the holder-type letter. "F" takes the firm
                        ' slabs, which co-operative societies share: 30 × 1.12 × 1.04 = 34.944
                        ' above 10000000, otherwise 31.2. The test is case-sensitive, so a
                        ' lowercase PAN never matches "F", "P", "H" or "C" here or in the other
                        ' sections. Form 27Q skips the placeholder block at the top, so
                        ' "PANINVALID", "PANNOTAVBL" and "PANAPPLIED" arrive with "I", "N" and "A"
                        ' and take the other slabs, as does an empty PAN.
                        If strPAN <> "" AndAlso strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                            ' And and AndAlso bind before Or, so this reads (PAN not empty AndAlso
                            ' fourth letter F) Or co-operative status. A co-operative society with
                            ' an empty PAN therefore still takes the firm slabs: 12000000 gives
                            ' 34.944 with dblSCRate 0.12. The AndAlso guard lets an empty PAN
                            ' reach the Or without Substring raising an error.
                            If dblAmtPay > 10000000 Then
                                dblRate = 34.944
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                ' Firms and co-operative societies have a single surcharge step.
                                ' An amount of 60000000 in "2020-2021" still gets 34.944, not the
                                ' 37% slab, because the year rule exists only in the other branch.
                                dblRate = 31.2
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0.0
                            End If
                        Else
                            ' strFY is compared as text. That orders years correctly only while
                            ' every value keeps the "YYYY-YYYY" form: "2020-2021" >= "2019-2020"
                            ' holds because "2" beats "1" at the third character. Before 2019-2020
                            ' the 37% and 25% surcharge slabs are skipped, so an amount above
                            ' 50000000 drops to the 15% slab at 35.88. The slab rates are 30 ×
                            ' 1.37 × 1.04 = 42.744, 30 × 1.25 × 1.04 = 39, 30 × 1.15 × 1.04 =
                            ' 35.88 and 30 × 1.10 × 1.04 = 34.32.
                            If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                ' Example: 60000000 in "2023-2024" passes both tests and gives
                                ' 42.744 with dblSCRate 0.37. An amount of 25000000 in "2020-2021"
                                ' fails the first amount test and gets 39 with 0.25 on the next
                                ' test.
                                dblRate = 42.744
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.37
                            Else
                                ' In "2018-2019" both this test and the 37% test fail on the year,
                                ' so 25000000 falls through to the 15% slab at 35.88 even though
                                ' it is above 20000000.
                                If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                    dblRate = 39
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.25
                                Else
                                    ' The slabs are tested from the highest threshold down, and
                                    ' each test is a strict greater-than. Reordering them would
                                    ' let a lower slab catch large amounts. An amount of exactly
                                    ' 10000000 stays in the 10% slab, and exactly 5000000 gets no
                                    ' surcharge. The same order and strictness hold in every slab
                                    ' table below.
                                    If dblAmtPay > 10000000 Then
                                        ' This step and the 10% step below carry no year
                                        ' condition, which is why they catch every large amount
                                        ' from the years before 2019-2020.
                                        dblRate = 35.88
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    Else
                                        If dblAmtPay > 5000000 Then
                                            ' Example: 7500000 is not above 10000000 but is above
                                            ' 5000000, giving 34.32 with dblSCRate 0.1.
                                            dblRate = 34.32
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.1
                                        Else
                                            dblRate = 31.2
                                            blnEduCess = True
                                            blnSC = False
                                            dblSCRate = 0.0
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Forms other than 27Q get 30 here without reading strStatus, the PAN letter
                    ' or the amount. blnEduCess, blnSC and dblSCRate keep the caller's values.
                    dblRate = 30
                End If
            ' The holder test reads the fourth PAN character twice, and Or evaluates both
            ' Substring calls. An empty PAN on 27Q therefore raises an error there, which leaves
            ' dblRate at 0. On 27EQ the same error leaves the placeholder 5.
            Case "94C"
                ' P and H holders get 1; every other holder letter gets 2. The 0 for a transporter
                ' depends on CheckPan(strPAN) returning True; blnTransporter alone does not lower
                ' the rate.
                If strPAN.Substring(3, 1) = "P" Or strPAN.Substring(3, 1) = "H" Then
                    If blnTransporter = True Then
                        If CheckPan(strPAN) = True Then
                            ' Example: a PAN with fourth letter P, blnTransporter True and
                            ' CheckPan True gives 0. If CheckPan is False, the rate falls back to
                            ' that holder's usual 1.
                            dblRate = 0.0
                        Else
                            dblRate = 1.0
                        End If
                    Else
                        dblRate = 1.0
                    End If
                Else
                    If blnTransporter = True Then
                        If CheckPan(strPAN) = True Then
                            ' A transporter with a passing PAN gets 0 in either holder branch, so
                            ' the 1 versus 2 split matters only when CheckPan is False or the flag
                            ' is off.
                            dblRate = 0.0
                        Else
                            dblRate = 2.0
                        End If
                    Else
                        dblRate = 2.0
                    End If
                End If
            Case "94D"
                ' Only a "C" holder gets 10. Every other holder letter gets 5, or 2 for a payment
                ' dated on or after 01/10/2025, read day-first.
                If strPAN.Substring(3, 1) = "C" Then
                    ' A C holder gets 10 on any payment date. The 01/10/2025 rule in the other
                    ' branch is never consulted for it, and an empty PAN on 27Q raises the
                    ' Substring error one line above.
                    dblRate = 10.0
                Else
                    dblRate = 5.0
                    ' Example under en-IN: "15/10/2025" parses as 15 October 2025 and gives 2.
                    ' Both "30/09/2025" and an empty date keep 5.
                    If IsDate(strPaymentDate) AndAlso CDate(strPaymentDate) >= CDate("01/10/2025") Then dblRate = 2.0
                End If
            Case "4DA"
                ' No PAN, form or status is read for 4DA. Example under en-IN: a payment dated
                ' "02/10/2024" gives 2, while "30/09/2024" or an empty date leaves 1.
                dblRate = 1
                ' Unlike 94H and 94G, the later payment date raises this rate, from 1 to 2.
                If IsDate(strPaymentDate) AndAlso CDate(strPaymentDate) >= CDate("01/10/2024") Then dblRate = 2
            Case "4EE"
                ' On 27Q, foreign companies, firms and co-operative societies get 0 with all flags
                ' cleared in every amount slab. Other holders use base 10: 10.4 = 10 × 1.04, 11.44
                ' = 10 × 1.10 × 1.04, 14.248 = 10 × 1.37 × 1.04.
                If strForm = "27Q" Then
                    ' All three foreign-company amount branches assign the same 0 with every flag
                    ' False, so the amount has no effect here. The nesting matches the other 27Q
                    ' tables, so a rate change has to be made in each branch separately. Unlike
                    ' 94B, blnEduCess is cleared here, not set.
                    If strStatus = "Foreign Company" Then
                        If dblAmtPay > 100000000 Then
                            dblRate = 0.0
                            blnEduCess = False
                            blnSC = False
                            dblSCRate = 0.0
                        Else
                            If dblAmtPay > 10000000 Then
                                dblRate = 0.0
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            Else
                                dblRate = 0.0
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            End If
                        End If
                    Else
                        ' Or evaluates Substring even for a co-operative society. An empty PAN on
                        ' 27Q therefore raises an error here, and the caller gets dblRate 0 with
                        ' its flags unchanged. 94B, 94E, "Any other income" and the override test
                        ' for an empty PAN first; this table does not.
                        If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                            If dblAmtPay > 10000000 Then
                                ' Firms and co-operative societies also get 0 with every flag
                                ' False, in both amount branches.
                                dblRate = 0.0
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            Else
                                dblRate = 0.0
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            End If
                        Else
                            ' Example: 60000000 in "2021-2022" gives 14.248 with 0.37. The next
                            ' two steps are 13 = 10 × 1.25 × 1.04 and 11.96 = 10 × 1.15 × 1.04.
                            If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                dblRate = 14.248
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.37
                            Else
                                If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                    dblRate = 13
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.25
                                Else
                                    If dblAmtPay > 10000000 Then
                                        dblRate = 11.96
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    Else
                                        If dblAmtPay > 5000000 Then
                                            dblRate = 11.44
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.1
                                        Else
                                            dblRate = 10.4
                                            blnEduCess = True
                                            blnSC = False
                                            dblSCRate = 0
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Outside 27Q, 4EE is a flat 10 for every holder, including the foreign
                    ' companies and firms that get 0 on 27Q, and the flags keep the caller's
                    ' values.
                    dblRate = 10.0
                End If
            ' Base 20 on 27Q: 20.8 = 20 × 1.04. Foreign companies pay 21.84 = 20 × 1.05 × 1.04 at
            ' the top. Firms pay 23.296 = 20 × 1.12 × 1.04 above 10000000. Outside 27Q the flat 20
            ' leaves the flags untouched.
            Case "94F"
                If strForm = "27Q" Then
                    ' Foreign companies use the two-step scale on base 20. The middle step is
                    ' 21.216 = 20 × 1.02 × 1.04, for amounts just above 10000000 up to and
                    ' including 100000000.
                    If strStatus = "Foreign Company" Then
                        If dblAmtPay > 100000000 Then
                            dblRate = 21.84
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.05
                        Else
                            If dblAmtPay > 10000000 Then
                                dblRate = 21.216
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 20.8
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        End If
                    Else
                        ' Example on 27Q: a PAN whose fourth letter is F with 15000000 gives
                        ' 23.296 and 0.12, while 9000000 gives 20.8 with blnSC False. An empty PAN
                        ' raises the Substring error here as in 4EE.
                        If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                            If dblAmtPay > 10000000 Then
                                dblRate = 23.296
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 20.8
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        Else
                            ' The remaining holders use the five-step scale on base 20: 28.496 =
                            ' 20 × 1.37 × 1.04, 26 = 20 × 1.25 × 1.04, 23.92 = 20 × 1.15 × 1.04
                            ' and 22.88 = 20 × 1.10 × 1.04.
                            If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                dblRate = 28.496
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.37
                            Else
                                If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                    dblRate = 26
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.25
                                Else
                                    If dblAmtPay > 10000000 Then
                                        dblRate = 23.92
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    Else
                                        If dblAmtPay > 5000000 Then
                                            dblRate = 22.88
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.1
                                        Else
                                            dblRate = 20.8
                                            blnEduCess = True
                                            blnSC = False
                                            dblSCRate = 0
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Outside 27Q, 94F is a flat 20 with no status, PAN-letter or amount test, and
                    ' the flags keep the caller's values.
                    dblRate = 20.0
                End If
            ' Base 5 on 27Q: 5.2 = 5 × 1.04, 7.124 = 5 × 1.37 × 1.04. Outside 27Q the rate is 5,
            ' or 2 for payments dated on or after 01/10/2024, and the flags are untouched.
            Case "94G"
                If strForm = "27Q" Then
                    If strStatus = "Foreign Company" Then
                        If dblAmtPay > 100000000 Then
                            ' Foreign companies: 5.46 = 5 × 1.05 × 1.04 above 100000000, and 5.304
                            ' = 5 × 1.02 × 1.04 above 10000000 on the next step.
                            dblRate = 5.46
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.05
                        Else
                            If dblAmtPay > 10000000 Then
                                dblRate = 5.304
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 5.2
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        End If
                    Else
                        ' Firms and co-operative societies get 5.824 = 5 × 1.12 × 1.04 above
                        ' 10000000 and 5.2 otherwise. An empty PAN on 27Q raises the Substring
                        ' error here.
                        If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                            If dblAmtPay > 10000000 Then
                                dblRate = 5.824
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 5.2
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        Else
                            ' Example: 60000000 in "2019-2020" itself passes, because the text
                            ' comparison includes equality, and gives 7.124 with 0.37.
                            If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                dblRate = 7.124
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.37
                            Else
                                ' The 25%, 15% and 10% steps give 6.5 = 5 × 1.25 × 1.04, 5.98 = 5
                                ' × 1.15 × 1.04 and 5.72 = 5 × 1.10 × 1.04.
                                If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                    dblRate = 6.5
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.25
                                Else
                                    If dblAmtPay > 10000000 Then
                                        dblRate = 5.98
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    Else
                                        If dblAmtPay > 5000000 Then
                                            dblRate = 5.72
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.1
                                        Else
                                            dblRate = 5.2
                                            blnEduCess = True
                                            blnSC = False
                                            dblSCRate = 0
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' The date rule applies only outside 27Q; on 27Q the slab rate holds whatever
                    ' the payment date. Example under en-IN: "01/10/2024" itself gives 2 because
                    ' the test is >=, and "30/09/2024" gives 5.
                    dblRate = 5.0
                    If IsDate(strPaymentDate) AndAlso CDate(strPaymentDate) >= CDate("01/10/2024") Then dblRate = 2.0
                End If
            ' 94K is a flat 10 with no form split, unlike the neighbouring 94F and 94G.
            Case "94K"
                dblRate = 10.0
            ' 94H reads only the payment date. There is no form or PAN test, so a 27Q payment gets
            ' the same 5 or 2 as any other form, with the flags as passed in.
            Case "94H"
                dblRate = 5.0
                If IsDate(strPaymentDate) AndAlso CDate(strPaymentDate) >= CDate("01/10/2024") Then dblRate = 2.0
            ' 4IA and 4IB are flat rates that read no other input and leave the flags as passed
            ' in.
            Case "4IA"
                dblRate = 2.0
            Case "4IB"
                dblRate = 10.0
            Case "94J"
                ' Reason "B" gives 2; any other reason, including empty, gives 10. Reason "C"
                ' reaches here only on Form 27Q, because the top of the method exits for it
                ' otherwise.
                If strReason = "B" Then
                    dblRate = 2.0
                Else
                    dblRate = 10.0
                End If
            Case "4JA"
                ' 4JA and 4JB set a rate only from 2020-2021. Earlier years leave dblRate at 0, or
                ' at 5 for a 27EQ placeholder PAN.
                If strFY >= "2020-2021" Then
                    ' Example: "2020-2021" and "2024-2025" give 2. "2019-2020" compares below
                    ' "2020-2021" at the third character and sets nothing.
                    dblRate = 2.0
                End If
            Case "4JB"
                ' Same year test as 4JA, with 10 instead of 2.
                If strFY >= "2020-2021" Then
                    dblRate = 10.0
                End If
            Case "94L"
                dblRate = 10.0
            ' Four codes share a flat 2 with no amount threshold, unlike 194NFT above.
            Case "94N", "4NF", "194NC", "4NC"
                dblRate = 2.0
            Case "92D", "2AA"
                ' These 27Q rates use a 1.03 factor instead of 1.04: 10 × 1.03 = 10.3, and above
                ' 10000000 10 × 1.15 × 1.03 = 11.845. No flag is set in any branch of this
                ' section.
                If strForm = "27Q" Then
                    ' Example on 27Q: 15000000 gives 11.845 and 8000000 gives 10.3. An amount of
                    ' exactly 10000000 still gets 10.3 because the test is strict.
                    If dblAmtPay > 10000000 Then
                        dblRate = 11.845
                    Else
                        dblRate = 10.3
                    End If
                Else
                    ' Outside 27Q, 92D and 2AA are a flat 10 whatever the amount.
                    dblRate = 10.0
                End If
            ' Each collection code is listed in a long and a one-letter form. The fixed rate
            ' ignores PAN, status and amount, and it overwrites the 5 set for a 27EQ placeholder
            ' PAN.
            Case "6CP", "P"
                ' The one-letter codes here and the letter groups below (A–N, B–D, F–H, I) share
                ' no letter, so each letter reaches exactly one Case. Select Case takes the first
                ' matching Case, so a code added to a later Case while still listed in an earlier
                ' one would never reach the later one.
                dblRate = 0.5
            Case "6CO", "O"
                dblRate = 5.0
            Case "6CQ", "Q"
                dblRate = 5.0
            Case "6CR", "R"
                ' R gives 0.1, the lowest of the collection codes. Like the others, it leaves the
                ' flags as passed in.
                dblRate = 0.1
            Case "6CT", "T"
                dblRate = 5.0
            ' Base 1: 1.04 = 1 × 1.04, 1.092 = 1 × 1.05 × 1.04, 1.0608 = 1 × 1.02 × 1.04. "Foreign
            ' Company" is tested before residency, so strResStatus is never read for it.
            Case "A", "E", "J", "K", "L", "M", "N"
                ' Only strStatus and strResStatus pick the table here; strForm is not read. A 27Q
                ' caller reaches these slabs too, and the override below can still replace the
                ' result.
                Select Case strStatus
                    Case "Foreign Company"
                        If dblAmtPay > 100000000 Then
                            dblRate = 1.092
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.05
                        Else
                            ' Example: 50000000 for a foreign company gives 1.0608 with 0.02, and
                            ' exactly 100000000 also lands here.
                            If dblAmtPay > 10000000 Then
                                dblRate = 1.0608
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 1.04
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        End If
                    Case Else
                        ' strResStatus must be exactly "Non-Resident" to use the slabs. Any other
                        ' value, including empty, is treated as resident and gets the flat rate
                        ' with all three flags cleared.
                        Select Case strResStatus
                            Case "Non-Resident"
                                ' Non-resident firms and co-operative societies get 1.1648 = 1 ×
                                ' 1.12 × 1.04 above 10000000. On 27EQ with an empty PAN, Substring
                                ' raises an error here and dblRate stays at the placeholder 5.
                                If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                                    If dblAmtPay > 10000000 Then
                                        dblRate = 1.1648
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    Else
                                        dblRate = 1.04
                                        blnEduCess = True
                                        blnSC = False
                                        dblSCRate = 0
                                    End If
                                Else
                                    ' The other non-resident holders use 1.4248 = 1.37 × 1.04, 1.3
                                    ' = 1.25 × 1.04, 1.196 = 1.15 × 1.04 and 1.144 = 1.10 × 1.04,
                                    ' and the first two only from 2019-2020.
                                    If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                        dblRate = 1.4248
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.37
                                    Else
                                        If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                            dblRate = 1.3
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.25
                                        Else
                                            If dblAmtPay > 10000000 Then
                                                dblRate = 1.196
                                                blnEduCess = True
                                                blnSC = True
                                                dblSCRate = 0.15
                                            Else
                                                If dblAmtPay > 5000000 Then
                                                    dblRate = 1.144
                                                    blnEduCess = True
                                                    blnSC = True
                                                    dblSCRate = 0.1
                                                Else
                                                    dblRate = 1.04
                                                    blnEduCess = True
                                                    blnSC = False
                                                    dblSCRate = 0
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Case Else
                                ' blnPANDependent is true only for Form 27EQ with a placeholder or
                                ' empty PAN, which lifts the rate from 1 to 5.
                                If blnPANDependent Then
                                    ' A non-resident with a placeholder PAN never reaches this
                                    ' branch, so blnPANDependent has no effect on the non-resident
                                    ' or foreign-company slabs.
                                    dblRate = 5.0
                                Else
                                    dblRate = 1.0
                                End If
                                ' The resident branch clears all three outputs, so unlike the flat
                                ' sections, a caller's leftover flags do not survive a letter-code
                                ' call that ends here.
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0.0
                        End Select
                End Select
            ' Base 2.5: 2.6 = 2.5 × 1.04, 2.73 = 2.5 × 1.05 × 1.04, 2.912 = 2.5 × 1.12 × 1.04,
            ' 3.562 = 2.5 × 1.37 × 1.04.
            Case "B", "C", "D"
                ' Same layout as A–N on base 2.5. Only the resident PAN-holder rate further down
                ' also depends on the year.
                Select Case strStatus
                    Case "Foreign Company"
                        If dblAmtPay > 100000000 Then
                            dblRate = 2.73
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.05
                        Else
                            If dblAmtPay > 10000000 Then
                                ' 2.652 = 2.5 × 1.02 × 1.04, for a foreign company above 10000000
                                ' up to and including 100000000.
                                dblRate = 2.652
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 2.6
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        End If
                    Case Else
                        Select Case strResStatus
                            Case "Non-Resident"
                                ' 2.912 applies above 10000000 for non-resident firms and
                                ' co-operative societies. The Substring error on an empty PAN
                                ' leaves 27EQ callers with 5.
                                If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                                    If dblAmtPay > 10000000 Then
                                        dblRate = 2.912
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    Else
                                        dblRate = 2.6
                                        blnEduCess = True
                                        blnSC = False
                                        dblSCRate = 0
                                    End If
                                Else
                                    If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                        dblRate = 3.562
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.37
                                    Else
                                        ' 3.25 = 2.5 × 1.25 × 1.04, then 2.99 = 2.5 × 1.15 × 1.04
                                        ' and 2.86 = 2.5 × 1.10 × 1.04 below it.
                                        If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                            dblRate = 3.25
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.25
                                        Else
                                            If dblAmtPay > 10000000 Then
                                                dblRate = 2.99
                                                blnEduCess = True
                                                blnSC = True
                                                dblSCRate = 0.15
                                            Else
                                                If dblAmtPay > 5000000 Then
                                                    dblRate = 2.86
                                                    blnEduCess = True
                                                    blnSC = True
                                                    dblSCRate = 0.1
                                                Else
                                                    dblRate = 2.6
                                                    blnEduCess = True
                                                    blnSC = False
                                                    dblSCRate = 0
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Case Else
                                If blnPANDependent Then
                                    dblRate = 5.0
                                Else
                                    ' Residents with a PAN get 2 from 2025-2026 and 2.5 before
                                    ' that. The year is compared as text, as elsewhere.
                                    If strFY >= "2025-2026" Then
                                        ' Example: "2025-2026" and "2026-2027" give 2, and
                                        ' "2024-2025" gives 2.5. A placeholder PAN on 27EQ takes
                                        ' the 5 above, whatever the year.
                                        dblRate = 2.0
                                    Else
                                        dblRate = 2.50
                                    End If
                                End If
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0.0
                        End Select
                End Select
            ' Base 2: 2.08 = 2 × 1.04, 2.184 = 2 × 1.05 × 1.04, 2.8496 = 2 × 1.37 × 1.04.
            Case "F", "G", "H"
                ' Base 2, in the same shape as A–N. For foreign companies the middle step is
                ' 2.1216 = 2 × 1.02 × 1.04.
                Select Case strStatus
                    Case "Foreign Company"
                        If dblAmtPay > 100000000 Then
                            dblRate = 2.184
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.05
                        Else
                            If dblAmtPay > 10000000 Then
                                dblRate = 2.1216
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 2.08
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        End If
                    Case Else
                        Select Case strResStatus
                            Case "Non-Resident"
                                ' Non-resident firms and co-operative societies get 2.3296 = 2 ×
                                ' 1.12 × 1.04 above 10000000.
                                If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                                    If dblAmtPay > 10000000 Then
                                        dblRate = 2.3296
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    Else
                                        dblRate = 2.08
                                        blnEduCess = True
                                        blnSC = False
                                        dblSCRate = 0
                                    End If
                                Else
                                    If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                        dblRate = 2.8496
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.37
                                    Else
                                        ' This 2.6 equals the B–D base rate but comes from 2 ×
                                        ' 1.25 × 1.04. Below it come 2.392 = 2 × 1.15 × 1.04 and
                                        ' 2.288 = 2 × 1.10 × 1.04.
                                        If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                            dblRate = 2.6
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.25
                                        Else
                                            If dblAmtPay > 10000000 Then
                                                dblRate = 2.392
                                                blnEduCess = True
                                                blnSC = True
                                                dblSCRate = 0.15
                                            Else
                                                If dblAmtPay > 5000000 Then
                                                    dblRate = 2.288
                                                    blnEduCess = True
                                                    blnSC = True
                                                    dblSCRate = 0.1
                                                Else
                                                    dblRate = 2.08
                                                    blnEduCess = True
                                                    blnSC = False
                                                    dblSCRate = 0
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Case Else
                                If blnPANDependent Then
                                    dblRate = 5.0
                                Else
                                    ' Resident PAN holders get 2 in every year; unlike B–D, there
                                    ' is no year split.
                                    dblRate = 2.0
                                End If
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0.0
                        End Select
                End Select
            ' Base 5: 5.2 = 5 × 1.04, 7.124 = 5 × 1.37 × 1.04. Residents with a placeholder PAN on
            ' 27EQ get 10 instead of 5.
            Case "I"
                Select Case strStatus
                    Case "Foreign Company"
                        If dblAmtPay > 100000000 Then
                            dblRate = 5.46
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.05
                        Else
                            If dblAmtPay > 10000000 Then
                                dblRate = 5.304
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 5.2
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        End If
                    Case Else
                        Select Case strResStatus
                            Case "Non-Resident"
                                If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                                    If dblAmtPay > 10000000 Then
                                        dblRate = 5.824
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    Else
                                        dblRate = 5.2
                                        blnEduCess = True
                                        blnSC = False
                                        dblSCRate = 0
                                    End If
                                Else
                                    ' Example: a non-resident individual with 25000000 in
                                    ' "2021-2022" fails this test and gets 6.5 with 0.25 on the
                                    ' next one.
                                    If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                        dblRate = 7.124
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.37
                                    Else
                                        If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                            dblRate = 6.5
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.25
                                        Else
                                            If dblAmtPay > 10000000 Then
                                                dblRate = 5.98
                                                blnEduCess = True
                                                blnSC = True
                                                dblSCRate = 0.15
                                            Else
                                                If dblAmtPay > 5000000 Then
                                                    dblRate = 5.72
                                                    blnEduCess = True
                                                    blnSC = True
                                                    dblSCRate = 0.1
                                                Else
                                                    dblRate = 5.2
                                                    blnEduCess = True
                                                    blnSC = False
                                                    dblSCRate = 0
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Case Else
                                ' This is the one letter group where the placeholder rate is 10
                                ' rather than 5, twice the resident PAN-holder rate.
                                If blnPANDependent Then
                                    dblRate = 10.0
                                Else
                                    dblRate = 5.0
                                End If
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0.0
                        End Select
                End Select
            Case "94E"
                ' 94E uses the base-20 table of 94F on 27Q. Outside 27Q both are a flat 20.
                If strForm = "27Q" Then
                    If strStatus = "Foreign Company" Then
                        If dblAmtPay > 100000000 Then
                            dblRate = 21.84
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.05
                        Else
                            If dblAmtPay > 10000000 Then
                                ' 21.216 = 20 × 1.02 × 1.04, as in 94F.
                                dblRate = 21.216
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 20.8
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0.0
                            End If
                        End If
                    Else
                        ' Form 27Q skips the placeholder block at the top, so an empty PAN has to
                        ' be caught here before Substring. Only an exactly empty string is caught;
                        ' the placeholder words continue to the holder-type test.
                        If strPAN = "" Then
                            ' An empty PAN gets the base 20.8 with cess and no surcharge whatever
                            ' the amount, even for a co-operative society, because this check
                            ' comes before the status test.
                            dblRate = 20.8
                            blnEduCess = True
                            blnSC = False
                            dblSCRate = 0.0
                        Else
                            ' Substring runs only after the empty check, so "PANNOTAVBL" reaches
                            ' this test with N and takes the other slabs.
                            If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                                If dblAmtPay > 10000000 Then
                                    dblRate = 23.296
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.12
                                Else
                                    dblRate = 20.8
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0.0
                                End If
                            Else
                                ' Example: 30000000 in "2022-2023" fails the 50000000 test and
                                ' passes the 20000000 one, giving 26 with 0.25.
                                If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                    dblRate = 28.496
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.37
                                Else
                                    If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                        dblRate = 26
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.25
                                    Else
                                        If dblAmtPay > 10000000 Then
                                            dblRate = 23.92
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.15
                                        Else
                                            If dblAmtPay > 5000000 Then
                                                dblRate = 22.88
                                                blnEduCess = True
                                                blnSC = True
                                                dblSCRate = 0.1
                                            Else
                                                dblRate = 20.8
                                                blnEduCess = True
                                                blnSC = False
                                                dblSCRate = 0.0
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Outside 27Q, 94E's flat 20 leaves the flags as passed in.
                    dblRate = 20.0
                End If
            ' 195 is not split by form. A caller on another form with a real PAN reaches these
            ' tables too, while one with a placeholder PAN has already left with 20.
            Case "195"
                ' strNatureOfPayment is trimmed and compared with the full description text
                ' character for character. Any other text, including an empty one, matches no case
                ' and leaves dblRate at 0 or its earlier value. The short codes "96B", "96C" and
                ' "96D" are accepted beside the texts.
                Select Case Trim(strNatureOfPayment)
                    ' Foreign companies, firms and co-operative societies get 0 with all flags
                    ' cleared in every slab. Other holders use the base-20 slabs, e.g. 20 × 1.37 ×
                    ' 1.04 = 28.496.
                    Case "Income from Foreign exchange assets payable to an Indian citizen"
                        If strStatus = "Foreign Company" Then
                            If dblAmtPay > 100000000 Then
                                dblRate = 0.0
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0.0
                            Else
                                If dblAmtPay > 10000000 Then
                                    dblRate = 0.0
                                    blnEduCess = False
                                    blnSC = False
                                    dblSCRate = 0
                                Else
                                    dblRate = 0.0
                                    blnEduCess = False
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            End If
                        Else
                            ' This nature has no empty-PAN check. On 27Q an empty PAN, or any PAN
                            ' shorter than four characters, raises the Substring error here and
                            ' the error handler reports it.
                            If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                                If dblAmtPay > 10000000 Then
                                    dblRate = 0.0
                                    blnEduCess = False
                                    blnSC = False
                                    dblSCRate = 0
                                Else
                                    dblRate = 0.0
                                    blnEduCess = False
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            Else
                                ' Example: a PAN holder other than a firm with 6000000 gets 22.88
                                ' and dblSCRate 0.1.
                                If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                    dblRate = 28.496
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.37
                                Else
                                    If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                        dblRate = 26
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.25
                                    Else
                                        If dblAmtPay > 10000000 Then
                                            dblRate = 23.92
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.15
                                        Else
                                            If dblAmtPay > 5000000 Then
                                                dblRate = 22.88
                                                blnEduCess = True
                                                blnSC = True
                                                dblSCRate = 0.1
                                            Else
                                                dblRate = 20.8
                                                blnEduCess = True
                                                blnSC = False
                                                dblSCRate = 0.0
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    ' Base 10 for these natures: 10.4 = 10 × 1.04, 10.92 = 10 × 1.05 × 1.04,
                    ' 11.648 = 10 × 1.12 × 1.04.
                    Case "Income by way of long-term capital gains referred to in Sec 115E or section 112(1)(c)", "Royalty", "Fees for technical services where the agreement is made on or after April 1, 1976", "96B", "96C"
                        ' The short codes 96B and 96C share this base-10 table with the three
                        ' texts, while 96D goes to the base-20 table further down.
                        If strStatus = "Foreign Company" Then
                            If dblAmtPay > 100000000 Then
                                dblRate = 10.92
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.05
                            Else
                                If dblAmtPay > 10000000 Then
                                    ' 10.608 = 10 × 1.02 × 1.04.
                                    dblRate = 10.608
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.02
                                Else
                                    dblRate = 10.4
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            End If
                        Else
                            If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                                If dblAmtPay > 10000000 Then
                                    dblRate = 11.648
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.12
                                Else
                                    dblRate = 10.4
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            Else
                                ' Other holders get 14.248, 13, 11.96 and 11.44 from the 1.37,
                                ' 1.25, 1.15 and 1.10 factors on base 10, with cess at 1.04.
                                If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                    dblRate = 14.248
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.37
                                Else
                                    If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                        dblRate = 13
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.25
                                    Else
                                        If dblAmtPay > 10000000 Then
                                            dblRate = 11.96
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.15
                                        Else
                                            If dblAmtPay > 5000000 Then
                                                dblRate = 11.44
                                                blnEduCess = True
                                                blnSC = True
                                                dblSCRate = 0.1
                                            Else
                                                dblRate = 10.4
                                                blnEduCess = True
                                                blnSC = False
                                                dblSCRate = 0
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    ' Base 15: 15.6 = 15 × 1.04, 17.472 = 15 × 1.12 × 1.04, 21.372 = 15 × 1.37 ×
                    ' 1.04.
                    Case "Short-term capital-gains under section 111A"
                        If strStatus = "Foreign Company" Then
                            If dblAmtPay > 100000000 Then
                                ' 16.38 = 15 × 1.05 × 1.04, and on the next step 15.912 = 15 ×
                                ' 1.02 × 1.04.
                                dblRate = 16.38
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.05
                            Else
                                If dblAmtPay > 10000000 Then
                                    dblRate = 15.912
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.02
                                Else
                                    dblRate = 15.6
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            End If
                        Else
                            If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                                If dblAmtPay > 10000000 Then
                                    dblRate = 17.472
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.12
                                Else
                                    dblRate = 15.6
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            Else
                                If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                    ' Example: 60000000 for a PAN holder other than a firm in
                                    ' "2020-2021" gives 21.372 with 0.37.
                                    dblRate = 21.372
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.37
                                Else
                                    If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                        ' 19.5 = 15 × 1.25 × 1.04, followed by 17.94 = 15 × 1.15 ×
                                        ' 1.04 and 17.16 = 15 × 1.10 × 1.04.
                                        dblRate = 19.5
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.25
                                    Else
                                        If dblAmtPay > 10000000 Then
                                            dblRate = 17.94
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.15
                                        Else
                                            If dblAmtPay > 5000000 Then
                                                dblRate = 17.16
                                                blnEduCess = True
                                                blnSC = True
                                                dblSCRate = 0.1
                                            Else
                                                dblRate = 15.6
                                                blnEduCess = True
                                                blnSC = False
                                                dblSCRate = 0
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    ' Base 20, the same table as 94F on 27Q: 20.8, 21.84, 23.296, and 28.496 at
                    ' the top slab.
                    Case "Long-term capital gains [not being covered by Sec10(33), 10(36) & 10(38)]", "Income by way of interst payable by Govt./Indian concern on money borrowed or debt incurred by Govt. or Indian concern in foreign currency", "96D"
                        ' For foreign companies the middle step is 21.216 = 20 × 1.02 × 1.04.
                        If strStatus = "Foreign Company" Then
                            If dblAmtPay > 100000000 Then
                                dblRate = 21.84
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.05
                            Else
                                If dblAmtPay > 10000000 Then
                                    dblRate = 21.216
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.02
                                Else
                                    dblRate = 20.8
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            End If
                        Else
                            ' Example: a co-operative society with 20000000 gets 23.296 and 0.12
                            ' whatever its PAN letter, provided the PAN has four characters for
                            ' Substring.
                            If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                                If dblAmtPay > 10000000 Then
                                    dblRate = 23.296
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.12
                                Else
                                    dblRate = 20.8
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            Else
                                If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                    dblRate = 28.496
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.37
                                Else
                                    If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                        dblRate = 26
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.25
                                    Else
                                        If dblAmtPay > 10000000 Then
                                            dblRate = 23.92
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.15
                                        Else
                                            If dblAmtPay > 5000000 Then
                                                dblRate = 22.88
                                                blnEduCess = True
                                                blnSC = True
                                                dblSCRate = 0.1
                                            Else
                                                dblRate = 20.8
                                                blnEduCess = True
                                                blnSC = False
                                                dblSCRate = 0
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    ' Foreign companies use base 40 (41.6 = 40 × 1.04, 43.68 = 40 × 1.05 × 1.04),
                    ' while other holders use base 30.
                    Case "Any other income"
                        If strStatus = "Foreign Company" Then
                            If dblAmtPay > 100000000 Then
                                dblRate = 43.68
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.05
                            Else
                                If dblAmtPay > 10000000 Then
                                    ' 42.432 = 40 × 1.02 × 1.04.
                                    dblRate = 42.432
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.02
                                Else
                                    dblRate = 41.6
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            End If
                        Else
                            ' An empty PAN gets the base-30 rate with cess and no surcharge. A
                            ' non-empty PAN shorter than four characters raises an error at the
                            ' next test.
                            If strPAN = "" Then
                                ' Because the empty check comes before the status test, a
                                ' co-operative society with an empty PAN gets 31.2 here even above
                                ' 10000000, whereas in 94B it would take the firm slab.
                                dblRate = 31.2
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            Else
                                If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                                    If dblAmtPay > 10000000 Then
                                        dblRate = 34.944
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    Else
                                        dblRate = 31.2
                                        blnEduCess = True
                                        blnSC = False
                                        dblSCRate = 0
                                    End If
                                Else
                                    ' Base 30 as in 94B: 42.744, 39, 35.88, 34.32 and 31.2.
                                    If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                        dblRate = 42.744
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.37
                                    Else
                                        If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                            dblRate = 39
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.25
                                        Else
                                            If dblAmtPay > 10000000 Then
                                                dblRate = 35.88
                                                blnEduCess = True
                                                blnSC = True
                                                dblSCRate = 0.15
                                            Else
                                                If dblAmtPay > 5000000 Then
                                                    dblRate = 34.32
                                                    blnEduCess = True
                                                    blnSC = True
                                                    dblSCRate = 0.1
                                                Else
                                                    dblRate = 31.2
                                                    blnEduCess = True
                                                    blnSC = False
                                                    dblSCRate = 0
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                End Select
            ' 96A sets 0 and leaves the flags as passed in. On 27Q the override below can still
            ' replace it.
            Case "96A"
                dblRate = 0.0
            ' On 27Q these use the base-5 slabs. Outside 27Q the rate is a flat 5 with all three
            ' flags cleared.
            Case "4LB", "4LC", "4LD"
                ' On 27Q, 4LB, 4LC and 4LD reuse the base-5 numbers of 94G.
                If strForm = "27Q" Then
                    If strStatus = "Foreign Company" Then
                        If dblAmtPay > 100000000 Then
                            dblRate = 5.46
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.05
                        Else
                            If dblAmtPay > 10000000 Then
                                dblRate = 5.304
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 5.2
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0.0
                            End If
                        End If
                    Else
                        ' An empty PAN on 27Q raises the Substring error here, as in 94G.
                        If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                            If dblAmtPay > 10000000 Then
                                dblRate = 5.824
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 5.2
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0.0
                            End If
                        Else
                            If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                dblRate = 7.124
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.37
                            Else
                                If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                    dblRate = 6.5
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.25
                                Else
                                    If dblAmtPay > 10000000 Then
                                        dblRate = 5.98
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    Else
                                        If dblAmtPay > 5000000 Then
                                            dblRate = 5.72
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.1
                                        Else
                                            dblRate = 5.2
                                            blnEduCess = True
                                            blnSC = False
                                            dblSCRate = 0
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Unlike the flat 94G rate, this branch clears all three outputs.
                    dblRate = 5.0
                    blnEduCess = False
                    blnSC = False
                    dblSCRate = 0.0
                End If
            ' Same 27Q table as 4LB. Outside 27Q the rate is a flat 10 with all three flags
            ' cleared.
            Case "4BA"
                If strForm = "27Q" Then
                    If strStatus = "Foreign Company" Then
                        If dblAmtPay > 100000000 Then
                            dblRate = 5.46
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.05
                        Else
                            If dblAmtPay > 10000000 Then
                                dblRate = 5.304
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 5.2
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0.0
                            End If
                        End If
                    Else
                        If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                            If dblAmtPay > 10000000 Then
                                dblRate = 5.824
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 5.2
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0.0
                            End If
                        Else
                            If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                dblRate = 7.124
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.37
                            Else
                                If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                    dblRate = 6.5
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.25
                                Else
                                    If dblAmtPay > 10000000 Then
                                        dblRate = 5.98
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    Else
                                        If dblAmtPay > 5000000 Then
                                            dblRate = 5.72
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.1
                                        Else
                                            dblRate = 5.2
                                            blnEduCess = True
                                            blnSC = False
                                            dblSCRate = 0.0
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Outside 27Q, 4BA is 10 while 4LB is 5, although their 27Q tables are
                    ' identical.
                    dblRate = 10.0
                    blnEduCess = False
                    blnSC = False
                    dblSCRate = 0.0
                End If
            ' On 27Q foreign companies use base 40 and other holders base 30. Outside 27Q the rate
            ' is a flat 10 with all three flags cleared.
            Case "LBB"
                If strForm = "27Q" Then
                    If strStatus = "Foreign Company" Then
                        If dblAmtPay > 100000000 Then
                            ' 43.68 = 40 × 1.05 × 1.04, 42.432 = 40 × 1.02 × 1.04 and 41.6 = 40 ×
                            ' 1.04.
                            dblRate = 43.68
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.05
                        Else
                            If dblAmtPay > 10000000 Then
                                dblRate = 42.432
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 41.6
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0.0
                            End If
                        End If
                    Else
                        ' Non-foreign holders use the base-30 table of 94B. Unlike 94B, an empty
                        ' PAN is not guarded here, so on 27Q it raises the Substring error.
                        If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                            If dblAmtPay > 10000000 Then
                                dblRate = 34.944
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 31.2
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0.0
                            End If
                        Else
                            If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                dblRate = 42.744
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.37
                            Else
                                If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                    dblRate = 39
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.25
                                Else
                                    If dblAmtPay > 10000000 Then
                                        dblRate = 35.88
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    Else
                                        If dblAmtPay > 5000000 Then
                                            dblRate = 34.32
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.1
                                        Else
                                            dblRate = 31.2
                                            blnEduCess = True
                                            blnSC = False
                                            dblSCRate = 0.0
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    dblRate = 10.0
                    blnEduCess = False
                    blnSC = False
                    dblSCRate = 0.0
                End If
            ' On 27Q, LBC has the same table as LBB; the two differ only outside 27Q.
            Case "LBC"
                If strForm = "27Q" Then
                    If strStatus = "Foreign Company" Then
                        If dblAmtPay > 100000000 Then
                            dblRate = 43.68
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.05
                        Else
                            If dblAmtPay > 10000000 Then
                                dblRate = 42.432
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 41.6
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0.0
                            End If
                        End If
                    Else
                        If strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                            If dblAmtPay > 10000000 Then
                                dblRate = 34.944
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 31.2
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0.0
                            End If
                        Else
                            If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                dblRate = 42.744
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.37
                            Else
                                If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                    dblRate = 39
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.25
                                Else
                                    If dblAmtPay > 10000000 Then
                                        dblRate = 35.88
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    Else
                                        If dblAmtPay > 5000000 Then
                                            dblRate = 34.32
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.1
                                        Else
                                            dblRate = 31.2
                                            blnEduCess = True
                                            blnSC = False
                                            dblSCRate = 0.0
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' The empty check has to stay ahead of Substring. Outside 27Q, P and H holders
                    ' get 25; an empty PAN and every other holder letter get 30, with all flags
                    ' cleared.
                    If strPAN = "" Then
                        dblRate = 30.0
                    Else
                        ' Example: a PAN with fourth letter P gets 25, and one with C gets 30. Or
                        ' evaluates both Substring calls, so a non-empty PAN shorter than four
                        ' characters still raises the error.
                        If strPAN.Substring(3, 1) = "P" Or strPAN.Substring(3, 1) = "H" Then
                            dblRate = 25.0
                        Else
                            dblRate = 30.0
                        End If
                    End If
                    blnEduCess = False
                    blnSC = False
                    dblSCRate = 0.0
                End If
            ' 94R and 94S are a flat 10 and 1, and 4RP, 4SP and 4BP set 0. None of them touches
            ' the flags.
            Case "94R"
                dblRate = 10
            Case "94S"
                dblRate = 1
            Case "4RP", "4SP", "4BP"
                dblRate = 0
        End Select

        ' This block runs after the section Select. For Form 27Q from 2024-2025, it overrides the
        ' rate of any section when strNatureOfPayment contains one of the two texts. Contains is
        ' used, not equality, so longer descriptions that include either text also match. dblRate
        ' uses base 12.5 on or after 23/07/2024, and base 10 before that or with no valid date,
        ' with surcharge and cess folded in by slab as in the other tables. The same four-character PAN
        ' rule applies at the firm test, where an empty PAN takes the other slabs.
        If strForm = "27Q" Then
            ' strFY is compared as text, as in the slab tables. "2024-2025" and later pass, while
            ' "2023-2024" skips the override and keeps the section rate.
            If strFY >= "2024-2025" Then
                ' strSec is not consulted, so a matching text replaces the result of any section.
                ' Example: "194" on 27Q in 2024-2025 loses its 10. Contains on a Nothing
                ' strNatureOfPayment raises an error that goes to err_err, and the empty-string
                ' default matches neither text.
                If strNatureOfPayment.Contains("Income from units (including long-term capital gains on transfer of such units) to an offshore fund") Or strNatureOfPayment.Contains("Income from foreign currency bonds or GDR (including long-term capital gains on transfer of such bonds) (not being dividend)") Then
                    ' "23/07/2024" parses only under a day-first culture. Under a month-first
                    ' culture this CDate raises an error once IsDate has accepted strPaymentDate.
                    ' Control then goes to err_err with dblRate already holding the section rate
                    ' from the Select above.
                    If IsDate(strPaymentDate) AndAlso CDate(strPaymentDate) >= CDate("23/07/2024") Then
                        ' Foreign companies on base 12.5: 13.65 = 12.5 × 1.05 × 1.04, 13.26 = 12.5
                        ' × 1.02 × 1.04 and 13 = 12.5 × 1.04.
                        If strStatus = "Foreign Company" Then
                            If dblAmtPay > 100000000 Then
                                dblRate = 13.65
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.05
                            Else
                                If dblAmtPay > 10000000 Then
                                    dblRate = 13.26
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.02
                                Else
                                    dblRate = 13.0
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0.0
                                End If
                            End If
                        Else
                            ' The same guarded test as 94B: an empty PAN takes the other slabs
                            ' unless strStatus is "Co-operative Society". Firms and societies get
                            ' 14.56 = 12.5 × 1.12 × 1.04 above 10000000.
                            If strPAN <> "" AndAlso strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                                If dblAmtPay > 10000000 Then
                                    dblRate = 14.56
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.12
                                Else
                                    dblRate = 13.0
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0.0
                                End If
                            Else
                                ' strFY has already passed the "2024-2025" test, and any text at
                                ' or above it also sorts above "2019-2020". The year half of these
                                ' tests therefore always holds here, and only the amount decides.
                                ' The steps are 17.81 = 12.5 × 1.37 × 1.04, 16.25, 14.95 and 14.3.
                                If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                    dblRate = 17.81
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.37
                                Else
                                    If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                        dblRate = 16.25
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.25
                                    Else
                                        If dblAmtPay > 10000000 Then
                                            dblRate = 14.95
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.15
                                        Else
                                            If dblAmtPay > 5000000 Then
                                                dblRate = 14.3
                                                blnEduCess = True
                                                blnSC = True
                                                dblSCRate = 0.1
                                            Else
                                                dblRate = 13.0
                                                blnEduCess = True
                                                blnSC = False
                                                dblSCRate = 0.0
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' Before 23/07/2024, or with an empty or unparseable date, the base-10
                        ' table applies. Example: a PAN holder other than a firm with 3000000 gets
                        ' 10.4, while on or after that date the same payment gets 13.
                        If strStatus = "Foreign Company" Then
                            If dblAmtPay > 100000000 Then
                                dblRate = 10.92
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.05
                            Else
                                If dblAmtPay > 10000000 Then
                                    dblRate = 10.608
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.02
                                Else
                                    dblRate = 10.4
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0.0
                                End If
                            End If
                        Else
                            ' The base-10 firm step is 11.648 = 10 × 1.12 × 1.04, above 10000000.
                            If strPAN <> "" AndAlso strPAN.Substring(3, 1) = "F" Or strStatus = "Co-operative Society" Then
                                If dblAmtPay > 10000000 Then
                                    dblRate = 11.648
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.12
                                Else
                                    dblRate = 10.4
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0.0
                                End If
                            Else
                                ' As above, the year condition always holds here. The steps match
                                ' 4EE's 27Q table for other holders: 14.248, 13, 11.96, 11.44 and
                                ' 10.4.
                                If dblAmtPay > 50000000 And strFY >= "2019-2020" Then
                                    dblRate = 14.248
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.37
                                Else
                                    If dblAmtPay > 20000000 And strFY >= "2019-2020" Then
                                        dblRate = 13
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.25
                                    Else
                                        If dblAmtPay > 10000000 Then
                                            dblRate = 11.96
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.15
                                        Else
                                            If dblAmtPay > 5000000 Then
                                                dblRate = 11.44
                                                blnEduCess = True
                                                blnSC = True
                                                dblSCRate = 0.1
                                            Else
                                                dblRate = 10.4
                                                blnEduCess = True
                                                blnSC = False
                                                dblSCRate = 0.0
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

' Both early GoTo lineexit jumps at the top land here. They skip the section Select and the 27Q
' override, so their 20 is final.
lineexit:
        ' Without this Exit Sub, a call that finished normally would fall through into err_err and
        ' show the message box.
        Exit Sub
' err_err is reached only through the On Error jump set at the top.
err_err:
        ' This message is the only report of a failure. The caller sees no exception and receives
        ' whatever rate was set before the error.
        MsgBox("Error at GetTDSTCSRateFY1819 : " & Err.Description.ToString)
        ' Resume lineexit clears the error and continues at Exit Sub. The failing statement is not
        ' retried and nothing after it runs, so every output keeps the state it had at the moment
        ' of failure.
        Resume lineexit
    End Sub

End Module
