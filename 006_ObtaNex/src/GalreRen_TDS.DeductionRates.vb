' Computes the withholding or collection percentage for one payment and reports, through ByRef
' outputs, whether cess and surcharge are already folded into that figure. GetTDSTCSRate runs a
' fixed sequence. It clears dblRate, screens the PAN and reason code (either can end the call at
' once with 20), drops years that order below the earliest table year, then picks a branch from a
' Select Case on the section code. Inside a branch the figure depends, in varying mixes, on payee
' status, residency, the 1-crore and 10-crore amount lines, the year label, the fourth PAN
' character, the form, and for some codes the payment date, with a nested Select on the
' nature-of-payment text for section 195. A runtime error is handled inside the procedure: it is
' shown in a message box and not passed on, so the caller gets control back with the outputs as
' last written.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports System.Reflection
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports HtmlAgilityPack

Partial Module GalreRen_TDS

    ''' <summary>
    ''' Fills dblRate with the percentage to withhold or collect on one payment. Where cess or
    ''' surcharge applies, dblRate already includes them, and blnEduCess, blnSC and dblSCRate report
    ''' what was folded in. Example: base 30 with dblSCRate 0.12 and the 3% cess gives 30 × 1.12 ×
    ''' 1.03 = 34.608. dblRate is in percent (10 means 10%), while dblSCRate is a fraction (0.12
    ''' means 12%).
    ''' </summary>
    Public Sub GetTDSTCSRate(ByVal strFY As String, ByVal strSec As String, ByVal strPAN As String, ByVal strReason As String, ByVal strCertNo As String, ByVal dblAmtPay As Double, ByRef dblRate As Double, Optional ByVal strNatureOfRemitance As String = "", Optional ByVal blnTransporter As Boolean = False, Optional ByVal strStatus As String = "", Optional ByVal strResStatus As String = "", Optional ByRef blnEduCess As Boolean = False, Optional ByRef blnSC As Boolean = False, Optional ByRef dblSCRate As Double = 0, Optional ByVal strForm As String = "", Optional ByVal strNatureOfPayment As String = "", Optional ByVal strPaymentDate As String = "")
        ' Local flag that starts each call False. It is read only by the letter codes A to N,
        ' where, together with a year test, it replaces the resident base with the figure for the
        ' 27EQ missing-PAN path. Foreign companies and non-residents never read it.
        Dim blnALF As Boolean
        ' Any runtime error jumps to SaveErr. One example is Substring(3, 1) on a PAN shorter than
        ' four characters. The handler shows a message and returns with dblRate at whatever value
        ' was assigned last.
        On Error GoTo SaveErr
        ' Reset first so that the early exits, and any section code matching no Case, return 0
        ' instead of the caller's earlier rate. blnEduCess, blnSC and dblSCRate get no such reset.
        ' The flat sections, such as 94A, 94C or 94J, leave them as the caller passed them.
        dblRate = 0
        ' blnALF is a local, so nothing carries over from an earlier call; the branch below is the
        ' only way a call can see it True.
        blnALF = False
        ' Catches an empty PAN and the placeholder texts, which are compared after ToUpper so case
        ' does not matter. A PAN of Nothing raises on ToUpper and ends in SaveErr with dblRate at
        ' 0.
        If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
            ' Form 27Q is exempt from this blanket rule. Several of its sections check PAN status
            ' themselves and return 20 with cess and surcharge off.
            If strForm <> "27Q" Then
                ' This is the only place blnALF becomes True. Form 27EQ with a missing PAN in the
                ' later years takes 5 and goes on into the section table instead of leaving. strFY
                ' is compared as text, character by character, here and in every year test below.
                If strFY >= "2017-18" And strForm = "27EQ" Then
                    ' This 5 stands only when strSec matches no Case. Every section below
                    ' overwrites dblRate, and codes A to N consult blnALF to pick their own
                    ' figure.
                    dblRate = 5
                    ' Trace: form 27EQ, PAN "PANNOTAVBL", strFY "2018-2019", section A, resident
                    ' payee. The flag is set here, the year gate further down is passed, and A's
                    ' resident arm returns 5 with cess and surcharge cleared. The same inputs with
                    ' section 94J return 10, because flat sections ignore the flag.
                    blnALF = True
                Else
                    ' Every other form with a missing PAN gets a flat 20 and leaves at once,
                    ' before the year and section checks. None of the cess or surcharge outputs
                    ' are written on this path.
                    dblRate = 20
                    ' Trace: a form other than 27Q, PAN "PANAPPLIED", any section and year: the
                    ' call returns 20 from here, and the section table is never consulted. A
                    ' caller that reuses its ByRef variables across payments gets back the cess
                    ' and surcharge values left by the previous call.
                    Exit Sub
                End If
            End If
        Else
            ' Reason code "C" with a PAN present forces 20 and skips the section table, again
            ' except on 27Q.
            If strReason = "C" And strForm <> "27Q" Then
                ' Like the missing-PAN exit, this return writes only dblRate, so blnEduCess, blnSC
                ' and dblSCRate keep whatever the caller passed. Any other reason code, or reason
                ' "C" on 27Q, carries on to the year gate with dblRate still 0.
                dblRate = 20
                Exit Sub
            End If
        End If
        ' Years that order before "2013-2014" as text leave with the rate from the PAN check
        ' above: 0, or 5 on the 27EQ path.
        If strFY < "2013-2014" Then Exit Sub
        ' Section codes are matched exactly. An unknown code leaves dblRate unchanged and raises
        ' no error.
        Select Case strSec
            ' From here to 4BB the codes are flat: one figure whatever the year, status, amount or
            ' PAN, and the three cess and surcharge outputs are not written. On the 27EQ
            ' missing-PAN path these assignments replace the 5 set during the PAN screen.
            Case "94A"
                dblRate = 10
            Case "193"
                dblRate = 10
            Case "194"
                dblRate = 10
            ' 94B and 4BB give the highest flat figure in the table, 30, with no test of any input
            ' besides the section code.
            Case "94B"
                dblRate = 30
            Case "4BB"
                dblRate = 30
            ' 94C is the only code that calls CheckPan, and it does so only when blnTransporter is
            ' True. No path in this case writes the cess or surcharge outputs, so they come back
            ' as the caller passed them.
            Case "94C"
                ' An empty PAN reaches this point only on 27Q or on the 27EQ path, and it gets 0.
                If strPAN = "" Then
                    dblRate = 0
                Else
                    ' Index 3 is the fourth character of the PAN. P or H selects the 1 family of
                    ' rates, and every other character selects 2.
                    If strPAN.Substring(3, 1) = "P" Or strPAN.Substring(3, 1) = "H" Then
                        ' For transporters, CheckPan decides between 0 and the normal rate.
                        ' Non-transporters never get 0 in this section.
                        If blnTransporter = True Then
                            ' Trace: transporter with P at index 3: CheckPan returning True gives
                            ' 0, and False gives 1. A transporter whose fourth character is, say,
                            ' C gets 0 or 2 from the same call in the arm below.
                            If CheckPan(strPAN) Then
                                dblRate = 0
                            Else
                                ' VB's Or evaluates both operands, so both Substring calls in the
                                ' test above run for every non-empty PAN. The empty-string check
                                ' before them is what keeps an empty PAN away from the index read.
                                dblRate = 1
                            End If
                        Else
                            dblRate = 1
                        End If
                    Else
                        ' This arm mirrors the P/H arm with 2 in place of 1. A change to the
                        ' transporter rule has to be made in both arms to keep them consistent.
                        If blnTransporter = True Then
                            If CheckPan(strPAN) Then
                                dblRate = 0
                            Else
                                dblRate = 2
                            End If
                        Else
                            dblRate = 2
                        End If
                    End If
                End If

            ' Trace for the year test inside: "2016-2017" is not less than "2016-2017", so that
            ' year already takes the PAN branch, and "2015-2016" gets 10. A short label such as
            ' "2016-17" compares below "2016-2017", because '1' orders before '2' at the sixth
            ' character, and also gets 10.
            Case "94D"
                ' Before 2016-2017 the rate is 10 regardless of PAN. From then on, a C at index 3
                ' keeps 10, and everything else, including an empty PAN, gets 5.
                If strFY < "2016-2017" Then
                    dblRate = 10
                Else
                    ' The comparison is with the empty string only, without ToUpper, so the
                    ' placeholder texts are not caught here. On 27Q, or on the 27EQ path, they go
                    ' on to the Substring test and are read by their fourth character like any
                    ' PAN.
                    If strPAN = "" Then
                        dblRate = 5
                    Else
                        ' Trace with strFY "2017-2018": a PAN with C at index 3 gives 10, and one
                        ' with P or F at index 3 gives 5.
                        If strPAN.Substring(3, 1) = "C" Then
                            dblRate = 10
                        Else
                            dblRate = 5
                        End If
                    End If
                End If
            ' IsDate guards each CDate in this case. Without it, an empty or malformed
            ' strPaymentDate would raise in CDate and end in the handler with dblRate at 0,
            ' instead of taking the higher rate as it does now.
            Case "4DA"
                ' strPaymentDate and the cutoff literal both go through CDate under the current
                ' culture, so both are read with the same day and month order. Payments on or
                ' after the cutoff take the lower rate. An empty or unparsable date falls to the
                ' higher rate.
                If IsDate(strPaymentDate) Then
                    ' The comparison is between full date-time values, and CDate of the cutoff
                    ' text has no time part. A strPaymentDate on the cutoff day, with or without a
                    ' time, therefore compares equal or greater and takes the lower rate.
                    If CDate(strPaymentDate) >= CDate("01/06/2016") Then
                        dblRate = 1
                    Else
                        dblRate = 2
                    End If
                Else
                    dblRate = 2
                End If
            ' The cutoff text is written out again in each date test: here, in 4DA, 94G, 94H, and
            ' six times inside LBB. Moving the cutoff means editing every copy, or the sections
            ' will disagree about which payments fall on which side.
            Case "4EE"
                ' Same date rule as 4DA: 10 on or after the cutoff, and 20 before it or with no
                ' usable date.
                If IsDate(strPaymentDate) Then
                    If CDate(strPaymentDate) >= CDate("01/06/2016") Then
                        dblRate = 10
                    Else
                        dblRate = 20
                    End If
                Else
                    dblRate = 20
                End If
            Case "94F"
                dblRate = 20
            ' Trace: a strPaymentDate after the cutoff gives 5. A blank strPaymentDate fails
            ' IsDate and gives 10, the same as a date before the cutoff.
            Case "94G"
                ' Same date rule: 5 on or after the cutoff, and 10 before it or with no usable
                ' date.
                If IsDate(strPaymentDate) Then
                    If CDate(strPaymentDate) >= CDate("01/06/2016") Then
                        dblRate = 5
                    Else
                        dblRate = 10
                    End If
                Else
                    dblRate = 10
                End If
            Case "94H"
                ' Same date rule and the same figures as 94G.
                If IsDate(strPaymentDate) Then
                    If CDate(strPaymentDate) >= CDate("01/06/2016") Then
                        dblRate = 5
                    Else
                        dblRate = 10
                    End If
                Else
                    dblRate = 10
                End If
            ' Trace: form 27EQ, PAN missing, strFY "2018-2019", section 4IA: the PAN screen set 5,
            ' and this assignment returns 2 instead. The flat codes never look at blnALF.
            Case "4IA"
                dblRate = 2
            Case "4IB"
                dblRate = 10
            Case "94J"
                dblRate = 10
            Case "94L"
                dblRate = 10
            ' 92D and 2AA share a flat 10. Like the other flat sections, they leave the cess and
            ' surcharge outputs as passed.
            Case "92D", "2AA"
                dblRate = 10
            ' Codes A to N share one three-way layout: foreign company, then non-resident, then
            ' everyone else. The first two return a grossed-up rate with cess. The last returns
            ' the plain base with cess and surcharge off. The base for A is 1.
            Case "A"
                ' The amount tiers use strict greater-than, so exactly 1,00,00,000 falls in the
                ' lowest tier. Here 1.0815 = 1 × 1.05 × 1.03, 1.0506 = 1 × 1.02 × 1.03, and 1.03 =
                ' 1 × 1.03.
                If strStatus = "Foreign Company" Then
                    ' Trace: foreign company with dblAmtPay 15,00,00,000 exceeds the 10-crore line
                    ' and gets 1.0815 with dblSCRate 0.05. 5,00,00,000 lands in the middle tier at
                    ' 1.0506. Exactly 10,00,00,000 is not greater than the top line, so it also
                    ' lands in the middle tier.
                    If dblAmtPay > 100000000 Then    'Rs.10 cr
                        dblRate = 1.0815
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.05
                    ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                        dblRate = 1.0506
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.02
                    Else
                        ' Amounts of zero or below, as well as anything up to 1 crore, land in
                        ' this last tier. The amount is never checked for sign.
                        dblRate = 1.03
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                ElseIf strResStatus = "Non-Resident" Then
                    ' Non-residents at or below 1 crore pay the base plus cess only. Above it, the
                    ' surcharge depends on the year and the character at index 3.
                    If dblAmtPay > 10000000 Then      'Rs.1 cr
                        ' The year tiers are tested newest first, so each Else sees only earlier
                        ' years. Reversing the order would let the "2015-2016" test swallow later
                        ' years, because "2016-2017" also compares greater than or equal to
                        ' "2015-2016".
                        If strFY >= "2016-2017" Then
                            ' From 2016-2017, F, T or A at index 3 carries a 12% surcharge and any
                            ' other character carries 15%: 1 × 1.12 × 1.03 = 1.1536 and 1 × 1.15 ×
                            ' 1.03 = 1.1845.
                            If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                ' Trace: non-resident, strFY "2017-2018", dblAmtPay 2,00,00,000. A
                                ' PAN with F at index 3 gets 1.1536 and dblSCRate 0.12; one with C
                                ' at index 3 gets 1.1845 and 0.15. A placeholder text that reaches
                                ' this test is read by its fourth character in the same way.
                                dblRate = 1.1536
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 1.1845
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.15
                            End If
                        ElseIf strFY >= "2015-2016" Then
                            ' 2015-2016 carries a single 12% surcharge for every PAN. The PAN is
                            ' not read on this path, so its length and fourth character make no
                            ' difference here.
                            dblRate = 1.1536
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.12
                        Else
                            ' Earlier years use a 10% surcharge: 1 × 1.10 × 1.03 = 1.133.
                            dblRate = 1.133
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.1
                        End If
                    Else
                        ' The amount test comes before the year test, so at or below 1 crore
                        ' neither strFY nor the PAN is read, and every year gives 1.03 with cess
                        ' only.
                        dblRate = 1.03
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                Else
                    ' Residents, and any payee with a blank or unrecognised status, land here with
                    ' cess and surcharge off.
                    If strFY >= "2017-2018" And blnALF Then
                        ' IIf with the literal False always returns its second argument, so this
                        ' branch yields 5.
                        dblRate = Val(IIf(False, 2.0, 5))
                        ' On this path all three outputs are cleared with the 5. The missing-PAN
                        ' exit for other forms returns 20 without touching them.
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    Else
                        ' Outside the 27EQ path the plain base of 1 applies.
                        dblRate = 1
                        ' The Else also catches 27EQ calls whose year fails the longer-label test
                        ' above. Trace: strFY "2017-18" sets blnALF during the PAN screen, because
                        ' it compares greater than "2017-18", but it compares below "2017-2018",
                        ' since '1' orders before '2' at the sixth character. Branch A therefore
                        ' returns 1, not 5.
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    End If
                End If
            ' B, C and D use base 2.5: 2.5 × 1.05 × 1.03 = 2.70375, 2.5 × 1.02 × 1.03 = 2.6265,
            ' and 2.5 × 1.03 = 2.575.
            Case "B"
                ' B follows A step for step with base 2.5 in place of 1, so each figure here is
                ' A's figure times 2.5. For example, 1.0815 × 2.5 = 2.70375, 1.1536 × 2.5 = 2.884,
                ' and 1.133 × 2.5 = 2.8325.
                If strStatus = "Foreign Company" Then
                    ' The foreign-company and non-resident arms never read blnALF. On the 27EQ
                    ' missing-PAN path they still return these grossed-up figures instead of 5.
                    If dblAmtPay > 100000000 Then    'Rs.10 cr
                        dblRate = 2.70375
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.05
                    ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                        dblRate = 2.6265
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.02
                    Else
                        dblRate = 2.575
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                ElseIf strResStatus = "Non-Resident" Then
                    ' strStatus is tested before strResStatus. A payee marked both "Foreign
                    ' Company" and "Non-Resident" takes the foreign-company arm above, with its
                    ' 10-crore tier, and never reaches this arm.
                    If dblAmtPay > 10000000 Then      'Rs.1 cr
                        If strFY >= "2016-2017" Then
                            ' 2.5 × 1.12 × 1.03 = 2.884. 2.5 × 1.15 × 1.03 = 2.96125, which is
                            ' held to four places as 2.9612.
                            If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                dblRate = 2.884
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 2.9612
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.15
                            End If
                        ElseIf strFY >= "2015-2016" Then
                            dblRate = 2.884
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.12
                        Else
                            ' 2.5 × 1.10 × 1.03 = 2.8325.
                            dblRate = 2.8325
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.1
                        End If
                    Else
                        dblRate = 2.575
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                Else
                    ' Trace: form 27EQ, PAN "PANINVALID", strFY "2019-2020", section B, resident:
                    ' returns 5, which is double B's resident base of 2.5.
                    If strFY >= "2017-2018" And blnALF Then
                        ' IIf(False, 5.0, 5) yields 5, the same figure the 27EQ path already set.
                        dblRate = Val(IIf(False, 5.0, 5))
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    Else
                        dblRate = 2.5
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    End If
                End If
            ' Same table as B. A figure changed there must also be changed here and in D to keep
            ' the three codes aligned.
            Case "C"
                ' Trace: non-resident, strFY "2014-2015", dblAmtPay 3,00,00,000. The amount is
                ' above 1 crore and the year is below both year tests, so the result is 2.8325
                ' with dblSCRate 0.1. "2014-2015" passes the opening year gate, because it orders
                ' above "2013-2014".
                If strStatus = "Foreign Company" Then
                    If dblAmtPay > 100000000 Then    'Rs.10 cr
                        dblRate = 2.70375
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.05
                    ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                        dblRate = 2.6265
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.02
                    Else
                        dblRate = 2.575
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                ElseIf strResStatus = "Non-Resident" Then
                    ' Non-resident and other non-foreign arms in this table split only at the
                    ' 1-crore line. The 10-crore line appears only in foreign-company arms.
                    If dblAmtPay > 10000000 Then      'Rs.1 cr
                        If strFY >= "2016-2017" Then
                            If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                dblRate = 2.884
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 2.9612
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.15
                            End If
                        ElseIf strFY >= "2015-2016" Then
                            dblRate = 2.884
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.12
                        Else
                            dblRate = 2.8325
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.1
                        End If
                    Else
                        dblRate = 2.575
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                Else
                    If strFY >= "2017-2018" And blnALF Then
                        dblRate = Val(IIf(False, 5.0, 5))
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    Else
                        dblRate = 2.5
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    End If
                End If
            ' Same table as B and C.
            Case "D"
                ' Trace: resident payee off the 27EQ path, any amount: 2.5 with cess and surcharge
                ' cleared. The amount is never read for residents in the letter codes.
                If strStatus = "Foreign Company" Then
                    If dblAmtPay > 100000000 Then    'Rs.10 cr
                        dblRate = 2.70375
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.05
                    ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                        dblRate = 2.6265
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.02
                    Else
                        dblRate = 2.575
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                ElseIf strResStatus = "Non-Resident" Then
                    If dblAmtPay > 10000000 Then      'Rs.1 cr
                        ' Trace: non-resident, strFY "2016-2017", dblAmtPay 1,00,00,001. Just over
                        ' 1 crore, so the PAN letter picks 2.884 or 2.9612. At exactly 1,00,00,000
                        ' the Else below gives 2.575.
                        If strFY >= "2016-2017" Then
                            If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                dblRate = 2.884
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 2.9612
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.15
                            End If
                        ElseIf strFY >= "2015-2016" Then
                            dblRate = 2.884
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.12
                        Else
                            dblRate = 2.8325
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.1
                        End If
                    Else
                        dblRate = 2.575
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                Else
                    If strFY >= "2017-2018" And blnALF Then
                        dblRate = Val(IIf(False, 5.0, 5))
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    Else
                        dblRate = 2.5
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    End If
                End If
            ' E repeats the base-1 table of A, including 5 on the 27EQ path.
            Case "E"
                If strStatus = "Foreign Company" Then
                    If dblAmtPay > 100000000 Then    'Rs.10 cr
                        dblRate = 1.0815
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.05
                    ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                        dblRate = 1.0506
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.02
                    Else
                        dblRate = 1.03
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                ElseIf strResStatus = "Non-Resident" Then
                    If dblAmtPay > 10000000 Then      'Rs.1 cr
                        If strFY >= "2016-2017" Then
                            If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                dblRate = 1.1536
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 1.1845
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.15
                            End If
                        ElseIf strFY >= "2015-2016" Then
                            dblRate = 1.1536
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.12
                        Else
                            dblRate = 1.133
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.1
                        End If
                    Else
                        dblRate = 1.03
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                Else
                    If strFY >= "2017-2018" And blnALF Then
                        ' IIf returns an Object. With Option Strict Off, Val accepts the boxed
                        ' value and converts it to a Double for dblRate. Only the third argument,
                        ' 5, can be returned here.
                        dblRate = Val(IIf(False, 2, 5))
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    Else
                        dblRate = 1
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    End If
                End If
            ' F, G and H use base 2: 2 × 1.05 × 1.03 = 2.163, 2 × 1.02 × 1.03 = 2.1012, and 2 ×
            ' 1.03 = 2.06.
            Case "F", "G", "H"
                ' One body serves F, G and H, so none of the three can be given a different figure
                ' without splitting the Case into separate ones.
                If strStatus = "Foreign Company" Then
                    If dblAmtPay > 100000000 Then    'Rs.10 cr
                        dblRate = 2.163
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.05
                    ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                        dblRate = 2.1012
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.02
                    Else
                        dblRate = 2.06
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                ElseIf strResStatus = "Non-Resident" Then
                    If dblAmtPay > 10000000 Then      'Rs.1 cr
                        If strFY >= "2016-2017" Then
                            ' 2 × 1.12 × 1.03 = 2.3072 and 2 × 1.15 × 1.03 = 2.369. The
                            ' pre-2015-2016 tier is 2 × 1.10 × 1.03 = 2.266.
                            If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                dblRate = 2.3072
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 2.369
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.15
                            End If
                        ElseIf strFY >= "2015-2016" Then
                            dblRate = 2.3072
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.12
                        Else
                            dblRate = 2.266
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.1
                        End If
                    Else
                        dblRate = 2.06
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                Else
                    If strFY >= "2017-2018" And blnALF Then
                        ' IIf(False, 4, 5) yields 5.
                        dblRate = Val(IIf(False, 4, 5))
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    Else
                        ' Trace: section G, resident, off the 27EQ path: 2 with cess and surcharge
                        ' cleared, even for a payment of 50 crore, because residents skip the
                        ' amount tiers.
                        dblRate = 2
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    End If
                End If
            Case "I"
                If strStatus = "Foreign Company" Then
                    If dblAmtPay > 100000000 Then    'Rs.10 cr
                        dblRate = 5.4075
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.05
                    ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                        dblRate = 5.253
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.02
                    Else
                        dblRate = 5.15
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                ElseIf strResStatus = "Non-Resident" Then
                    If dblAmtPay > 10000000 Then      'Rs.1 cr
                        If strFY >= "2016-2017" Then
                            ' 5 × 1.12 × 1.03 = 5.768 and 5 × 1.15 × 1.03 = 5.9225. The
                            ' pre-2015-2016 tier is 5 × 1.10 × 1.03 = 5.665.
                            If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                dblRate = 5.768
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 5.9225
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.15
                            End If
                        ElseIf strFY >= "2015-2016" Then
                            dblRate = 5.768
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.12
                        Else
                            dblRate = 5.665
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.1
                        End If
                    Else
                        dblRate = 5.15
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                Else
                    ' Trace: form 27EQ, PAN missing, strFY "2020-2021", section I, resident: the
                    ' PAN screen set 5, and this test replaces it with 10.
                    If strFY >= "2017-2018" And blnALF Then
                        ' Unlike the other letter codes, the literal True makes IIf return its
                        ' first argument. The 27EQ path therefore gets 10 here, double the base of
                        ' 5.
                        dblRate = Val(IIf(True, 10, 5))
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    Else
                        dblRate = 5
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    End If
                End If
            ' J to N repeat the base-1 table of A and E, with 5 on the 27EQ path.
            Case "J", "K", "L", "M", "N"
                If strStatus = "Foreign Company" Then
                    If dblAmtPay > 100000000 Then    'Rs.10 cr
                        dblRate = 1.0815
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.05
                    ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                        dblRate = 1.0506
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.02
                    Else
                        dblRate = 1.03
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                ElseIf strResStatus = "Non-Resident" Then
                    If dblAmtPay > 10000000 Then      'Rs.1 cr
                        ' Trace: section K, non-resident, strFY "2016-2017", dblAmtPay
                        ' 5,00,00,000, T at index 3: 1.1536 with dblSCRate 0.12. The same payment
                        ' in strFY "2015-2016" also gives 1.1536, without reading the PAN.
                        If strFY >= "2016-2017" Then
                            If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                dblRate = 1.1536
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 1.1845
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.15
                            End If
                        ElseIf strFY >= "2015-2016" Then
                            dblRate = 1.1536
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.12
                        Else
                            dblRate = 1.133
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.1
                        End If
                    Else
                        dblRate = 1.03
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                Else
                    If strFY >= "2017-2018" And blnALF Then
                        dblRate = Val(IIf(False, 2, 5))
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    Else
                        ' Trace: section N, resident, off the 27EQ path: 1 with cess and surcharge
                        ' cleared, the same as A and E. The five letters J to N cannot be told
                        ' apart by this code.
                        dblRate = 1
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    End If
                End If
            ' 94E has no non-resident test, so every payee other than a foreign company goes
            ' through the 1-crore tiers. Base 20 gives 20 × 1.05 × 1.03 = 21.63, 20 × 1.02 × 1.03
            ' = 21.012 and 20 × 1.03 = 20.6.
            Case "94E"
                If strStatus = "Foreign Company" Then
                    If dblAmtPay > 100000000 Then    'Rs.10 cr
                        dblRate = 21.63
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.05
                    ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                        dblRate = 21.012
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.02
                    Else
                        dblRate = 20.6
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                Else
                    ' With no residency test here, a resident payee above 1 crore gets a
                    ' surcharge. In the letter codes, residents get the plain base at any amount.
                    If dblAmtPay > 10000000 Then      'Rs.1 cr
                        If strFY >= "2016-2017" Then
                            ' 20 × 1.12 × 1.03 = 23.072 and 20 × 1.15 × 1.03 = 23.69. The
                            ' pre-2015-2016 tier is 20 × 1.10 × 1.03 = 22.66.
                            If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                dblRate = 23.072
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 23.69
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.15
                            End If
                        ElseIf strFY >= "2015-2016" Then
                            dblRate = 23.072
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.12
                        Else
                            dblRate = 22.66
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.1
                        End If
                    Else
                        ' At or below 1 crore every non-foreign payee gets 20.6, whatever the year
                        ' or PAN, and the PAN is not read.
                        dblRate = 20.6
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                End If
            ' Exactly eight texts get a rate. Any other text, including an empty one or one whose
            ' inner spacing differs, keeps the value from before the table, because Trim removes
            ' only leading and trailing spaces.
            Case "195"
                ' The nature-of-payment text is trimmed and then matched character for character,
                ' so each Case text must stay identical to what callers pass. Text matching no
                ' Case leaves dblRate as it stood before the section table: 0, or 5 on the 27EQ
                ' path.
                Select Case Trim(strNatureOfPayment)
                    Case "Income from Foreign exchange assets payable to an Indian citizen"
                        ' A missing PAN reaches these inner tests on 27Q, and on other forms only
                        ' by the 27EQ later-year path. Every other form has already left with 20
                        ' during the PAN screen.
                        If strStatus = "Foreign Company" Then
                            ' Foreign companies with no usable PAN get a flat 20 with cess and
                            ' surcharge off.
                            If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                dblRate = 20
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            ElseIf dblAmtPay > 100000000 Then    'Rs.10 cr
                                ' All three foreign-company tiers below give 0 with cess and
                                ' surcharge cleared. Once a PAN is present, the amount does not
                                ' change the outcome in this arm.
                                dblRate = 0
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                                dblRate = 0
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            Else
                                dblRate = 0
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            End If
                        Else
                            ' Other payees use the base-20 table with its surcharge tiers. PAN
                            ' status is not consulted in this branch.
                            If dblAmtPay > 10000000 Then      'Rs.1 cr
                                ' This table has no PAN-status test. From 2016-2017 above 1 crore,
                                ' a placeholder PAN is read by its fourth character like a real
                                ' one. A PAN shorter than four characters ends in the handler.
                                If strFY >= "2016-2017" Then
                                    If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                        dblRate = 23.072
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    Else
                                        dblRate = 23.69
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    End If
                                ElseIf strFY >= "2015-2016" Then
                                    dblRate = 23.072
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.12
                                Else
                                    dblRate = 22.66
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.1
                                End If
                            Else
                                dblRate = 20.6
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        End If
                    ' Base 10: 10 × 1.05 × 1.03 = 10.815, 10 × 1.02 × 1.03 = 10.506, and 10 × 1.03
                    ' = 10.3.
                    Case "Income by way of long-term capital gains referred to in Sec 115E or section 112(1)(c)"
                        If strStatus = "Foreign Company" Then
                            If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                dblRate = 20
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            ElseIf dblAmtPay > 100000000 Then    'Rs.10 cr
                                dblRate = 10.815
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.05
                            ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                                dblRate = 10.506
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 10.3
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        Else
                            ' Above 1 crore a missing PAN overrides the surcharge tiers with a
                            ' flat 20. At or below 1 crore, 10.3 applies and PAN status is not
                            ' tested.
                            If dblAmtPay > 10000000 Then      'Rs.1 cr
                                ' Trace: resident, strFY "2016-2017", dblAmtPay 2,00,00,000, PAN
                                ' with P at index 3. It is not a placeholder and P is not F, T or
                                ' A, so the result is 11.845 = 10 × 1.15 × 1.03 with dblSCRate
                                ' 0.15.
                                If strFY >= "2016-2017" Then
                                    If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                        dblRate = 20
                                        blnEduCess = False
                                        blnSC = False
                                        dblSCRate = 0
                                    ElseIf strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                        dblRate = 11.536
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    Else
                                        dblRate = 11.845
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    End If
                                ElseIf strFY >= "2015-2016" Then
                                    ' 2015-2016 has no letter test: every real PAN above 1 crore
                                    ' gets 11.536 = 10 × 1.12 × 1.03.
                                    If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                        dblRate = 20
                                        blnEduCess = False
                                        blnSC = False
                                        dblSCRate = 0
                                    Else
                                        dblRate = 11.536
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    End If
                                Else
                                    ' Earlier years above 1 crore: 11.33 = 10 × 1.10 × 1.03 for a
                                    ' real PAN, and 20 for a placeholder.
                                    If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                        dblRate = 20
                                        blnEduCess = False
                                        blnSC = False
                                        dblSCRate = 0
                                    Else
                                        dblRate = 11.33
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.1
                                    End If
                                End If
                            Else
                                dblRate = 10.3
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        End If
                    ' Base 15: 15 × 1.05 × 1.03 = 16.2225, 15 × 1.02 × 1.03 = 15.759, and 15 ×
                    ' 1.03 = 15.45.
                    Case "Short-term capital-gains under section 111A"
                        If strStatus = "Foreign Company" Then
                            If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                dblRate = 20
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            ElseIf dblAmtPay > 100000000 Then    'Rs.10 cr
                                dblRate = 16.2225
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.05
                            ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                                dblRate = 15.759
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 15.45
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        Else
                            If dblAmtPay > 10000000 Then      'Rs.1 cr
                                ' Trace: non-foreign payee, strFY "2017-2018", dblAmtPay
                                ' 3,00,00,000. A at index 3 gives 15 × 1.12 × 1.03 = 17.304; any
                                ' other letter gives 15 × 1.15 × 1.03 = 17.7675.
                                If strFY >= "2016-2017" Then
                                    If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                        dblRate = 20
                                        blnEduCess = False
                                        blnSC = False
                                        dblSCRate = 0
                                    ElseIf strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                        dblRate = 17.304
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    Else
                                        dblRate = 17.7675
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    End If
                                ElseIf strFY >= "2015-2016" Then
                                    If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                        dblRate = 20
                                        blnEduCess = False
                                        blnSC = False
                                        dblSCRate = 0
                                    Else
                                        dblRate = 17.304
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    End If
                                Else
                                    If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                        dblRate = 20
                                        blnEduCess = False
                                        blnSC = False
                                        dblSCRate = 0
                                    Else
                                        ' Earlier years above 1 crore: 15 × 1.10 × 1.03 = 16.995
                                        ' with dblSCRate 0.1.
                                        dblRate = 16.995
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.1
                                    End If
                                End If
                            Else
                                ' Unlike the long-term case above, the missing-PAN 20 also applies
                                ' at or below 1 crore.
                                If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                    dblRate = 20
                                    blnEduCess = False
                                    blnSC = False
                                    dblSCRate = 0
                                Else
                                    dblRate = 15.45
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            End If

                        End If
                    ' Same base-20 table as 94E and 96D, with no PAN-status test in either payee
                    ' branch.
                    Case "Long-term capital gains [not being covered by Sec10(33), 10(36) & 10(38)]"
                        If strStatus = "Foreign Company" Then
                            If dblAmtPay > 100000000 Then    'Rs.10 cr
                                dblRate = 21.63
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.05
                            ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                                dblRate = 21.012
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 20.6
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        Else
                            ' Trace: non-foreign payee, strFY "2014-2015", dblAmtPay 1,50,00,000.
                            ' It is above 1 crore and below both year tests, so the result is
                            ' 22.66 with dblSCRate 0.1.
                            If dblAmtPay > 10000000 Then      'Rs.1 cr
                                If strFY >= "2016-2017" Then
                                    If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                        dblRate = 23.072
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    Else
                                        dblRate = 23.69
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    End If
                                ElseIf strFY >= "2015-2016" Then
                                    dblRate = 23.072
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.12
                                Else
                                    dblRate = 22.66
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.1
                                End If
                            Else
                                dblRate = 20.6
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        End If
                    ' Same base-20 table again. The Case text must stay identical to the caller's
                    ' string, spelling included, or nothing matches.
                    Case "Income by way of interst payable by Govt./Indian concern on money borrowed or debt incurred by Govt. or Indian concern in foreign currency"
                        If strStatus = "Foreign Company" Then
                            If dblAmtPay > 100000000 Then    'Rs.10 cr
                                dblRate = 21.63
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.05
                            ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                                dblRate = 21.012
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 20.6
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        Else
                            ' The decisions match the previous case tier for tier. Any inputs
                            ' traced through either case give the same figure, and the same
                            ' outputs are written.
                            If dblAmtPay > 10000000 Then      'Rs.1 cr
                                If strFY >= "2016-2017" Then
                                    If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                        dblRate = 23.072
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    Else
                                        dblRate = 23.69
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    End If
                                ElseIf strFY >= "2015-2016" Then
                                    dblRate = 23.072
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.12
                                Else
                                    dblRate = 22.66
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.1
                                End If
                            Else
                                dblRate = 20.6
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        End If
                    ' From 2015-2016 royalty uses base 10 with a missing-PAN override of 20.
                    ' Earlier years use base 25 and have no PAN test.
                    Case "Royalty"
                        If strFY >= "2015-2016" Then
                            ' Trace: foreign company, strFY "2016-2017", PAN "PANNOTAVBL", any
                            ' amount: 20 with cess and surcharge cleared. The placeholder test
                            ' comes before the amount is read.
                            If strStatus = "Foreign Company" Then
                                If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                    dblRate = 20
                                    blnEduCess = False
                                    blnSC = False
                                    dblSCRate = 0
                                ElseIf dblAmtPay > 100000000 Then    'Rs.10 cr
                                    dblRate = 10.815
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.05
                                ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                                    dblRate = 10.506
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.02
                                Else
                                    dblRate = 10.3
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            Else
                                ' From 2016-2017 non-foreign payees get the surcharge whatever the
                                ' amount; this path has no 1-crore test. The missing-PAN override
                                ' still comes first.
                                If strFY >= "2016-2017" Then
                                    ' Trace: resident, strFY "2016-2017", dblAmtPay 50,000, real
                                    ' PAN with C at index 3. With no amount test on this path, the
                                    ' result is 11.845 with dblSCRate 0.15 even for this small
                                    ' sum.
                                    If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                        dblRate = 20
                                        blnEduCess = False
                                        blnSC = False
                                        dblSCRate = 0
                                    ElseIf strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                        dblRate = 11.536
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    Else
                                        dblRate = 11.845
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    End If
                                Else
                                    ' 2015-2016 keeps the 1-crore threshold, with a flat 12%
                                    ' surcharge above it: 10 × 1.12 × 1.03 = 11.536.
                                    If dblAmtPay > 10000000 Then      'Rs.1 cr
                                        ' Trace: strFY "2015-2016", non-foreign payee, real PAN.
                                        ' 1,20,00,000 gives 11.536 with dblSCRate 0.12; the same
                                        ' PAN at 80,00,000 goes to the Else and gets 10.3 with
                                        ' cess only.
                                        If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                            dblRate = 20
                                            blnEduCess = False
                                            blnSC = False
                                            dblSCRate = 0
                                        Else
                                            dblRate = 11.536
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.12
                                        End If
                                    Else
                                        If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                            dblRate = 20
                                            blnEduCess = False
                                            blnSC = False
                                            dblSCRate = 0
                                        Else
                                            dblRate = 10.3
                                            blnEduCess = True
                                            blnSC = False
                                            dblSCRate = 0
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' Base 25: 25 × 1.05 × 1.03 = 27.0375, 25 × 1.02 × 1.03 = 26.265, and
                            ' 25 × 1.03 = 25.75.
                            If strStatus = "Foreign Company" Then
                                If dblAmtPay > 100000000 Then    'Rs.10 cr
                                    ' Before 2015-2016 foreign companies are not PAN-screened. A
                                    ' placeholder PAN that reaches this arm still gets 27.0375,
                                    ' 26.265 or 25.75 according to the amount.
                                    dblRate = 27.0375
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.05
                                ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                                    dblRate = 26.265
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.02
                                Else
                                    dblRate = 25.75
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            Else
                                If dblAmtPay > 10000000 Then      'Rs.1 cr
                                    ' 25 × 1.10 × 1.03 = 28.325, one surcharge rate for every PAN.
                                    dblRate = 28.325
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.1
                                Else
                                    dblRate = 25.75
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            End If
                        End If
                    ' Fees for technical services repeat the royalty table line for line, so a
                    ' change to one belongs in both.
                    Case "Fees for technical services where the agreement is made on or after April 1, 1976"
                        If strFY >= "2015-2016" Then
                            ' Trace: foreign company, strFY "2015-2016", real PAN, dblAmtPay
                            ' 12,00,00,000: above 10 crore, so 10.815 with dblSCRate 0.05.
                            If strStatus = "Foreign Company" Then
                                If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                    dblRate = 20
                                    blnEduCess = False
                                    blnSC = False
                                    dblSCRate = 0
                                ElseIf dblAmtPay > 100000000 Then    'Rs.10 cr
                                    dblRate = 10.815
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.05
                                ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                                    dblRate = 10.506
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.02
                                Else
                                    dblRate = 10.3
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            Else
                                If strFY >= "2016-2017" Then
                                    If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                        dblRate = 20
                                        blnEduCess = False
                                        blnSC = False
                                        dblSCRate = 0
                                    ElseIf strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                        dblRate = 11.536
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    Else
                                        dblRate = 11.845
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    End If
                                Else
                                    If dblAmtPay > 10000000 Then      'Rs.1 cr
                                        If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                            dblRate = 20
                                            blnEduCess = False
                                            blnSC = False
                                            dblSCRate = 0
                                        Else
                                            dblRate = 11.536
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.12
                                        End If
                                    Else
                                        If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                            dblRate = 20
                                            blnEduCess = False
                                            blnSC = False
                                            dblSCRate = 0
                                        Else
                                            dblRate = 10.3
                                            blnEduCess = True
                                            blnSC = False
                                            dblSCRate = 0
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' Trace: strFY "2014-2015", non-foreign payee, dblAmtPay 2,00,00,000:
                            ' 28.325 = 25 × 1.10 × 1.03 with dblSCRate 0.1, and the PAN is not
                            ' read.
                            If strStatus = "Foreign Company" Then
                                If dblAmtPay > 100000000 Then    'Rs.10 cr
                                    dblRate = 27.0375
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.05
                                ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                                    dblRate = 26.265
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.02
                                Else
                                    dblRate = 25.75
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            Else
                                If dblAmtPay > 10000000 Then      'Rs.1 cr
                                    dblRate = 28.325
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.1
                                Else
                                    dblRate = 25.75
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            End If
                        End If
                    ' Base 40 for foreign companies: 40 × 1.05 × 1.03 = 43.26, 40 × 1.02 × 1.03 =
                    ' 42.024, and 40 × 1.03 = 41.2.
                    Case "Any other income"
                        ' Foreign companies get the base-40 tiers in every year. Neither strFY nor
                        ' the PAN is read in this arm.
                        If strStatus = "Foreign Company" Then
                            If dblAmtPay > 100000000 Then    'Rs.10 cr
                                dblRate = 43.26
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.05
                            ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                                dblRate = 42.024
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.02
                            Else
                                dblRate = 41.2
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        Else
                            ' Other payees use base 30. From 2016-2017 the surcharge applies at
                            ' any amount: 30 × 1.12 × 1.03 = 34.608 for F, T or A at index 3, and
                            ' 30 × 1.15 × 1.03 = 35.535 for any other letter.
                            If strFY >= "2016-2017" Then
                                ' Trace: resident, strFY "2017-2018", dblAmtPay 10,000, PAN with P
                                ' at index 3: 35.535 with dblSCRate 0.15. With F at index 3 the
                                ' result is 34.608, as in the summary example.
                                If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                    dblRate = 34.608
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.12
                                Else
                                    dblRate = 35.535
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.15
                                End If
                            Else
                                ' Before 2016-2017 the 1-crore test applies. Above it, 2015-2016
                                ' gives 30 × 1.12 × 1.03 = 34.608 and earlier years give 30 × 1.10
                                ' × 1.03 = 33.99. At or below it the rate is 30 × 1.03 = 30.9.
                                If dblAmtPay > 10000000 Then
                                    If strFY >= "2015-2016" Then
                                        dblRate = 34.608
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    Else
                                        dblRate = 33.99
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.1
                                    End If
                                Else
                                    ' Trace: strFY "2014-2015", dblAmtPay 90,00,000: at or below 1
                                    ' crore, so 30.9 with cess only. Every year before 2016-2017
                                    ' gives the same figure for this amount.
                                    dblRate = 30.9
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            End If
                        End If
                End Select
            ' 96A always yields 0 and leaves the cess and surcharge outputs as passed.
            Case "96A"
                dblRate = 0
            ' 96B and 96C use base 10, with the missing-PAN 20 override in every tier of both
            ' payee branches.
            Case "96B", "96C"
                ' Trace: foreign company, real PAN, dblAmtPay 50,00,000: 10.3 with cess only. At
                ' 2,00,00,000 the result is 10.506 with dblSCRate 0.02.
                If strStatus = "Foreign Company" Then
                    If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                        dblRate = 20
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    ElseIf dblAmtPay > 100000000 Then    'Rs.10 cr
                        dblRate = 10.815
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.05
                    ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                        dblRate = 10.506
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.02
                    Else
                        dblRate = 10.3
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                Else
                    ' The placeholder test is written out separately in each year tier and in the
                    ' lower-amount arm. A change to the list of placeholder texts has to reach
                    ' every copy, here and in each other section that screens the PAN.
                    If dblAmtPay > 10000000 Then      'Rs.1 cr
                        If strFY >= "2016-2017" Then
                            If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                dblRate = 20
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            ElseIf strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                dblRate = 11.536
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 11.845
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.15
                            End If
                        ElseIf strFY >= "2015-2016" Then
                            If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                dblRate = 20
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            Else
                                dblRate = 11.536
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            End If
                        Else
                            If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                dblRate = 20
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            Else
                                ' Earlier years above 1 crore: 11.33 = 10 × 1.10 × 1.03 with
                                ' dblSCRate 0.1.
                                dblRate = 11.33
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.1
                            End If
                        End If
                    Else
                        If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                            dblRate = 20
                            blnEduCess = False
                            blnSC = False
                            dblSCRate = 0
                        Else
                            dblRate = 10.3
                            blnEduCess = True
                            blnSC = False
                            dblSCRate = 0
                        End If
                    End If
                End If
            ' 96D uses the base-20 table with no PAN-status test.
            Case "96D"
                ' Trace: non-foreign payee, strFY "2016-2017", dblAmtPay 2,00,00,000, F at index
                ' 3: 23.072 with dblSCRate 0.12. These figures are the same as 94E's for the same
                ' inputs.
                If strStatus = "Foreign Company" Then
                    If dblAmtPay > 100000000 Then    'Rs.10 cr
                        dblRate = 21.63
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.05
                    ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                        dblRate = 21.012
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.02
                    Else
                        dblRate = 20.6
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                Else
                    If dblAmtPay > 10000000 Then      'Rs.1 cr
                        If strFY >= "2016-2017" Then
                            If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                dblRate = 23.072
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 23.69
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.15
                            End If
                        ElseIf strFY >= "2015-2016" Then
                            dblRate = 23.072
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.12
                        Else
                            dblRate = 22.66
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.1
                        End If
                    Else
                        dblRate = 20.6
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                End If
            ' 4LB, 4LC and 4LD use base 5 with the missing-PAN 20 override. The grossed-up figures
            ' match section I: 5.4075, 5.253, 5.15, 5.768, 5.9225 and 5.665.
            Case "4LB", "4LC", "4LD"
                If strStatus = "Foreign Company" Then
                    If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                        dblRate = 20
                        blnEduCess = False
                        blnSC = False
                        dblSCRate = 0
                    ElseIf dblAmtPay > 100000000 Then    'Rs.10 cr
                        dblRate = 5.4075
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.05
                    ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                        dblRate = 5.253
                        blnEduCess = True
                        blnSC = True
                        dblSCRate = 0.02
                    Else
                        dblRate = 5.15
                        blnEduCess = True
                        blnSC = False
                        dblSCRate = 0
                    End If
                Else
                    ' Trace: non-foreign payee, strFY "2015-2016", dblAmtPay 3,00,00,000, PAN
                    ' "PANAPPLIED": 20 with cess and surcharge cleared. A real PAN in the same
                    ' case gets 5.768.
                    If dblAmtPay > 10000000 Then      'Rs.1 cr
                        If strFY >= "2016-2017" Then
                            If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                dblRate = 20
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            ElseIf strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                dblRate = 5.768
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            Else
                                dblRate = 5.9225
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.15
                            End If
                        ElseIf strFY >= "2015-2016" Then
                            If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                dblRate = 20
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            Else
                                dblRate = 5.768
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.12
                            End If
                        Else
                            If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                dblRate = 20
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            Else
                                dblRate = 5.665
                                blnEduCess = True
                                blnSC = True
                                dblSCRate = 0.1
                            End If
                        End If
                    Else
                        ' At or below 1 crore the PAN screen still applies, so a placeholder gets
                        ' 20 at every amount in this section.
                        If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                            dblRate = 20
                            blnEduCess = False
                            blnSC = False
                            dblSCRate = 0
                        Else
                            dblRate = 5.15
                            blnEduCess = True
                            blnSC = False
                            dblSCRate = 0
                        End If
                    End If
                End If
            Case "4BA"
                ' Only 27Q gets the tiered base-5 table. Any other form gets a flat 10 with cess
                ' and surcharge off.
                If strForm = "27Q" Then
                    ' Trace: form 27Q, foreign company, real PAN, dblAmtPay 20,00,000: 5.15 with
                    ' cess only.
                    If strStatus = "Foreign Company" Then
                        If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                            dblRate = 20
                            blnEduCess = False
                            blnSC = False
                            dblSCRate = 0
                        ElseIf dblAmtPay > 100000000 Then    'Rs.10 cr
                            dblRate = 5.4075
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.05
                        ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                            dblRate = 5.253
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.02
                        Else
                            dblRate = 5.15
                            blnEduCess = True
                            blnSC = False
                            dblSCRate = 0
                        End If
                    Else
                        ' The PAN-status test sits before the amount tiers, so a missing PAN gives
                        ' 20 at every amount.
                        If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                            dblRate = 20
                            blnEduCess = False
                            blnSC = False
                            dblSCRate = 0
                        Else
                            ' Trace: form 27Q, resident, real PAN, strFY "2014-2015", dblAmtPay
                            ' 2,00,00,000: 5.665 = 5 × 1.10 × 1.03 with dblSCRate 0.1.
                            If dblAmtPay > 10000000 Then      'Rs.1 cr
                                If strFY >= "2016-2017" Then
                                    If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                        dblRate = 5.768
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.12
                                    Else
                                        dblRate = 5.9225
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.15
                                    End If
                                ElseIf strFY >= "2015-2016" Then
                                    dblRate = 5.768
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.12
                                Else
                                    dblRate = 5.665
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.1
                                End If
                            Else
                                dblRate = 5.15
                                blnEduCess = True
                                blnSC = False
                                dblSCRate = 0
                            End If
                        End If
                    End If
                Else
                    ' Outside 27Q, 4BA reads neither status, amount nor PAN.
                    dblRate = 10
                    blnEduCess = False
                    blnSC = False
                    dblSCRate = 0
                End If
            Case "LBB"
                ' On 27Q, LBB also depends on the payment date. On or after the cutoff the base is
                ' 40 for foreign companies and 30 for others. Before it, or with no usable date,
                ' the base is 10.
                If strForm = "27Q" Then
                    ' Each foreign-company amount tier repeats the same date test and placeholder
                    ' test, so the cutoff text and the placeholder list each appear once per tier.
                    If strStatus = "Foreign Company" Then
                        If dblAmtPay > 100000000 Then    'Rs.10 cr
                            ' On or after the cutoff the missing-PAN override is not applied. It
                            ' is tested only on the base-10 paths taken before the cutoff or with
                            ' no usable date.
                            If IsDate(strPaymentDate) Then
                                ' 43.26 = 40 × 1.05 × 1.03 on or after the cutoff, and 10.815 = 10
                                ' × 1.05 × 1.03 before it.
                                If CDate(strPaymentDate) >= CDate("01/06/2016") Then
                                    dblRate = 43.26
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.05
                                Else
                                    If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                        dblRate = 20
                                        blnEduCess = False
                                        blnSC = False
                                        dblSCRate = 0
                                    Else
                                        dblRate = 10.815
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.05
                                    End If
                                End If
                            Else
                                ' With no usable date this arm behaves as if the payment came
                                ' before the cutoff: first the PAN screen, then the base-10
                                ' figure.
                                If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                    dblRate = 20
                                    blnEduCess = False
                                    blnSC = False
                                    dblSCRate = 0
                                Else
                                    dblRate = 10.815
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.05
                                End If
                            End If
                        ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                            If IsDate(strPaymentDate) Then
                                ' 42.024 = 40 × 1.02 × 1.03 on or after the cutoff, and 10.506 =
                                ' 10 × 1.02 × 1.03 before it.
                                If CDate(strPaymentDate) >= CDate("01/06/2016") Then
                                    dblRate = 42.024
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.02
                                Else
                                    If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                        dblRate = 20
                                        blnEduCess = False
                                        blnSC = False
                                        dblSCRate = 0
                                    Else
                                        dblRate = 10.506
                                        blnEduCess = True
                                        blnSC = True
                                        dblSCRate = 0.02
                                    End If
                                End If
                            Else
                                If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                    dblRate = 20
                                    blnEduCess = False
                                    blnSC = False
                                    dblSCRate = 0
                                Else
                                    dblRate = 10.506
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.02
                                End If
                            End If
                        Else
                            If IsDate(strPaymentDate) Then
                                ' Foreign companies at or below 1 crore: 41.2 = 40 × 1.03 on or
                                ' after the cutoff, and 10.3 before it.
                                If CDate(strPaymentDate) >= CDate("01/06/2016") Then
                                    dblRate = 41.2
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                Else
                                    If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                        dblRate = 20
                                        blnEduCess = False
                                        blnSC = False
                                        dblSCRate = 0
                                    Else
                                        dblRate = 10.3
                                        blnEduCess = True
                                        blnSC = False
                                        dblSCRate = 0
                                    End If
                                End If
                            Else
                                If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                    dblRate = 20
                                    blnEduCess = False
                                    blnSC = False
                                    dblSCRate = 0
                                Else
                                    dblRate = 10.3
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            End If
                        End If
                    Else
                        If dblAmtPay > 10000000 Then      'Rs.1 cr
                            ' The payment-date split exists only from 2016-2017. Above 1 crore,
                            ' 2015-2016 and earlier years take the base-10 rates whatever the
                            ' date.
                            If strFY >= "2016-2017" Then
                                ' Trace: form 27Q, resident, strFY "2016-2017", dblAmtPay
                                ' 2,00,00,000, A at index 3. A date on or after the cutoff gives
                                ' 34.608 with dblSCRate 0.12; the same payment dated earlier gives
                                ' 11.536.
                                If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                    If IsDate(strPaymentDate) Then
                                        ' 34.608 = 30 × 1.12 × 1.03 on or after the cutoff, and
                                        ' 11.536 = 10 × 1.12 × 1.03 before it.
                                        If CDate(strPaymentDate) >= CDate("01/06/2016") Then
                                            dblRate = 34.608
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.12
                                        Else
                                            If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                                dblRate = 20
                                                blnEduCess = False
                                                blnSC = False
                                                dblSCRate = 0
                                            Else
                                                dblRate = 11.536
                                                blnEduCess = True
                                                blnSC = True
                                                dblSCRate = 0.12
                                            End If
                                        End If
                                    Else
                                        If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                            dblRate = 20
                                            blnEduCess = False
                                            blnSC = False
                                            dblSCRate = 0
                                        Else
                                            dblRate = 11.536
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.12
                                        End If
                                    End If
                                Else
                                    ' Letters other than F, T or A: 35.535 = 30 × 1.15 × 1.03 on
                                    ' or after the cutoff, and 11.845 = 10 × 1.15 × 1.03 before it
                                    ' or with no usable date.
                                    If IsDate(strPaymentDate) Then
                                        If CDate(strPaymentDate) >= CDate("01/06/2016") Then
                                            dblRate = 35.535
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.15
                                        Else
                                            If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                                dblRate = 20
                                                blnEduCess = False
                                                blnSC = False
                                                dblSCRate = 0
                                            Else
                                                dblRate = 11.845
                                                blnEduCess = True
                                                blnSC = True
                                                dblSCRate = 0.15
                                            End If
                                        End If
                                    Else
                                        If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                            dblRate = 20
                                            blnEduCess = False
                                            blnSC = False
                                            dblSCRate = 0
                                        Else
                                            dblRate = 11.845
                                            blnEduCess = True
                                            blnSC = True
                                            dblSCRate = 0.15
                                        End If
                                    End If
                                End If
                            ElseIf strFY >= "2015-2016" Then
                                ' 2015-2016 above 1 crore: 11.536 for a real PAN, with no date or
                                ' letter test.
                                If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                    dblRate = 20
                                    blnEduCess = False
                                    blnSC = False
                                    dblSCRate = 0
                                Else
                                    dblRate = 11.536
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.12
                                End If
                            Else
                                ' Earlier years above 1 crore: 11.33 = 10 × 1.10 × 1.03 for a real
                                ' PAN, and 20 for a placeholder.
                                If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                    dblRate = 20
                                    blnEduCess = False
                                    blnSC = False
                                    dblSCRate = 0
                                Else
                                    dblRate = 11.33
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.1
                                End If
                            End If
                        Else
                            ' At or below 1 crore: 30.9 = 30 × 1.03 on or after the cutoff, and
                            ' 10.3 = 10 × 1.03 before it or with no usable date.
                            If IsDate(strPaymentDate) Then
                                If CDate(strPaymentDate) >= CDate("01/06/2016") Then
                                    dblRate = 30.9
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                Else
                                    If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                        dblRate = 20
                                        blnEduCess = False
                                        blnSC = False
                                        dblSCRate = 0
                                    Else
                                        dblRate = 10.3
                                        blnEduCess = True
                                        blnSC = False
                                        dblSCRate = 0
                                    End If
                                End If
                            Else
                                If strPAN.ToUpper = "PANINVALID" Or strPAN.ToUpper = "PANNOTAVBL" Or strPAN.ToUpper = "PANAPPLIED" Or strPAN.ToUpper = "" Then
                                    dblRate = 20
                                    blnEduCess = False
                                    blnSC = False
                                    dblSCRate = 0
                                Else
                                    dblRate = 10.3
                                    blnEduCess = True
                                    blnSC = False
                                    dblSCRate = 0
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Forms other than 27Q get a flat 10 for LBB with cess and surcharge off.
                    dblRate = 10
                    blnEduCess = False
                    blnSC = False
                    dblSCRate = 0
                End If
            ' LBC on 27Q uses base 40 for foreign companies and base 30 for others, with the usual
            ' tiers. It has no payment-date test.
            Case "LBC"
                If strForm = "27Q" Then
                    ' Trace: form 27Q, foreign company, dblAmtPay 5,00,00,000: above 1 crore but
                    ' not above 10 crore, so 42.024 = 40 × 1.02 × 1.03 with dblSCRate 0.02.
                    If strStatus = "Foreign Company" Then
                        If dblAmtPay > 100000000 Then    'Rs.10 cr
                            dblRate = 43.26
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.05
                        ElseIf dblAmtPay > 10000000 Then 'Rs.1 cr
                            dblRate = 42.024
                            blnEduCess = True
                            blnSC = True
                            dblSCRate = 0.02
                        Else
                            dblRate = 41.2
                            blnEduCess = True
                            blnSC = False
                            dblSCRate = 0
                        End If
                    Else
                        ' Above 1 crore, years before 2016-2017 give 0 with cess and surcharge
                        ' off. At or below 1 crore the rate is 30.9 = 30 × 1.03 in every year.
                        If dblAmtPay > 10000000 Then      'Rs.1 cr
                            If strFY >= "2016-2017" Then
                                ' Trace: strFY "2016-2017", dblAmtPay 2,00,00,000: T at index 3
                                ' gives 34.608; C at index 3 gives 35.535.
                                If strPAN.Substring(3, 1) = "F" Or strPAN.Substring(3, 1) = "T" Or strPAN.Substring(3, 1) = "A" Then
                                    dblRate = 34.608
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.12
                                Else
                                    dblRate = 35.535
                                    blnEduCess = True
                                    blnSC = True
                                    dblSCRate = 0.15
                                End If
                            Else
                                dblRate = 0
                                blnEduCess = False
                                blnSC = False
                                dblSCRate = 0
                            End If
                        Else
                            dblRate = 30.9
                            blnEduCess = True
                            blnSC = False
                            dblSCRate = 0
                        End If
                    End If
                Else
                    ' Outside 27Q, an empty PAN gives 30, P or H at index 3 gives 25, and any
                    ' other character gives 30, all without cess or surcharge.
                    If strPAN = "" Then
                        ' The empty-string test keeps an empty PAN out of the Substring call
                        ' below. A placeholder text is not caught here and is read by its fourth
                        ' character.
                        dblRate = 30
                    Else
                        If strPAN.Substring(3, 1) = "P" Or strPAN.Substring(3, 1) = "H" Then
                            dblRate = 25
                        Else
                            dblRate = 30
                        End If
                    End If
                    ' The three outputs are cleared once, after the inner If, so every non-27Q
                    ' path through LBC returns with cess and surcharge off.
                    blnEduCess = False
                    blnSC = False
                    dblSCRate = 0
                End If
        End Select
' Normal completion and the error handler both leave through here, so the outputs keep whatever
' was assigned before a failure.
SaveExit:
        ' Stops a normal finish from running on into the handler below.
        Exit Sub
' Reached only through the On Error GoTo set at the top.
SaveErr:
        ' The message box blocks until dismissed. The error is not raised to the caller.
        MsgBox("Error at GetTDSTCSRate : " & Err.Description.ToString)
        ' Resume clears the error state before leaving, so the caller continues as after a normal
        ' return.
        Resume SaveExit
    End Sub

End Module
