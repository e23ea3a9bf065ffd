' Cleans free text and turns state names and deductor category labels into fixed code strings.
' ReplaceSpecialCharacter strips control characters, upper-range characters and selected
' punctuation. StateNameToCode maps a state name to a two-digit code, and EncodeDeductorType maps
' a category label to one letter. The functions share no state, so they can be called in any
' order. Unmatched states fall back to "99" and unmatched labels to an empty string, so unmatched
' input returns a value rather than raising an error.
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.ServiceModel
Imports System.Xml.Serialization

Partial Module GalreRen_TDS
    ''' <summary>
    ''' Removes characters through repeated Replace calls, and each call scans the whole string. An
    ''' empty string comes back empty, and a Nothing argument fails on the first Replace.
    ''' </summary>
    Public Function ReplaceSpecialCharacter(ByVal strSourceString As String) As String
        ' remove all special characters
        strSourceString = strSourceString.Replace(Chr(2), "")
        strSourceString = strSourceString.Replace(Chr(4), "")
        strSourceString = strSourceString.Replace(Chr(16), "")
        strSourceString = strSourceString.Replace(Chr(26), "")
        ' Replace deletes every occurrence with no gap left, so "a§b§c" becomes "abc".
        ' Apostrophes, backticks and question marks are dropped here as well as symbols.
        strSourceString = strSourceString.Replace("ß", "")
        strSourceString = strSourceString.Replace("?", "")
        strSourceString = strSourceString.Replace("Œ", "")
        strSourceString = strSourceString.Replace("~", "")
        strSourceString = strSourceString.Replace("¢", "")
        strSourceString = strSourceString.Replace("£", "")
        strSourceString = strSourceString.Replace("¤", "")
        strSourceString = strSourceString.Replace("¥", "")
        strSourceString = strSourceString.Replace("¦", "")
        strSourceString = strSourceString.Replace("§", "")
        strSourceString = strSourceString.Replace("¨", "")
        strSourceString = strSourceString.Replace("©", "")
        strSourceString = strSourceString.Replace("ª", "")
        strSourceString = strSourceString.Replace("«", "")
        strSourceString = strSourceString.Replace("¬", "")
        strSourceString = strSourceString.Replace("®", "")
        strSourceString = strSourceString.Replace("¯", "")
        strSourceString = strSourceString.Replace("°", "")
        strSourceString = strSourceString.Replace("±", "")
        strSourceString = strSourceString.Replace("²", "")
        strSourceString = strSourceString.Replace("³", "")
        strSourceString = strSourceString.Replace("µ", "")
        strSourceString = strSourceString.Replace("¶", "")
        strSourceString = strSourceString.Replace("¿", "")
        strSourceString = strSourceString.Replace("À", "")
        strSourceString = strSourceString.Replace("Þ", "")
        strSourceString = strSourceString.Replace(Chr(7), "")
        strSourceString = strSourceString.Replace("�", "")
        strSourceString = strSourceString.Replace(Chr(3), "")
        strSourceString = strSourceString.Replace(Chr(2), "")
        strSourceString = strSourceString.Replace(Chr(4), "")
        strSourceString = strSourceString.Replace(Chr(5), "")
        strSourceString = strSourceString.Replace(Chr(6), "")
        strSourceString = strSourceString.Replace(Chr(7), "")
        strSourceString = strSourceString.Replace(Chr(11), "")
        strSourceString = strSourceString.Replace(Chr(12), "")
        strSourceString = strSourceString.Replace(Chr(14), "")
        strSourceString = strSourceString.Replace(Chr(15), "")
        strSourceString = strSourceString.Replace(Chr(16), "")
        strSourceString = strSourceString.Replace("ÿ", "")
        strSourceString = strSourceString.Replace(Chr(1), "")
        strSourceString = strSourceString.Replace("Ó", "")
        strSourceString = strSourceString.Replace(Chr(8), "")
        strSourceString = strSourceString.Replace("'", "")
        strSourceString = strSourceString.Replace(Chr(20), "")
        ' ChrW takes a Unicode code point, so these lines remove characters between U+0091 and
        ' U+0097 by number. This does not depend on the code page that Chr uses.
        strSourceString = strSourceString.Replace(ChrW(145), "")
        strSourceString = strSourceString.Replace(ChrW(146), "")
        strSourceString = strSourceString.Replace("`", "")
        strSourceString = strSourceString.Replace(ChrW(150), "")
        strSourceString = strSourceString.Replace(ChrW(147), "")
        strSourceString = strSourceString.Replace(ChrW(147), "")
        strSourceString = strSourceString.Replace(ChrW(148), "")
        strSourceString = strSourceString.Replace(ChrW(150), "")
        strSourceString = strSourceString.Replace(ChrW(151), "")

        ' Trim strips double quotes only at the two ends. A value wrapped in quotes loses them,
        ' while a quote inside, as in ab"c, stays.
        strSourceString = strSourceString.Trim(Chr(34))

        ' Sweeps codes 0 to 31 and 128 to 255. Chr maps 128 to 255 through the current ANSI code
        ' page, so which characters this half removes depends on the machine's regional settings.
        ' Tab, line feed and carriage return fall in 0 to 31, so multi-line text is joined with no
        ' separator.
        For i As Integer = 0 To 255
            Select Case i
                Case 0 To 31, 128 To 255
                    strSourceString = strSourceString.Replace(Chr(i), "")
            End Select
        Next
        ' A control character at an end can shield a quote from the first trim, so the trim is
        ' repeated. For example, Chr(17) & """x""" keeps its quotes at that point; the loop drops
        ' Chr(17), and only this second pass yields x.
        strSourceString = strSourceString.Trim(Chr(34))

        Return strSourceString
    End Function
    ''' <summary>
    ''' Compares the name after UCase, so letter case does not matter, and spelling variants such as
    ''' "ORISSA" and "ODISHA" share one code. Spaces are not trimmed, so "Goa " misses every case
    ''' and gets "99".
    ''' </summary>
    Public Function StateNameToCode(ByVal strState As String) As String
        Dim strStateCode As String
        strStateCode = ""

        Select Case UCase(strState)
            Case "ANDAMAN AND NICOBAR ISLANDS", "ANDAMAN & NICOBAR"
                strStateCode = "01"
            Case "ANDHRA PRADESH"
                strStateCode = "02"
            Case "ARUNACHAL PRADESH"
                strStateCode = "03"
            Case "ASSAM"
                strStateCode = "04"
            Case "BIHAR"
                strStateCode = "05"
            Case "CHANDIGARH"
                strStateCode = "06"
            ' Four names, covering both territories and two spellings, all map to "07". No case
            ' returns "08", so the codes jump from "07" to "09" for Delhi.
            Case "DADRA AND NAGAR HAVELI", "DADRA AND NAGER HAVELI", "DAMAN AND DIU", "DAMAN & DIU"
                strStateCode = "07"
            Case "DELHI"
                strStateCode = "09"
            Case "GOA"
                strStateCode = "10"
            Case "GUJARAT"
                strStateCode = "11"
            Case "HARYANA"
                strStateCode = "12"
            Case "HIMACHAL PRADESH"
                strStateCode = "13"
            Case "JAMMU AND KASHMIR", "JAMMU & KASHMIR"
                strStateCode = "14"
            Case "KARNATAKA"
                strStateCode = "15"
            Case "KERALA"
                strStateCode = "16"
            Case "LAKHSWADEEP", "LAKSHADWEEP"
                strStateCode = "17"
            Case "MADHYA PRADESH"
                strStateCode = "18"
            Case "MAHARASHTRA"
                strStateCode = "19"
            Case "MANIPUR"
                strStateCode = "20"
            Case "MEGHALAYA"
                strStateCode = "21"
            Case "MIZORAM"
                strStateCode = "22"
            Case "NAGALAND"
                strStateCode = "23"
            Case "ORISSA", "ODISHA"
                strStateCode = "24"
            Case "PONDICHERRY"
                strStateCode = "25"
            Case "PUNJAB"
                strStateCode = "26"
            Case "RAJASTHAN"
                strStateCode = "27"
            Case "SIKKIM"
                strStateCode = "28"
            Case "TAMILNADU", "TAMIL NADU"
                strStateCode = "29"
            Case "TRIPURA"
                strStateCode = "30"
            Case "UTTAR PRADESH"
                strStateCode = "31"
            Case "WEST BENGAL"
                strStateCode = "32"
            Case "CHHATISHGARH", "CHHATTISGARH"
                strStateCode = "33"
            Case "UTTARANCHAL", "UTTARAKHAND"
                strStateCode = "34"
            Case "JHARKHAND"
                strStateCode = "35"
            Case "TELANGANA"
                strStateCode = "36"
            Case "LADAKH"
                strStateCode = "37"
            Case Else
                strStateCode = "99"
        End Select

        Return strStateCode
    End Function
    ''' <summary>
    ''' Matching needs the exact labels below, including spacing, slashes and parentheses.
    ''' "Individual / HUF" finds no case and returns the empty string set at the start, so an empty
    ''' result marks an unrecognised label.
    ''' </summary>
    Public Function EncodeDeductorType(ByVal strDeductorType As String) As String
        Dim strDeductorTypeCode As String = ""

        Select Case strDeductorType
            Case "Central Government"
                strDeductorTypeCode = "A"
            Case "State Government"
                strDeductorTypeCode = "S"
            Case "Statutory body (Central Govt.)"
                strDeductorTypeCode = "D"
            Case "Statutory body (State Govt.)"
                strDeductorTypeCode = "E"
            Case "Autonomous body (Central Govt.)"
                strDeductorTypeCode = "G"
            Case "Autonomous body (State Govt.)"
                strDeductorTypeCode = "H"
            Case "Local Authority (Central Govt.)"
                strDeductorTypeCode = "L"
            Case "Local Authority (State Govt.)"
                strDeductorTypeCode = "N"
            Case "Company"
                strDeductorTypeCode = "K"
            ' Branch and division share one label and the code "M", which differs from "K" for the
            ' company itself.
            Case "Branch / Division of Company"
                strDeductorTypeCode = "M"
            Case "Association of Person (AOP)"
                strDeductorTypeCode = "P"
            Case "Association of Person (Trust)"
                strDeductorTypeCode = "T"
            Case "Artificial Juridical Person"
                strDeductorTypeCode = "J"
            Case "Body of Individuals"
                strDeductorTypeCode = "B"
            Case "Individual/HUF"
                strDeductorTypeCode = "Q"
            Case "Firm"
                strDeductorTypeCode = "F"
        End Select

        Return strDeductorTypeCode
    End Function

End Module
