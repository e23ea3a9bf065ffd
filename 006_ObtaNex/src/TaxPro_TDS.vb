' Two independent lookup tables written as Select Case blocks, with no shared state and no
' required call order. EncodeNatureOfPayment turns a short payment code into a display label of
' the form "code - text". GetAYIndex turns a "YYYY-YYYY" year-range string into a small ordinal,
' where the latest range gets 1. Both functions fall back to a default when the input matches no
' case: an empty string for the label and 0 for the index. Neither function throws on unknown
' input.
Imports MySql.Data.MySqlClient
Imports System.ServiceModel.Channels
Imports Newtonsoft.Json
Imports CrystalDecisions.Shared
Imports HtmlAgilityPack
Imports System.Web
Imports iTextSharp.text
Imports System.IO.Compression

Partial Module GalreRen_TDS

    ''' <summary>
    ''' The function declares no return type, so it is typed as Object, although every path returns
    ''' a String. Matching is an exact text comparison with no trimming, so an input such as " 193"
    ''' or "193 " matches no case.
    ''' </summary>
    Public Function EncodeNatureOfPayment(ByVal strCode As String)
        ' Starts as empty so that an unmatched code, or a Nothing input, yields "". Callers can
        ' treat "" as "unknown code."
        Dim strDesc As String = ""
        Select Case strCode
            Case "193"
                strDesc = "193 - Interest on Securities"
            Case "194"
                strDesc = "194 - Dividend"
            Case "195"
                strDesc = "195 - Other sums payable to a non-resident"
            Case "4BA"
                strDesc = "4BA - Certain income from units of a business trust"
            Case "4BB"
                strDesc = "4BB - Winning from Horse race"
            Case "4DA"
                strDesc = "4DA - Payment in respect of life insurance policy"
            Case "4EE"
                strDesc = "4EE - Payments in respect of Deposits under National Saving Schemes"
            ' "4LA" and "94L" map to the same descriptive text. Only the code prefix in the label
            ' tells them apart.
            Case "4LA"
                strDesc = "4LA - Payment of Compensation on Acquisition of Certain Immovable property"
            Case "4LB"
                strDesc = "4LB - Income by way of interest from infrastructure debt fund payable to a non-resident"
            Case "4LC"
                strDesc = "4LC - Income by way of interest from specified company payable to a non-resident"
            Case "6CA"
                strDesc = "6CA - Alcoholic liquor for human consumption"
            Case "6CB"
                strDesc = "6CB - Timber obtained under forest lease"
            Case "6CC"
                strDesc = "6CC - Timber obtained other than forest lease"
            Case "6CD"
                strDesc = "6CD - Any other forest produce not being timber or tendu leaves"
            Case "6CE"
                strDesc = "6CE - Scrap"
            Case "6CF"
                strDesc = "6CF - Parking Lot"
            Case "6CG"
                strDesc = "6CG - Toll Plaza"
            Case "6CH"
                strDesc = "6CH - Mining and Quarrying"
            Case "6CI"
                strDesc = "6CI - Tendu Leaves"
            Case "6CJ"
                strDesc = "6CJ - Minerals"
            Case "6CK"
                strDesc = "6CK - Bullion and Jewellery"
            Case "92A"
                strDesc = "92A - Payment to Govt. Employees other than Union Govt. employees"
            Case "92B"
                strDesc = "92B - Payment of Employees other than Govt. Employees"
            Case "94A"
                strDesc = "94A - Interest other than Interest on Securities"
            Case "94B"
                strDesc = "94B - Winning from lotteries and crossword puzzles"
            Case "94C"
                strDesc = "94C - Payment of contractors and sub-contractors"
            Case "94D"
                strDesc = "94D - Insurence commission"
            Case "94E"
                strDesc = "94E - Payments to non-resident Sportsmen/Sport Associations"
            Case "94F"
                strDesc = "94F - Payments on account of Re-purchase of Units by Mutual Funds of UTI"
            Case "94G"
                strDesc = "94G - Commission,prize etc. on sale of Lottery tickets"
            Case "94H"
                strDesc = "94H - Commission or Brokerage"
            Case "94I"
                strDesc = "94I - Rent "
            Case "94J"
                strDesc = "94J - Fees for Professional or Technical Services"
            Case "94K"
                strDesc = "94K - Income Payable to a resident assesse in respect of units of a specified Mutual Fund or of the Units of the UTI"
            Case "94N"
                strDesc = "94N - Payment of certain amounts in cash"
            ' "94N" comes before "94L" here. The order does not matter, because each Case value
            ' appears only once in the block.
            Case "94L"
                strDesc = "94L - Payment of Compensation on Acquisition of Certain Immovable property"
            Case "96A"
                strDesc = "96A - Income in respect of Units of non-residents"
            Case "96B"
                strDesc = "96B - Payments in respect of Units to an Offshore Fund"
            Case "96C"
                strDesc = "96C - Income from foreign currency Bonds or Shares of Indian company payable to a non-resident"
            Case "96D"
                strDesc = "96D - Income of Foreign Institutional investors from securities"
            ' Two input codes share one label. Both "2AA" and "92D" return text that starts with
            ' "2AA", so the code is not carried through unchanged.
            Case "2AA", "92D"
                strDesc = "2AA - Payment of accumulated balance due to an employee"
            Case "LBB"
                strDesc = "LBB - Income in respect of units of investment fund"
            Case "6CL"
                strDesc = "6CL - TCS on sale of Motor vehicle"
            Case "6CM"
                strDesc = "6CM - TCS on sale in cash of any goods (other than bullion/jewellery)"
            Case "6CN"
                strDesc = "6CN - TCS on providing of any services (other than Ch-XVII-B)"
            Case "LBC"
                strDesc = "LBC - Income in respect of investment in securitization trust"
            Case "4IC"
                strDesc = "4IC - Payment under specified agreement"
            Case "6CO"
                strDesc = "6CO - TCS on foreign remittance"
            Case "6CP"
                strDesc = "6CP - Remittance under LRS for educational loan taken from financial institution mentioned in section 80E"
            ' The bare "CQ" is accepted as an alias. Like "6CQ", it returns the label prefixed
            ' "6CQ", so the output prefix can differ from the input.
            Case "CQ", "6CQ"
                strDesc = "6CQ - Remittance under LRS for purpose other than for purchase of overseas tour package or for educational loan taken from financial institution"
            ' Same alias pattern as above. Both "CR" and "6CR" return the "6CR - TCS on sale of
            ' Goods" label.
            Case "CR", "6CR"
                strDesc = "6CR - TCS on sale of Goods"
            Case "94O"
                strDesc = "94O - TDS on E-commerce transations"
        End Select
        ' Returns the matched label, or the initial "" when no Case applied.
        Return strDesc
    End Function

    ''' <summary>
    ''' Maps a year-range string to a descending ordinal. The newest listed range gets 1, and each
    ''' earlier range adds one. The value equals 2027 minus the first year. For example, "2024-2025"
    ''' gives 2027 - 2024 = 3, and "1999-2000" gives 28.
    ''' </summary>
    Public Function GetAYIndex(ByVal strChallanAY As String) As Long
        ' Left unassigned on purpose. A Long defaults to 0, which becomes the result for any
        ' string outside the listed ranges, including Nothing or a range written with another
        ' separator.
        Dim lngAYIndex As Long
        Select Case strChallanAY
            ' Adding a newer range at the top means renumbering every existing case by one.
            ' Otherwise the index stops following the 2027-minus-first-year pattern.
            Case "2026-2027"
                lngAYIndex = 1
            Case "2025-2026"
                lngAYIndex = 2
            Case "2024-2025"
                lngAYIndex = 3
            Case "2023-2024"
                lngAYIndex = 4
            Case "2022-2023"
                lngAYIndex = 5
            Case "2021-2022"
                lngAYIndex = 6
            Case "2020-2021"
                lngAYIndex = 7
            Case "2019-2020"
                lngAYIndex = 8
            Case "2018-2019"
                lngAYIndex = 9
            Case "2017-2018"
                lngAYIndex = 10
            Case "2016-2017"
                lngAYIndex = 11
            Case "2015-2016"
                lngAYIndex = 12
            Case "2014-2015"
                lngAYIndex = 13
            Case "2013-2014"
                lngAYIndex = 14
            Case "2012-2013"
                lngAYIndex = 15
            Case "2011-2012"
                lngAYIndex = 16
            Case "2010-2011"
                lngAYIndex = 17
            Case "2009-2010"
                lngAYIndex = 18
            Case "2008-2009"
                lngAYIndex = 19
            Case "2007-2008"
                lngAYIndex = 20
            Case "2006-2007"
                lngAYIndex = 21
            Case "2005-2006"
                lngAYIndex = 22
            Case "2004-2005"
                lngAYIndex = 23
            Case "2003-2004"
                lngAYIndex = 24
            Case "2002-2003"
                lngAYIndex = 25
            Case "2001-2002"
                lngAYIndex = 26
            Case "2000-2001"
                lngAYIndex = 27
            ' This is the oldest listed range and the largest index, 28. Earlier ranges are not
            ' listed, so they fall through to 0.
            Case "1999-2000"
                lngAYIndex = 28
        End Select
        ' A result of 0 is the only sign that the input was not recognised, since every listed
        ' range maps to a value from 1 to 28.
        Return lngAYIndex

    End Function

End Module
