' Converts one split deductee-detail record from a TDS return text file into a new row of the
' non-resident deductee DataTable. Field positions depend on the layout. When the return type
' combo shows "Revised" or strTypeOfFile is "Consolidate", every field from index 33 onward sits
' one place later than in the regular layout. The record's section code and remittance code become
' section, nature-of-payment and nature-of-remittance texts, amounts are converted with Val, and
' the deductee status is taken from the PAN. The row also reads the form's combos and labels and
' lnFileChallanID, so those must already hold the values for the return being imported. The row is
' added to the table only after every column is filled.
Imports ObtaNex.GenFun
Imports System.Windows.Forms
Imports System.IO
Imports ObtaNex.GSTR1
Imports FarPoint.CalcEngine
Imports ObtaNex.TRACETDS

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FVUFields holds the record's fields by zero-based index, and dtTDS must have every column
    ''' named below, otherwise the assignment raises an error. The method appends exactly one row
    ''' when it succeeds and none when it fails.
    ''' </summary>
    Private Sub ReadDeducteeDetails(FVUFields() As String, ByRef dtTDS As DataTable)

        ' Any runtime error jumps to ErrProc, for example an index past the end of a short
        ' FVUFields array or a missing column. That path shows a message and exits, and because
        ' Rows.Add is the last step, a failed record leaves dtTDS unchanged.
        On Error GoTo ErrProc
        ' DoEvents lets the status label repaint while a long import runs on the UI thread.
        Application.DoEvents()
        ' The record counter is shown plus one, so the first record reads 1. It is only displayed
        ' here and is never incremented in this method.
        lblStatus.Text = "Importing TDS Record :" & (lnDeducteeDetailRecordNo + 1).ToString

        Dim drTDS As DataRow
        Dim strReturnSecCode As String
        Dim strFormFieldName As String = ""
        Dim strNatureOfRemittance As String

        ' NewRow gives a row with the table's columns that stays detached until Rows.Add at the
        ' end, so a half-filled row never reaches the table.
        drTDS = dtTDS.NewRow
        drTDS("AssesseeNo") = Val(lblAssesseeNo.Text)
        drTDS("Quarter") = cboQuarter.Text

        drTDS("ReturnType") = cboReturnType.Text
        ' Surrounding whitespace and every double quote are removed, so a quoted name is stored as
        ' its bare text.
        drTDS("DeducteeName") = FVUFields(12).Trim.Replace("""", "")
        drTDS("PAN") = FVUFields(9)
        ' Rebuilds a ddmmyyyy field as dd/mm/yyyy, for example "05062023" becomes "05/06/2023".
        ' The slicing assumes exactly eight characters.
        drTDS("PaymentDate") = Strings.Left(FVUFields(22), 2) & "/" & Mid(FVUFields(22), 3, 2) & "/" & Strings.Right(FVUFields(22), 4)

        'PaymentDate in Annexture I of Online CSI File Questionable
        drTDS("DeductionDate") = Strings.Left(FVUFields(23), 2) & "/" & Mid(FVUFields(23), 3, 2) & "/" & Strings.Right(FVUFields(23), 4)

        ' The Revised/Consolidate layout carries one extra field before the section code, so the
        ' section code is read from 33 instead of 32. The same one-place shift applies to every
        ' later index used in this method.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            strReturnSecCode = FVUFields(33)
        Else
            strReturnSecCode = FVUFields(32)
        End If
        ' The remittance code read here drives both the 195 sub-mapping and the
        ' nature-of-remittance mapping below.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            strFormFieldName = FVUFields(36)
        Else
            strFormFieldName = FVUFields(35)
        End If

        ' Maps the file's short section code to the full section number shown in TDSSection and a
        ' nature-of-payment text. ReturnSecCode keeps the short code so the value can be matched
        ' back to the file.
        Select Case strReturnSecCode
            Case "94E"

                drTDS("TDSSection") = "194E"
                drTDS("NatureOfPayment") = "Payment to a non-resident foreign citizen sportsman/entertainer or non-resident sports association"
                drTDS("ReturnSecCode") = "94E"
                drTDS("NatureOfRemittance") = "94E"

            ' For code 195 the section and nature of payment depend on the remittance code. Codes
            ' 11 and 37 are stored as section 194E while ReturnSecCode stays "195".
            Case "195"
                Select Case strFormFieldName
                    Case "11"

                        drTDS("TDSSection") = "194E"
                        drTDS("NatureOfPayment") = "Payment to a non-resident foreign citizen sportsman/entertainer or non-resident sports association"
                        drTDS("ReturnSecCode") = "195"
                    Case "16"

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = ""
                        drTDS("ReturnSecCode") = "195"
                    Case "21"

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = "Fees for technical services where the agreement is made on or after April 1, 1976"
                        drTDS("ReturnSecCode") = "195"
                    Case "27"

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = "Income by way of interst payable by Govt./Indian concern on money borrowed or debt incurred by Govt. or Indian concern in foreign currency"
                        drTDS("ReturnSecCode") = "195"
                    Case "28"

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = "Income from Foreign exchange assets payable to an Indian citizen"
                        drTDS("ReturnSecCode") = "195"
                    Case "31"

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = "Long-term capital gains [not being covered by Sec10(33), 10(36) & 10(38)]"
                        drTDS("ReturnSecCode") = "195"
                    Case "37"

                        drTDS("TDSSection") = "194E"
                        drTDS("NatureOfPayment") = "Payment to a non-resident foreign citizen sportsman/entertainer or non-resident sports association"
                        drTDS("ReturnSecCode") = "195"
                    Case "49"

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = "Royalty"
                        drTDS("ReturnSecCode") = "195"
                    Case "52"

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = "Short-term capital-gains under section 111A"
                        drTDS("ReturnSecCode") = "195"
                    Case "63"

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = ""
                        drTDS("ReturnSecCode") = "195"
                    Case "64"

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = ""
                        drTDS("ReturnSecCode") = "195"
                    Case "66"

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = "LONG TERM CAPITAL GAIN U/S 115E IN CASE OF NON RESIDENT INDIAN CITIZEN"
                        drTDS("ReturnSecCode") = "195"
                    Case "67"

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = "LONG TERM CAPITAL GAIN U/S 112(1)(C)(III)"
                        drTDS("ReturnSecCode") = "195"
                    Case "68"

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = "LONG TERM CAPITAL GAIN U/S 112"
                        drTDS("ReturnSecCode") = "195"
                    Case "69"

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = "LONG TERM CAPITAL GAIN U/S 112A"
                        drTDS("ReturnSecCode") = "195"

                    Case "70"

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = "SHORT TERM CAPITAL GAINS"
                        drTDS("ReturnSecCode") = "195"

                    Case "99"

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = "Any other income"
                        drTDS("ReturnSecCode") = "195"
                    ' Any remittance code not listed above, including an empty one, is treated as
                    ' "Any other income" under 195.
                    Case Else

                        drTDS("TDSSection") = "195"
                        drTDS("NatureOfPayment") = "Any other income"
                        drTDS("ReturnSecCode") = "195"
                End Select

            Case "96B"

                drTDS("TDSSection") = "196B"
                drTDS("NatureOfPayment") = "Income from units (including LTCG on transfer of such units) to an offshore fund"
                drTDS("ReturnSecCode") = "96B"

            Case "96C"

                drTDS("TDSSection") = "196C"
                drTDS("NatureOfPayment") = "Income from foreign currency bonds or GDR (including LTCG on transfer of such bonds) (not being dividend)"
                drTDS("ReturnSecCode") = "96C"

            Case "96D"

                drTDS("TDSSection") = "196D"
                drTDS("NatureOfPayment") = "Income of Foreign Institutional Investors from securities (not being dividend, STCG or LTCG)"
                drTDS("ReturnSecCode") = "96D"

            Case "4LB"

                drTDS("TDSSection") = "194LB"
                drTDS("NatureOfPayment") = "Payment / Credit by way of interest by infrastructure debt fund"
                drTDS("ReturnSecCode") = "4LB"

            Case "4LC"

                drTDS("TDSSection") = "194LC"
                drTDS("NatureOfPayment") = "Payment / Credit of interest by an Indian specified company on foreign currency approved loan/ long-term infrastruture bonds from outside India"
                drTDS("ReturnSecCode") = "4LC"

            Case "4LD"

                drTDS("TDSSection") = "194LD"
                drTDS("NatureOfPayment") = "Interest on a rupee denominated bond of an Indian company or Government Security"
                drTDS("ReturnSecCode") = "4LD"

            Case "4BA"

                drTDS("TDSSection") = "194LBA"
                drTDS("NatureOfPayment") = "Payment of the nature referred to in section 10(23FC) by business trust to unit holders"
                drTDS("ReturnSecCode") = "4BA"

            Case "LBB"

                drTDS("TDSSection") = "194LBB"
                drTDS("NatureOfPayment") = "Income in respect of units of investment fund"
                drTDS("ReturnSecCode") = "LBB"

            Case "2AA"

                drTDS("TDSSection") = "192A"
                drTDS("NatureOfPayment") = "Payment of AccumulatedBalance Due - to an Employee by EPF"
                drTDS("ReturnSecCode") = "2AA"

            Case "LBC"

                drTDS("TDSSection") = "194LBC"
                drTDS("NatureOfPayment") = "Income in respect of investment in securitization trust"
                drTDS("ReturnSecCode") = "LBC"

            Case "94N"

                drTDS("TDSSection") = "194N"
                drTDS("NatureOfPayment") = "Payment of certain amounts in cash i.e. TDS on cash withdrawal in excess of Rs 1 crore"
                drTDS("ReturnSecCode") = "94N"

            Case "LC1"

                drTDS("TDSSection") = "194LC(2)(i)and(ia)"
                drTDS("NatureOfPayment") = "Income under clause (i) and (ia) of sub-section (2) of section 194LC"
                drTDS("ReturnSecCode") = "LC1"

            Case "LC2"

                drTDS("TDSSection") = "194LC(2)(ib)"
                drTDS("NatureOfPayment") = "Income under clause (ib) of sub-section (2) of section 194LC"
                drTDS("ReturnSecCode") = "LC2"

            Case "LC3"

                drTDS("TDSSection") = "194LC(2)(ic)"
                drTDS("NatureOfPayment") = "Income under clause (ic) of sub-section (2) of section 194LC"
                drTDS("ReturnSecCode") = "LC3"

            Case "94B"

                drTDS("TDSSection") = "194B"
                drTDS("NatureOfPayment") = "Winnings from lottery or crossword puzzle, etc"
                drTDS("ReturnSecCode") = "94B"

            Case "4BP"

                drTDS("TDSSection") = "194BP"
                drTDS("NatureOfPayment") = "Winnings from  lottery or crossword puzzle, etc where consideration is made in kind or cash is not sufficient to meet the tax liability and tax has been paid before such winnings are released"
                drTDS("ReturnSecCode") = "4BP"

            Case "9BA"

                drTDS("TDSSection") = "194BA"
                drTDS("NatureOfPayment") = "Winnings from online games"
                drTDS("ReturnSecCode") = "9BA"

            Case "4AP"

                drTDS("TDSSection") = "194BAP"
                drTDS("NatureOfPayment") = "Net Winnings from online games where the net winnings are made in kind or cash is not sufficient to meet the tax liability and tax has been paid before such net winnings are release"
                drTDS("ReturnSecCode") = "4AP"


            Case "4BB"

                drTDS("TDSSection") = "194BB"
                drTDS("NatureOfPayment") = "Winnings from horse race "
                drTDS("ReturnSecCode") = "4BB"


            Case "4NC"

                drTDS("TDSSection") = "194NC"
                drTDS("NatureOfPayment") = "Payment of certain amounts in cash to co-operative societies not covered by first proviso"
                drTDS("ReturnSecCode") = "4NC"

            Case "9FT"

                drTDS("TDSSection") = "194NFT"
                drTDS("NatureOfPayment") = "First Proviso read with Third Proviso- Payment of certain amount in cash to non-filers being co-operative societies"
                drTDS("ReturnSecCode") = "9FT"


            ' An unrecognised section code is kept as is in ReturnSecCode so it is not lost, with
            ' the section and nature left blank.
            Case Else
                drTDS("TDSSection") = ""
                drTDS("NatureOfPayment") = ""
                drTDS("ReturnSecCode") = strReturnSecCode
        End Select

        '-----------
        'Populate Nature of Remittance
        '-----------
        Select Case strFormFieldName
            ' Each known remittance code maps to a text ending in a hyphen and the code itself,
            ' for example "49" gives "ROYALTY-49". This mapping also covers 71 and 72, which the
            ' 195 mapping above sends to its default branch.
            Case "11"

                drTDS("NatureOfRemittance") = "COMMISSION-11"
            Case "16"

                drTDS("NatureOfRemittance") = "DIVIDEND-16"
            Case "21"

                drTDS("NatureOfRemittance") = "FEES FOR TECHNICAL SERVICES/ FEES FOR INCLUDED SERVICES-21"
            Case "27"

                drTDS("NatureOfRemittance") = "INTEREST PAYMENT-27"
            Case "28"

                drTDS("NatureOfRemittance") = "INVESTMENT INCOME-28"
            Case "31"

                drTDS("NatureOfRemittance") = "LONG TERM CAPITAL GAINS-31"
            Case "37"

                drTDS("NatureOfRemittance") = "PAYMENTS TO SPORTS PERSON & ARTISTS-37"
            Case "49"

                drTDS("NatureOfRemittance") = "ROYALTY-49"
            Case "52"

                drTDS("NatureOfRemittance") = "SHORT TERM CAPITAL GAINS U/S 111A-52"
            Case "63"

                drTDS("NatureOfRemittance") = "WINNING FROM HORSE RACES-63"
            Case "64"

                drTDS("NatureOfRemittance") = "WINNING FROM LOTTERIES, CROSSWORD PUZZLES, CARD GAMES AND OTHER GAMES OF ANY SORT-64"
            Case "66"

                drTDS("NatureOfRemittance") = "LONG TERM CAPITAL GAIN U/S 115E IN CASE OF NON RESIDENT INDIAN CITIZEN-66"
            Case "67"

                drTDS("NatureOfRemittance") = "LONG TERM CAPITAL GAIN U/S 112(1)(C)(III)-67"
            Case "68"

                drTDS("NatureOfRemittance") = "LONG TERM CAPITAL GAIN U/S 112-68"
            Case "69"

                drTDS("NatureOfRemittance") = "LONG TERM CAPITAL GAIN U/S 112A-69"


            Case "70"

                drTDS("NatureOfRemittance") = "SHORT TERM CAPITAL GAINS-70"


            Case "71"

                drTDS("NatureOfRemittance") = "LONG-TERM CAPITAL GAINS ARISING FROM TRANSFER OF UNITS REFERRED TO IN SECTION 115AB-71"


            Case "72"

                drTDS("NatureOfRemittance") = "LONG-TERM CAPITAL GAINS ARISING FROM TRANSFER OF SUCH BOND OR GLOBAL DEPOSITORY RECEIPTS REFERRED TO IN SECTION 115AC-72"


            Case "99"

                drTDS("NatureOfRemittance") = "OTHER INCOME / OTHER (NOT IN THE NATURE OF INCOME)-99"

            ' A non-empty code outside the list falls back to the code-99 text, for example "75"
            ' is stored as the "-99" other-income text. An empty code leaves the column blank.
            Case Else
                If strFormFieldName <> "" Then
                    drTDS("NatureOfRemittance") = "OTHER INCOME / OTHER (NOT IN THE NATURE OF INCOME)-99"
                Else
                    drTDS("NatureOfRemittance") = ""
                End If
        End Select

        '--------------------
        'Populate Reason for Non deduction
        '-------------------------

        If Not FVUFields(29) = "" Then

            ' When field 29 carries a reason code, the rate in field 25 is stored as a manual rate
            ' and Rate is blanked. Without a reason, the same field goes into Rate and ManualRate
            ' is blank.
            drTDS("Rate") = ""
            drTDS("ManualRate") = Val(FVUFields(25))
        Else
            drTDS("Rate") = Val(FVUFields(25))
            drTDS("ManualRate") = ""
        End If

        ' Val returns 0 for empty or non-numeric text, so a blank amount field becomes 0 instead
        ' of raising an error.
        drTDS("AmountPaid") = Val(FVUFields(21))
        drTDS("TDS") = Val(FVUFields(13))
        drTDS("Surcharge") = Val(FVUFields(14))
        drTDS("EduCess") = Val(FVUFields(15))

        drTDS("TotalTDS") = Val(FVUFields(16))
        ' Net amount is amount paid minus total TDS, for example 50000 paid with 5000 total TDS
        ' gives 45000.
        drTDS("AmtAfterTDS") = Val(FVUFields(21)) - Val(FVUFields(16))
        ' The reason code is stored as raw text. The rate choice above depends on whether it is
        ' empty.
        drTDS("ReasonForDeduction") = FVUFields(29)
        drTDS("GrossingUp") = FVUFields(26)

        ' The Revised/Consolidate layout uses indexes one higher than the regular branch below:
        ' certificate 34, rate basis 35, acknowledgement 37 and country 38.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            drTDS("CertNo") = FVUFields(34)
            drTDS("AckNo15CA") = FVUFields(37)
            drTDS("Country") = DecodeCountry(FVUFields(38))

            ' Field 35 holds the rate basis letter: "A" for the Income Tax Act, "B" for DTAA, and
            ' anything else is blank.
            Select Case FVUFields(35)
                Case "A"
                    drTDS("RateAsPer") = "A-Income Tax Act"
                Case "B"
                    drTDS("RateAsPer") = "B-DTAA"
                Case Else
                    drTDS("RateAsPer") = ""
            End Select

            ' The trailing fields are optional, and each one is read only when the array reaches
            ' its index. Length greater than 39 means index 39 exists. Columns for fields a short
            ' record lacks are left unassigned.
            If FVUFields.Length > 39 Then
                drTDS("EmailID") = DecodeCountry(FVUFields(39))
            End If
            If FVUFields.Length > 40 Then
                drTDS("ContactNo") = DecodeCountry(FVUFields(40))
            End If

            If FVUFields.Length > 41 Then
                drTDS("Address") = DecodeCountry(FVUFields(41))
            End If

            If FVUFields.Length > 42 Then
                drTDS("TIN") = DecodeCountry(FVUFields(42))
            End If

            If FVUFields.Length > 43 Then
                ' The cash-payment amounts are stored as the raw field text in this layout,
                ' whereas the regular layout converts them with Val.
                drTDS("AmtSec194N") = FVUFields(43)
            End If
            If FVUFields.Length > 44 Then
                drTDS("AmtSec194NF20L") = FVUFields(44)
            End If
            If FVUFields.Length > 45 Then
                drTDS("AmtSec194NF1Crore") = FVUFields(45)
            End If


            '---------FY2023-2024----------------,
            If Me.lblFY.Text >= "2023-2024" Then

                ' This block runs only when the FY label compares at or above "2023-2024" as a
                ' string. For labels in the same "YYYY-YYYY" form that matches year order, so
                ' "2024-2025" qualifies and "2022-2023" does not.
                If FVUFields.Length > 46 Then
                    drTDS("AmtSec194N3Crore") = FVUFields(46)
                End If
                If FVUFields.Length > 47 Then
                    drTDS("AmtSec194NF20L3Crore") = FVUFields(47)
                End If
                If FVUFields.Length > 48 Then
                    drTDS("AmtSec194NFT3Crore") = FVUFields(48)
                End If

                ' Field 49 is written only if the record reaches that index, like the fields
                ' above.
                If FVUFields.Length > 49 Then
                    drTDS("TaxOptOut115BAC") = FVUFields(49)
                End If
            End If

        Else
            ' In the regular layout each field sits one index lower: certificate 33, rate basis
            ' 34, acknowledgement 36 and country 37.
            drTDS("CertNo") = FVUFields(33)
            drTDS("AckNo15CA") = FVUFields(36)
            drTDS("Country") = DecodeCountry(FVUFields(37))

            ' The same A/B rate-basis mapping as the other layout, read from field 34.
            Select Case FVUFields(34)
                Case "A"
                    drTDS("RateAsPer") = "A-Income Tax Act"
                Case "B"
                    drTDS("RateAsPer") = "B-DTAA"
                Case Else
                    drTDS("RateAsPer") = ""
            End Select

            ' The same length guards as the other layout, each checking one index lower.
            If FVUFields.Length > 38 Then
                drTDS("EmailID") = DecodeCountry(FVUFields(38))
            End If
            If FVUFields.Length > 39 Then
                drTDS("ContactNo") = DecodeCountry(FVUFields(39))
            End If

            If FVUFields.Length > 40 Then
                drTDS("Address") = DecodeCountry(FVUFields(40))
            End If

            If FVUFields.Length > 41 Then
                drTDS("TIN") = DecodeCountry(FVUFields(41))
            End If
            If FVUFields.Length > 42 Then
                ' Val turns an empty or non-numeric amount into 0 before it is stored.
                drTDS("AmtSec194N") = Val(FVUFields(42))
            End If
            If FVUFields.Length > 43 Then
                drTDS("AmtSec194NF20L") = Val(FVUFields(43))
            End If
            If FVUFields.Length > 44 Then
                drTDS("AmtSec194NF1Crore") = Val(FVUFields(44))
            End If


            '---------FY2023-2024----------------,
            If Me.lblFY.Text >= "2023-2024" Then

                ' The same string comparison of the FY label as in the other layout decides
                ' whether the later cash-withdrawal and opt-out fields are read.
                If FVUFields.Length > 45 Then
                    drTDS("AmtSec194N3Crore") = FVUFields(45)
                End If
                If FVUFields.Length > 46 Then
                    drTDS("AmtSec194NF20L3Crore") = FVUFields(46)
                End If
                If FVUFields.Length > 47 Then
                    drTDS("AmtSec194NFT3Crore") = FVUFields(47)
                End If

                ' Field 48 is written only if the record reaches that index, like the fields
                ' above.
                If FVUFields.Length > 48 Then
                    drTDS("TaxOptOut115BAC") = FVUFields(48)
                End If
            End If

        End If

        '----------

        drTDS("ChallanStatus") = "Paid"
        ' Ties the row to the challan currently being imported through lnFileChallanID.
        drTDS("TagedChallanID") = lnFileChallanID
        ' The deductee code is taken from field 7 as raw text.
        drTDS("DeducteeCode") = FVUFields(7)


        ' The placeholder PAN texts and an empty PAN carry no status character, so the status is
        ' left blank.
        If FVUFields(9) = "PANAPPLIED" Or FVUFields(9) = "PANINVALID" Or FVUFields(9) = "PANNOTAVBL" Or FVUFields(9) = "" Then
            drTDS("DeducteeStatus") = ""

        Else

            ' The status comes from the fourth character of the PAN, since Mid is one-based. A PAN
            ' whose fourth character is "P" gives "Individual", while "G" and any unlisted letter
            ' give blank.
            Select Case Mid(FVUFields(9), 4, 1)
                Case "A"

                    drTDS("DeducteeStatus") = "AOP"
                Case "B"

                    drTDS("DeducteeStatus") = "BOI"
                Case "C"

                    drTDS("DeducteeStatus") = "Private Company"
                Case "F"

                    drTDS("DeducteeStatus") = "Firm"
                Case "G"

                    drTDS("DeducteeStatus") = ""
                Case "H"

                    drTDS("DeducteeStatus") = "HUF"
                Case "L"

                    drTDS("DeducteeStatus") = "Local Authority"
                Case "J"

                    drTDS("DeducteeStatus") = "Artificial Juridical Person"
                Case "P"

                    drTDS("DeducteeStatus") = "Individual"
                Case "T"

                    drTDS("DeducteeStatus") = "AOP (Trusts)"
                Case Else

                    drTDS("DeducteeStatus") = ""
            End Select

        End If
        ' Every row built here is stored as non-resident regardless of the record's content.
        drTDS("ResStatus") = "Non-Resident"


        ' Only for revised returns, the Last* columns take the values as read from this record:
        ' reference number from field 11, the tax figures from 13 to 16, and deposited tax from
        ' 18. This keeps them alongside the columns that hold the same numbers.
        If cboReturnType.Text = "Revised" Then 'Only Revised
            drTDS("UpdationMode") = ""
            drTDS("LastDeducteeRefNo") = FVUFields(11) 'Original RefNumner
            drTDS("LastPAN") = FVUFields(9)
            drTDS("LastTDS") = Val(FVUFields(13))
            drTDS("LastSurcharge") = Val(FVUFields(14))

            drTDS("LastEduCess") = Val(FVUFields(15))
            drTDS("LastTotalTDSDeducted") = Val(FVUFields(16))
            drTDS("LastTotalTDSDeposited") = Val(FVUFields(18))

        End If

        ' The record number and PAN flag/counter come from fields 4, 30 and 31 in both layouts.
        drTDS("DeducteeRecNo") = Val(FVUFields(4))
        drTDS("PANFlag") = FVUFields(30)
        drTDS("PANCounter") = Val(FVUFields(31))

        'Added for Revised 195, 2nd Form
        If FVUFields(30) = "" And FVUFields(31) = "" And (cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate") Then
            ' In the Revised/Consolidate layout, when fields 30 and 31 are both empty, the values
            ' are taken from 40 and 41 instead. Resume Next lets a record too short for those
            ' indexes skip them instead of jumping to ErrProc. It stays in effect for the rest of
            ' the method, so any later error, including in Rows.Add, is passed over without a
            ' message.
            On Error Resume Next
            drTDS("PANFlag") = FVUFields(40)
            drTDS("PANCounter") = Val(FVUFields(41))
        End If

        ' Sets the flag to 1 when the surcharge in field 14 is above zero. A zero, blank or
        ' negative value gives 0.
        If Val(Val(FVUFields(14))) > 0 Then
            drTDS("SurchargeApplicable") = 1 '  "Yes"
        Else
            drTDS("SurchargeApplicable") = 0 '"No"
        End If
        ' The branch comes from the form's combo, not from the record.
        drTDS("Branch") = cboBranch.Text
        ' The row joins the table only here, after every column has been assigned.
        dtTDS.Rows.Add(drTDS)

ExitProc:

        Exit Sub
ErrProc:


        ' Shows the runtime error's description. Resume ExitProc then clears the error and leaves
        ' the method without adding the row.
        MsgBox("Error at frmNonSalaryNonResidence - ReadDeducteeDetails :" & vbCrLf & Err.Description)
        Resume ExitProc

    End Sub
End Class
