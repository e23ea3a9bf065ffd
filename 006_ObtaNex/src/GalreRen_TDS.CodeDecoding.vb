' Turns fixed code strings into display text and checks ten-character TAN strings. The state and
' deductor-type decoders look up names in Select Case tables, and the ministry decoder turns a
' numeric code into an integer with one value remapped. CheckTAN tests a string in stages: length,
' then the first three characters against the circle list in TANTDSCircle, then character classes,
' then a check letter derived from the five digits. The functions share no state, so they can be
' called in any order.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Reflection
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Net.Mail
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports iTextSharp.text.xml

Partial Module GalreRen_TDS

#Region "DECODING FUNCTIONS"
    ''' <summary>
    ''' Trims the input before matching, so " 5", "5" and "05" all give BIHAR. Single-digit codes
    ''' accept an optional leading zero, and codes 07 and 08 share one name. The return type is
    ''' undeclared, so callers receive an Object holding a String.
    ''' </summary>
    Function DecodeState(ByVal strState As String)
        Dim retValue As Object
        retValue = ""
        Select Case strState.Trim
            Case "01", "1"
                retValue = "ANDAMAN AND NICOBAR ISLANDS"
            Case "02", "2"
                retValue = "ANDHRA PRADESH"
            Case "03", "3"
                retValue = "ARUNACHAL PRADESH"
            Case "04", "4"
                retValue = "ASSAM"
            Case "05", "5"
                retValue = "BIHAR"
            Case "06", "6"
                retValue = "CHANDIGARH"
            Case "07", "7", "08", "8"
                retValue = "DADRA AND NAGAR HAVELI"
            Case "09", "9"
                retValue = "DELHI"
            Case "10"
                retValue = "GOA"
            Case "11"
                retValue = "GUJARAT"
            Case "12"
                retValue = "HARYANA"
            Case "13"
                retValue = "HIMACHAL PRADESH"
            Case "14"
                retValue = "JAMMU AND KASHMIR"
            Case "15"
                retValue = "KARNATAKA"
            Case "16"
                retValue = "KERALA"
            Case "17"
                retValue = "LAKHSWADEEP"
            Case "18"
                retValue = "MADHYA PRADESH"
            Case "19"
                retValue = "MAHARASHTRA"
            Case "20"
                retValue = "MANIPUR"
            Case "21"
                retValue = "MEGHALAYA"
            Case "22"
                retValue = "MIZORAM"
            Case "23"
                retValue = "NAGALAND"
            Case "24"
                retValue = "ODISHA"
            Case "25"
                retValue = "PONDICHERRY"
            Case "26"
                retValue = "PUNJAB"
            Case "27"
                retValue = "RAJASTHAN"
            Case "28"
                retValue = "SIKKIM"
            Case "29"
                retValue = "TAMILNADU"
            Case "30"
                retValue = "TRIPURA"
            Case "31"
                retValue = "UTTAR PRADESH"
            Case "32"
                retValue = "WEST BENGAL"
            Case "33"
                retValue = "CHHATISHGARH"
            Case "34"
                retValue = "UTTARAKHAND"
            Case "35"
                retValue = "JHARKHAND"
            Case "36"
                retValue = "TELANGANA"
            Case "37"
                retValue = "LADAKH"

            Case "99"
                retValue = "Others"

            ' Any code missing from the table decodes to an empty string rather than raising an
            ' error.
            Case Else
                retValue = ""
        End Select
        Return retValue
    End Function

    ''' <summary>
    ''' Matches the single-letter code exactly as given, with no trimming or case change, so "k" or
    ''' " K" match no case.
    ''' </summary>
    Function DecodeDeductorType(ByVal strDeductorCode As String) As String
        Dim retValue As String
        Select Case strDeductorCode
            Case "A"
                retValue = "Central Government"
            Case "S"
                retValue = "State Government"
            Case "D"
                retValue = "Statutory body (Central Govt.)"
            Case "E"
                retValue = "Statutory body (State Govt.)"
            Case "G"
                retValue = "Autonomous body (Central Govt.)"
            Case "H"
                retValue = "Autonomous body (State Govt.)"
            Case "L"
                retValue = "Local Authority (Central Govt.)"
            Case "N"
                retValue = "Local Authority (State Govt.)"
            Case "K"
                retValue = "Company"
            Case "M"
                retValue = "Branch / Division of Company"
            Case "P"
                retValue = "Association of Person (AOP)"
            Case "T"
                retValue = "Association of Person (Trust)"
            Case "J"
                retValue = "Artificial Juridical Person"
            Case "B"
                retValue = "Body of Individuals"
            Case "Q"
                retValue = "Individual/HUF"
            Case "F"
                retValue = "Firm"
        End Select
        Return retValue
    End Function

    Function DecodeMinistryName(ByVal strCode As String) As Integer
        Dim retValue As Integer
        ' Val reads the leading numeric part and gives 0 for text that does not start with a
        ' number, so "07" becomes 7 and "abc" becomes 0.
        retValue = CInt(Val(strCode))
        ' Code 99 is remapped to 57, and every other value passes through unchanged.
        retValue = IIf(retValue = 99, 57, retValue)
        Return retValue
    End Function

    Function TANTDSCircle(ByVal strTDSCircle As String) As Boolean
        Dim retValue As Boolean

        ' UCase makes the match case-insensitive, so "del" is accepted here; CheckTAN passes only
        ' the first three characters.
        Select Case UCase(strTDSCircle)
            Case "AGR", "AHM", "ALD", "AMR", "BBN", "BLR", "BPL", "BRD", "CAL", "CHE", "CHN", "CMB", "DEL", "HYD", "JBP", "JDH", "JLD", "JPR", "KLP", "KNP", "LKN", "MRI", "MRT", "MUM", "NGP", "NSK", "PNE", "PTL", "PTN", "RCH", "RKT", "RTK", "SHL", "SRT", "TVD", "VPN"
                retValue = True
            Case Else
                retValue = False
        End Select
        Return retValue
    End Function

    Function CheckTAN(ByVal strTAN As String) As Boolean
        Dim retValue As Boolean
        Dim strCircle As String, strSrvRange As String, strChkDigit As String
        Dim intCheckDigit As Integer
        Dim i As Integer

        retValue = True
        ' Every later Mid call reads positions up to 10, which this length check guarantees exist.
        If Len(strTAN) <> 10 Then
            retValue = False
            GoTo TANCheckEXIT
        End If

        strCircle = Mid(strTAN, 1, 4)
        strSrvRange = Mid(strTAN, 5, 5)
        strChkDigit = Mid(strTAN, 10, 1)

        If TANTDSCircle(Mid(strCircle, 1, 3)) = False Then
            retValue = False
            GoTo TANCheckEXIT
        End If
        ' Each of the first four characters must sort strictly between "@" and "[", which under
        ' binary comparison admits only A to Z. This also rejects a lowercase prefix that
        ' TANTDSCircle alone would accept.
        For i = 1 To 4
            If Mid(strCircle, i, 1) <= "@" Or Mid(strCircle, i, 1) >= "[" Then
                retValue = False
                GoTo TANCheckEXIT
            End If
        Next i

        ' Positions 5 to 9 must sort strictly between "/" and ":", meaning digits 0 to 9, so the
        ' Val call below reads all five.
        For i = 5 To 9
            If Mid(strTAN, i, 1) <= "/" Or Mid(strTAN, i, 1) >= ":" Then
                retValue = False
                GoTo TANCheckEXIT
            End If
        Next i

        ' The five digits modulo 7 give 0 to 6, and remainder r requires the (r+1)th or (r+8)th
        ' letter of the alphabet. For example, 12345 Mod 7 = 4, so DELA12345E and DELA12345L pass
        ' while DELA12345F fails.
        intCheckDigit = CInt(Val(strSrvRange) Mod 7)
        If intCheckDigit = 0 And strChkDigit <> "A" And strChkDigit <> "H" Then
            retValue = False
            GoTo TANCheckEXIT
        End If
        If intCheckDigit = 1 And strChkDigit <> "B" And strChkDigit <> "I" Then
            retValue = False
            GoTo TANCheckEXIT
        End If
        If intCheckDigit = 2 And strChkDigit <> "C" And strChkDigit <> "J" Then
            retValue = False
            GoTo TANCheckEXIT
        End If
        If intCheckDigit = 3 And strChkDigit <> "D" And strChkDigit <> "K" Then
            retValue = False
            GoTo TANCheckEXIT
        End If
        If intCheckDigit = 4 And strChkDigit <> "E" And strChkDigit <> "L" Then
            retValue = False
            GoTo TANCheckEXIT
        End If
        If intCheckDigit = 5 And strChkDigit <> "F" And strChkDigit <> "M" Then
            retValue = False
            GoTo TANCheckEXIT
        End If
        If intCheckDigit = 6 And strChkDigit <> "G" And strChkDigit <> "N" Then
            retValue = False
            GoTo TANCheckEXIT
        End If
' Every failure path jumps here with retValue False; a string that passes every check falls
' through with the True set at the start.
TANCheckEXIT:
        CheckTAN = retValue
    End Function
#End Region

End Module
