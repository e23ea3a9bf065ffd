' Cleans and encodes field values for a TDS return. One function strips control and special
' characters from free text, one maps Indian state names to two-digit codes, and one maps a
' deductor category label to a one-letter code. The three functions share no state and do not call
' one another, so callers may use them in any order. They sit in a Partial Module, so the module's
' other parts can call them without qualification. Unmatched state names fall back to "99", while
' unmatched deductor types fall back to an empty string.
#Region "Imports"
Imports System.Security.Cryptography
Imports System.Web
Imports System.ServiceModel
Imports Newtonsoft.Json
Imports System.Web.HttpUtility
Imports System.Data.OleDb
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core

#End Region

Partial Module GalreRen_TDS

    ''' <summary>
    ''' Removes characters one at a time with String.Replace, and each call returns a new string.
    ''' Characters are only ever deleted, never substituted, so the result is never longer than the
    ''' input. For example, "O'Brien &amp; Co?" becomes "OBrien &amp; Co" because both the
    ''' apostrophe (ChrW(39)) and the question mark are on the list. A Nothing argument throws on
    ''' the first Replace, and an empty string comes back empty.
    ''' </summary>
    Public Function ReplaceSpecialCharacter(ByVal strSourceString As String) As String
        'Replace known special characters from the string provided (GSTR-JSON-Replace-Remove-Special-Character-Version-1.2.pdf)
        strSourceString = strSourceString.Replace(ChrW(2), "")      'Start of Text
        strSourceString = strSourceString.Replace(ChrW(4), "")      'End of Transmission
        strSourceString = strSourceString.Replace(ChrW(16), "")     'Data Link Escape
        strSourceString = strSourceString.Replace(ChrW(26), "")     'Substitute
        strSourceString = strSourceString.Replace("ß", "")          '0223
        ' The question mark is deleted outright, so any text that legitimately contains one loses
        ' it.
        strSourceString = strSourceString.Replace("?", "")          '0063
        strSourceString = strSourceString.Replace("Œ", "")          '0338
        strSourceString = strSourceString.Replace("~", "")          '0126
        strSourceString = strSourceString.Replace("¢", "")          '0162
        strSourceString = strSourceString.Replace("£", "")          '0163
        strSourceString = strSourceString.Replace("¤", "")          '0164
        strSourceString = strSourceString.Replace("¥", "")          '0165
        strSourceString = strSourceString.Replace("¦", "")          '0166
        strSourceString = strSourceString.Replace("§", "")          '0167
        strSourceString = strSourceString.Replace("¨", "")          '0168
        strSourceString = strSourceString.Replace("©", "")          '0169
        strSourceString = strSourceString.Replace("ª", "")          '0170
        strSourceString = strSourceString.Replace("«", "")          '0171
        strSourceString = strSourceString.Replace("¬", "")          '0172
        strSourceString = strSourceString.Replace("®", "")          '0174
        strSourceString = strSourceString.Replace("¯", "")          '0175
        strSourceString = strSourceString.Replace("°", "")          '0176
        strSourceString = strSourceString.Replace("±", "")          '0177
        strSourceString = strSourceString.Replace("²", "")          '0178
        strSourceString = strSourceString.Replace("³", "")          '0179
        strSourceString = strSourceString.Replace("µ", "")          '0181
        strSourceString = strSourceString.Replace("¶", "")          '0182
        strSourceString = strSourceString.Replace("¿", "")          '0191
        strSourceString = strSourceString.Replace("À", "")          '0192
        strSourceString = strSourceString.Replace("Þ", "")          '0222
        strSourceString = strSourceString.Replace(ChrW(7), "")      'Bell
        strSourceString = strSourceString.Replace("�", "")
        'Replace all except line break 10-13
        strSourceString = strSourceString.Replace(ChrW(3), "")      'End of Text
        strSourceString = strSourceString.Replace(ChrW(2), "")      'Start of Text
        strSourceString = strSourceString.Replace(ChrW(4), "")      'end of trasmmission
        strSourceString = strSourceString.Replace(ChrW(5), "")      'enquiry
        strSourceString = strSourceString.Replace(ChrW(6), "")      'Acknowledge
        strSourceString = strSourceString.Replace(ChrW(7), "")      'Bell
        strSourceString = strSourceString.Replace(ChrW(11), "")     'Vertical Tab
        strSourceString = strSourceString.Replace(ChrW(12), "")     'New Page
        strSourceString = strSourceString.Replace(ChrW(14), "")     'Shift Out
        strSourceString = strSourceString.Replace(ChrW(15), "")     'Shift In
        strSourceString = strSourceString.Replace(ChrW(16), "")     'data link escape
        strSourceString = strSourceString.Replace("ÿ", "")          '255
        strSourceString = strSourceString.Replace(ChrW(1), "")      'Start of Heading
        strSourceString = strSourceString.Replace("Ó", "")          '211
        'Replace 8 Backspace
        strSourceString = strSourceString.Replace(ChrW(8), "")      'Backspace
        'Replace 39 '
        strSourceString = strSourceString.Replace(ChrW(39), "")     '39
        'Replace 20 Device Control 4
        strSourceString = strSourceString.Replace(ChrW(20), "")     '20
        'Replace 145 ‘
        strSourceString = strSourceString.Replace(ChrW(145), "")    '145
        'Replace 146 ’
        strSourceString = strSourceString.Replace(ChrW(146), "")    '146
        'Replace 96 `
        strSourceString = strSourceString.Replace(ChrW(96), "")     '96
        'Replace 150 –
        strSourceString = strSourceString.Replace(ChrW(150), "")    '150
        'Replace 147 “
        strSourceString = strSourceString.Replace(ChrW(147), "")    '147
        'Replace 147 “
        strSourceString = strSourceString.Replace(ChrW(147), "")    '147
        'Replace 148 ”
        strSourceString = strSourceString.Replace(ChrW(148), "")    '148
        'Replace 150 –
        strSourceString = strSourceString.Replace(ChrW(150), "")    '150
        'Replace 151 —
        strSourceString = strSourceString.Replace(ChrW(151), "")    '151
        'Replace 0 - 31 and Alt + 128 - Alt + 255
        For i = 0 To 255
            ' The loop walks 0 to 255 but acts only on 0–31 and 128–255, leaving printable ASCII
            ' 32–127 alone. The 0–31 range includes tab (9), line feed (10) and carriage return
            ' (13), so these are stripped as well, and multi-line text is joined into one line.
            Select Case i
                Case 0 To 31, 128 To 255
                    ' Chr, unlike the ChrW calls above, converts through the current ANSI code
                    ' page. For 128–255, the character actually removed therefore depends on the
                    ' system's code page, while 0–31 map to the same control characters either
                    ' way.
                    strSourceString = strSourceString.Replace(Chr(i), "")
            End Select
        Next
        ' Characters that are neither named above nor produced by the loop pass through unchanged.
        Return strSourceString
    End Function

    ''' <summary>
    ''' Upper-cases the input so that matching ignores case, then compares it against fixed
    ''' spellings. Several states accept alternate spellings, or "&amp;" in place of "AND". No
    ''' trimming is done, so "Goa " with a trailing space falls to Case Else and yields "99".
    ''' Example: "Tamil Nadu" becomes "TAMIL NADU" and returns "29".
    ''' </summary>
    Public Function StateNameToCode(ByVal strState As String) As String
        'Converts state names to code. Returns state code
        Dim strStateCode As String = ""
        ' A Nothing input matches none of the cases and ends in Case Else, giving "99" rather than
        ' an error.
        Dim strStateName As String = UCase(strState)
        Select Case strStateName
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
            ' Dadra and Nagar Haveli and Daman and Diu both map to "07", and no case here produces
            ' "08".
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
                ' Any name not listed, including misspellings not covered above, maps to "99", so
                ' a caller cannot tell an unknown state apart from a deliberate "99".
                strStateCode = "99"
        End Select
        Return strStateCode
    End Function

    ''' <summary>
    ''' Maps the category label to a one-letter deductor-type code. Unlike StateNameToCode, it
    ''' neither upper-cases nor trims, so matching follows the project's Option Compare setting. For
    ''' example, "Firm" returns "F" but "Firm " returns an empty string.
    ''' </summary>
    Public Function EncodeDeductorType(ByVal strDeductorType As String) As String
        Dim strEncodedDeductorType As String = ""
        ' Each label must match character for character, including the parentheses, the slash and
        ' the spaces around it. An unmatched label or Nothing leaves the result as the empty
        ' string set above.
        Select Case strDeductorType
            Case "Central Government"
                strEncodedDeductorType = "A"
            Case "State Government"
                strEncodedDeductorType = "S"
            Case "Statutory body (Central Govt.)"
                strEncodedDeductorType = "D"
            Case "Statutory body (State Govt.)"
                strEncodedDeductorType = "E"
            Case "Autonomous body (Central Govt.)"
                strEncodedDeductorType = "G"
            Case "Autonomous body (State Govt.)"
                strEncodedDeductorType = "H"
            Case "Local Authority (Central Govt.)"
                strEncodedDeductorType = "L"
            Case "Local Authority (State Govt.)"
                strEncodedDeductorType = "N"
            Case "Company"
                strEncodedDeductorType = "K"
            Case "Branch / Division of Company"
                strEncodedDeductorType = "M"
            Case "Association of Person (AOP)"
                strEncodedDeductorType = "P"
            Case "Association of Person (Trust)"
                strEncodedDeductorType = "T"
            Case "Artificial Juridical Person"
                strEncodedDeductorType = "J"
            Case "Body of Individuals"
                strEncodedDeductorType = "B"
            Case "Individual/HUF"
                strEncodedDeductorType = "Q"
            Case "Firm"
                strEncodedDeductorType = "F"
        End Select
        ' Assigning to the function name and then returning the same variable yield the same
        ' value, so the Return alone decides the result.
        EncodeDeductorType = strEncodedDeductorType
        Return strEncodedDeductorType
    End Function

End Module
