' Helper routines for the TDS module: one spells out a whole-number amount in words using Indian
' groupings (crore, lakh, thousand, hundred), one saves a key/value setting and rewrites the
' settings XML, one turns a nature-of-payment code into its display label, and one maps an
' assessment-year string to a position index. AmtToWords hands each group count to AmtPartToWords
' and joins the results. AddUpdateApplicationSetting reads and writes the module-level
' dsApplicationSetting, while the other routines use only their arguments.
Imports System.Windows.Forms
Imports RestSharp
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO.Compression
Imports ICSharpCode.SharpZipLib.Zip.Compression.Streams
Imports ICSharpCode.SharpZipLib.Zip
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports TPITTDSTools
Imports System.Math
Imports HtmlAgilityPack

Partial Module GalreRen_TDS
    ''' <summary>
    ''' Works from the largest group to the smallest, taking the whole count of each group and then
    ''' subtracting it out so the next group sees only the remainder. For example, 12345678 gives 1
    ''' crore, then 23 lakh from 2345678, then 45 thousand from 45678, then 6 hundred from 678,
    ''' leaving 78. Zero produces an empty string because every group count is zero.
    ''' </summary>
    Public Function AmtToWords(ByVal Amount As Long) As String
        ' Negative amounts return an empty string, the same result as zero.
        If Amount < 0 Then
            Return ""
        End If
        Dim strAmt As String = ""
        Dim numAmount As Long = Amount
        Dim numPart As Long
        ' Long / Long yields a Double, and Int floors it. Because the amount is non-negative here,
        ' flooring is the same as truncation. The crore count has no upper limit, so a large
        ' amount can pass a value above 99 to AmtPartToWords.
        numPart = Int(numAmount / 10000000) '  1-crore = 10000000
        If numPart > 0 Then
            strAmt = AmtPartToWords(numPart)
            strAmt = strAmt & " Crore "
        End If
        ' Leaves only the part below one crore for the lakh step.
        numAmount = numAmount - (numPart * 10000000)
        ' Each group word carries a trailing space, so a round amount such as 100000 ends with
        ' "Lakh " and keeps that space.
        numPart = Int(numAmount / 100000) '  1-Lakh = 100000
        If numPart > 0 Then
            strAmt = strAmt & AmtPartToWords(numPart)
            strAmt = strAmt & " Lakh "
        End If
        numAmount = numAmount - (numPart * 100000)
        numPart = Int(numAmount / 1000)
        If numPart > 0 Then
            strAmt = strAmt & AmtPartToWords(numPart)
            strAmt = strAmt & " Thousand "
        End If
        numAmount = numAmount - (numPart * 1000)
        numPart = Int(numAmount / 100)
        If numPart > 0 Then
            strAmt = strAmt & AmtPartToWords(numPart)
            strAmt = strAmt & " Hundred "
        End If
        numAmount = numAmount - (numPart * 100)
        ' The last remainder is 0 to 99 and gets no unit word. When it is zero, nothing is added
        ' after the hundred step.
        If numAmount > 0 Then
            strAmt = strAmt & AmtPartToWords(numAmount)
            strAmt = strAmt
        End If
        Return strAmt
    End Function
    ''' <summary>
    ''' Updates the first row whose KeyName matches, or else appends a new row. In both cases the
    ''' whole dataset is then written back to ApplicationSetting.xml in the application's startup
    ''' folder. If several rows share a key, only the first one returned by Select changes.
    ''' </summary>
    Public Sub AddUpdateApplicationSetting(ByVal KeyName As String, ByVal KeyValue As String)
        Dim dtApp As DataTable = dsApplicationSetting.Tables(0)
        ' The row count is taken before any row is added, so it becomes the index of the row
        ' appended below.
        Dim RowPos As Short = dtApp.Rows.Count
        Dim drCurr() As DataRow = dtApp.Select("KeyName = '" & KeyName & "'")
        If drCurr.Length > 0 Then
            drCurr(0)("KeyValue") = KeyValue
        Else
            RowPos = RowPos
            ' A new row always goes at the end, so index RowPos addresses it. The key goes into
            ' the first column and the value into the second, by position rather than by name.
            dtApp.Rows.Add(dtApp.NewRow)
            dtApp.Rows(RowPos).Item(0) = KeyName
            dtApp.Rows(RowPos).Item(1) = KeyValue
        End If
        ' Runs after both branches, so every call, even one that changes nothing, rewrites the
        ' file from the in-memory table.
        dsApplicationSetting.WriteXml(Application.StartupPath & "\ApplicationSetting.xml")
    End Sub
    ''' <summary>
    ''' Returns the code followed by " - " and its description. Any code not listed, including an
    ''' empty string, returns an empty string. There is no As clause, so the declared return type is
    ''' Object, which here always holds a String.
    ''' </summary>
    Public Function EncodeNatureOfPayment(ByVal strCode As String)
        Dim EncodedStr As String = ""
        Select Case strCode
            Case "193"
                EncodedStr = "193 - Interest on Securities"
            Case "194"
                EncodedStr = "194 - Dividend"
            Case "195"
                EncodedStr = "195 - Other sums payable to a non-resident"
            Case "4BA"
                EncodedStr = "4BA - Certain income from units of a business trust"
            Case "4BB"
                EncodedStr = "4BB - Winning from Horse race"
            Case "4DA"
                EncodedStr = "4DA - Payment in respect of life insurance policy"
            Case "4EE"
                EncodedStr = "4EE - Payments in respect of Deposits under National Saving Schemes"
            Case "4LA"
                EncodedStr = "4LA - Payment of Compensation on Acquisition of Certain Immovable property"
            Case "4LB"
                EncodedStr = "4LB - Income by way of interest from infrastructure debt fund payable to a non-resident"
            Case "4LC"
                EncodedStr = "4LC - Income by way of interest from specified company payable to a non-resident"
            Case "6CA"
                EncodedStr = "6CA - Alcoholic liquor for human consumption"
            Case "6CB"
                EncodedStr = "6CB - Timber obtained under forest lease"
            Case "6CC"
                EncodedStr = "6CC - Timber obtained other than forest lease"
            Case "6CD"
                EncodedStr = "6CD - Any other forest produce not being timber or tendu leaves"
            Case "6CE"
                EncodedStr = "6CE - Scrap"
            Case "6CF"
                EncodedStr = "6CF - Parking Lot"
            Case "6CG"
                EncodedStr = "6CG - Toll Plaza"
            Case "6CH"
                EncodedStr = "6CH - Mining and Quarrying"
            Case "6CI"
                EncodedStr = "6CI - Tendu Leaves"
            Case "6CJ"
                EncodedStr = "6CJ - Minerals"
            Case "6CK"
                EncodedStr = "6CK - Bullion and Jewellery"
            Case "92A"
                EncodedStr = "92A - Payment to Govt. Employees other than Union Govt. employees"
            Case "92B"
                EncodedStr = "92B - Payment of Employees other than Govt. Employees"
            Case "94A"
                EncodedStr = "94A - Interest other than Interest on Securities"
            Case "94B"
                EncodedStr = "94B - Winning from lotteries and crossword puzzles"
            Case "94C"
                EncodedStr = "94C - Payment of contractors and sub-contractors"
            Case "94D"
                EncodedStr = "94D - Insurence commission"
            Case "94E"
                EncodedStr = "94E - Payments to non-resident Sportsmen/Sport Associations"
            Case "94F"
                EncodedStr = "94F - Payments on account of Re-purchase of Units by Mutual Funds of UTI"
            Case "94G"
                EncodedStr = "94G - Commission,prize etc. on sale of Lottery tickets"
            Case "94H"
                EncodedStr = "94H - Commission or Brokerage"
            Case "94I"
                EncodedStr = "94I - Rent "
            Case "94J"
                EncodedStr = "94J - Fees for Professional or Technical Services"
            Case "94K"
                EncodedStr = "94K - Income Payable to a resident assesse in respect of units of a specified Mutual Fund or of the Units of the UTI"
            Case "94N"
                EncodedStr = "94N - Payment of certain amounts in cash"
            ' 94L has the same description text as 4LA, and only the code prefix differs between
            ' them.
            Case "94L"
                EncodedStr = "94L - Payment of Compensation on Acquisition of Certain Immovable property"
            Case "96A"
                EncodedStr = "96A - Income in respect of Units of non-residents"
            Case "96B"
                EncodedStr = "96B - Payments in respect of Units to an Offshore Fund"
            Case "96C"
                EncodedStr = "96C - Income from foreign currency Bonds or Shares of Indian company payable to a non-resident"
            Case "96D"
                EncodedStr = "96D - Income of Foreign Institutional investors from securities"
            ' Both 2AA and 92D produce a label that begins with "2AA". Anything that reads the
            ' code back from the label will therefore see 2AA for either input.
            Case "2AA", "92D"
                EncodedStr = "2AA - Payment of accumulated balance due to an employee"
            Case "LBB"
                EncodedStr = "LBB - Income in respect of units of investment fund"
            Case "6CL"
                EncodedStr = "6CL - TCS on sale of Motor vehicle"
            Case "6CM"
                EncodedStr = "6CM - TCS on sale in cash of any goods (other than bullion/jewellery)"
            Case "6CN"
                EncodedStr = "6CN - TCS on providing of any services (other than Ch-XVII-B)"
            Case "LBC"
                EncodedStr = "LBC - Income in respect of investment in securitization trust"
            Case "4IC"
                EncodedStr = "4IC - Payment under specified agreement"
            Case "6CO"
                EncodedStr = "6CO - TCS on foreign remittance"
            Case "6CP"
                EncodedStr = "6CP - Remittance under LRS for educational loan taken from financial institution mentioned in section 80E"
            Case "6CQ"
                EncodedStr = "6CQ - Remittance under LRS for purpose other than for purchase of overseas tour package or for educational loan taken from financial institution"
            Case "6CR"
                EncodedStr = "6CR - TCS on sale of Goods"
            Case "94O"
                EncodedStr = "94O - TDS on E-commerce transations"
        End Select
        Return EncodedStr
    End Function
    ''' <summary>
    ''' Gives 1 for "2026-2027" and one more for each earlier year, so the index equals 2027 minus
    ''' the first year. For example, "2020-2021" gives 2027 - 2020 = 7, and "1999-2000" gives 28.
    ''' The string must match exactly as "yyyy-yyyy". Any other value leaves intAY at its default of
    ''' 0.
    ''' </summary>
    Public Function GetAYIndex(ByVal strChallanAY As String) As Long
        Dim intAY As Long
        Select Case strChallanAY
            Case "2026-2027"
                intAY = 1
            Case "2025-2026"
                intAY = 2
            Case "2024-2025"
                intAY = 3
            Case "2023-2024"
                intAY = 4
            Case "2022-2023"
                intAY = 5
            Case "2021-2022"
                intAY = 6
            Case "2020-2021"
                intAY = 7
            Case "2019-2020"
                intAY = 8
            Case "2018-2019"
                intAY = 9
            Case "2017-2018"
                intAY = 10
            Case "2016-2017"
                intAY = 11
            Case "2015-2016"
                intAY = 12
            Case "2014-2015"
                intAY = 13
            Case "2013-2014"
                intAY = 14
            Case "2012-2013"
                intAY = 15
            Case "2011-2012"
                intAY = 16
            Case "2010-2011"
                intAY = 17
            Case "2009-2010"
                intAY = 18
            Case "2008-2009"
                intAY = 19
            Case "2007-2008"
                intAY = 20
            Case "2006-2007"
                intAY = 21
            Case "2005-2006"
                intAY = 22
            Case "2004-2005"
                intAY = 23
            Case "2003-2004"
                intAY = 24
            Case "2002-2003"
                intAY = 25
            Case "2001-2002"
                intAY = 26
            Case "2000-2001"
                intAY = 27
            Case "1999-2000"
                intAY = 28
        End Select
        Return intAY
    End Function
End Module
