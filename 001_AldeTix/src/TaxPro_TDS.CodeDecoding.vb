' Turns the short codes stored in TDS data into readable text and checks that a TAN is well
' formed. DecodeState and DecodeDeductorType map a code to a display name with a Select Case.
' DecodeMinistryName turns a code into a number, with 99 remapped. CheckTAN checks a ten-character
' TAN and calls TANTDSCircle for its first three letters. The functions share no state, and each
' one uses only its argument.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Module GalreRen_TDS


    'Returns State name from Code
    Public Function DecodeState(ByVal strState As String)

        ' The function is declared without a return type, so this Object holding a String is what
        ' callers receive.
        Dim strtmp As Object = ""
        ' Trim lets " 5 " match. Codes 1 to 9 match with or without a leading zero, but from 10
        ' upward only the exact two-digit form matches, so "010" yields an empty string.
        Select Case Trim(strState)
            Case "01", "1"
                strtmp = "ANDAMAN AND NICOBAR ISLANDS"
            Case "02", "2"
                strtmp = "ANDHRA PRADESH"
            Case "03", "3"
                strtmp = "ARUNACHAL PRADESH"
            Case "04", "4"
                strtmp = "ASSAM"
            Case "05", "5"
                strtmp = "BIHAR"
            Case "06", "6"
                strtmp = "CHANDIGARH"
            ' Codes 07 and 08 both resolve to the same name.
            Case "07", "7", "08", "8"
                strtmp = "DADRA AND NAGAR HAVELI"
            Case "09", "9"
                strtmp = "DELHI"
            Case "10"
                strtmp = "GOA"
            Case "11"
                strtmp = "GUJARAT"
            Case "12"
                strtmp = "HARYANA"
            Case "13"
                strtmp = "HIMACHAL PRADESH"
            Case "14"
                strtmp = "JAMMU AND KASHMIR"
            Case "15"
                strtmp = "KARNATAKA"
            Case "16"
                strtmp = "KERALA"
            Case "17"
                strtmp = "LAKHSWADEEP"
            Case "18"
                strtmp = "MADHYA PRADESH"
            Case "19"
                strtmp = "MAHARASHTRA"
            Case "20"
                strtmp = "MANIPUR"
            Case "21"
                strtmp = "MEGHALAYA"
            Case "22"
                strtmp = "MIZORAM"
            Case "23"
                strtmp = "NAGALAND"
            Case "24"
                strtmp = "ODISHA"
            Case "25"
                strtmp = "PONDICHERRY"
            Case "26"
                strtmp = "PUNJAB"
            Case "27"
                strtmp = "RAJASTHAN"
            Case "28"
                strtmp = "SIKKIM"
            Case "29"
                strtmp = "TAMILNADU"
            Case "30"
                strtmp = "TRIPURA"
            Case "31"
                strtmp = "UTTAR PRADESH"
            Case "32"
                strtmp = "WEST BENGAL"
            Case "33"
                strtmp = "CHHATISHGARH"
            Case "34"
                strtmp = "UTTARAKHAND"
            Case "35"
                strtmp = "JHARKHAND"
            Case "36"
                strtmp = "TELANGANA"
            Case "37"
                strtmp = "LADAKH"
            ' 99 is a catch-all, and unlike every other entry its name is in mixed case.
            Case "99"
                strtmp = "Others"
            ' Any code not listed above decodes to an empty string instead of raising an error.
            Case Else
                strtmp = ""
        End Select

        DecodeState = strtmp


    End Function
    Public Function DecodeDeductorType(strDeductorCode As String) As String

        Dim strDeductor As String
        ' The code is compared as given, with no trimming or case folding, so "a" or " A" match
        ' nothing. With no Case Else, strDeductor is then never assigned and the function returns
        ' Nothing.
        Select Case strDeductorCode
            Case "A"
                strDeductor = "Central Government"
            Case "S"
                strDeductor = "State Government"
            Case "D"
                strDeductor = "Statutory body (Central Govt.)"
            Case "E"
                strDeductor = "Statutory body (State Govt.)"
            Case "G"
                strDeductor = "Autonomous body (Central Govt.)"
            Case "H"
                strDeductor = "Autonomous body (State Govt.)"
            Case "L"
                strDeductor = "Local Authority (Central Govt.)"
            Case "N"
                strDeductor = "Local Authority (State Govt.)"
            Case "K"
                strDeductor = "Company"
            Case "M"
                strDeductor = "Branch / Division of Company"
            Case "P"
                strDeductor = "Association of Person (AOP)"
            Case "T"
                strDeductor = "Association of Person (Trust)"
            Case "J"
                strDeductor = "Artificial Juridical Person"
            Case "B"
                strDeductor = "Body of Individuals"
            Case "Q"
                strDeductor = "Individual/HUF"
            Case "F"
                strDeductor = "Firm"
        End Select

        Return strDeductor
    End Function
    Public Function DecodeMinistryName(ByVal strCode As String) As Integer
        ' Val reads leading digits, so "05" gives 5 and text that does not start with a number
        ' gives 0.
        Dim intValue As Integer = Val(strCode)
        ' Only 99 is remapped: "99" returns 57, while "12" returns 12 unchanged.
        DecodeMinistryName = IIf(intValue = 99, 57, intValue)
    End Function
    Function TANTDSCircle(ByVal strTDSCircle As String) As Boolean
        Dim cTANTDSCircle As String

        ' Function finds whether TAN has only valid TAN has valid ajurisdicton or not
        ' This verification is only partial because every time list is updated this function needs to be changed 

        TANTDSCircle = False

        ' Upper-casing makes "del" and "DEL" equal. Only an exact three-letter match from the list
        ' sets the result to True; anything else leaves it False.
        cTANTDSCircle = UCase(strTDSCircle)

        Select Case cTANTDSCircle
            Case "AGR", "AHM", "ALD", "AMR", "BBN", "BLR", "BPL", "BRD", "CAL", "CHE", "CHN", "CMB", "DEL", "HYD", "JBP", "JDH", "JLD", "JPR", "KLP", "KNP", "LKN", "MRI", "MRT", "MUM", "NGP", "NSK", "PNE", "PTL", "PTN", "RCH", "RKT", "RTK", "SHL", "SRT", "TVD", "VPN"
                TANTDSCircle = True
        End Select
    End Function

    ''' <summary>
    ''' The result starts as True, and any failed check sets it to False. The loop checks leave
    ''' early through Exit Function, while the remaining checks fall through to the end.
    ''' </summary>
    Public Function CheckTAN(strTAN As String) As Boolean

        Dim cTANCity, strTANValue, strCheckDigit As String
        Dim intModResult, i As Integer

        'Condition: 1 = Actual numeric value converted from the Alphabet as given in the Alphabet square
        'Condition: 2 = Actual numeric value converted from the Alphabet divided by 7 results in the 2nd
        ' alphabet in the sequence of alphabets for 7 for each division of the 2nd alphabet

        CheckTAN = True

        ' A TAN must be exactly ten characters: four letters, five digits, then one check letter.
        If Len(strTAN) <> 10 Then
            CheckTAN = False
        Else

            ' This is the four-letter prefix; only its first three letters are checked against the
            ' circle list.
            cTANCity = Mid(strTAN, 1, 4)
            strTANValue = Mid(strTAN, 5, 5)
            strCheckDigit = Mid(strTAN, 10, 1)

            ' Check 1: First 4 characters (TAN CITY must be's alphabets and should be a valid office jurisdiction
            If TANTDSCircle(Mid(cTANCity, 1, 3)) = False Then
                CheckTAN = False
            Else

                ' Check 2: Ensure that each character in the TAN CITY is an alphabet
                For i = 1 To 4
                    ' In character-code order, only A to Z lie strictly between "@" and "[", so a
                    ' lowercase or non-letter fourth character fails.
                    If Mid(cTANCity, i, 1) <= "@" Or Mid(cTANCity, i, 1) >= "[" Then
                        CheckTAN = False
                        Exit Function
                    End If
                Next

                ' Check 3: Ensure that each character in the TAN Value is numeric
                For i = 5 To 9
                    ' In character-code order, only 0 to 9 lie strictly between "/" and ":".
                    If Mid(strTAN, i, 1) <= "/" Or Mid(strTAN, i, 1) >= ":" Then
                        CheckTAN = False
                        Exit Function
                    End If
                Next

                ' Example: for digits 12345, 12345 Mod 7 = 4, because 7 × 1763 = 12341, so the
                ' check letter must be E or L.
                intModResult = Val(strTANValue) Mod 7

                'Check 4:  Match Modulo result to the Check digit using the alphabet series
                If intModResult = 0 And strCheckDigit <> "A" And strCheckDigit <> "H" Then
                    CheckTAN = False
                Else
                    If intModResult = 1 And strCheckDigit <> "B" And strCheckDigit <> "I" Then
                        CheckTAN = False
                    Else
                        If intModResult = 2 And strCheckDigit <> "C" And strCheckDigit <> "J" Then
                            CheckTAN = False
                        Else
                            If intModResult = 3 And strCheckDigit <> "D" And strCheckDigit <> "K" Then
                                CheckTAN = False
                            Else
                                If intModResult = 4 And strCheckDigit <> "E" And strCheckDigit <> "L" Then
                                    CheckTAN = False
                                Else
                                    If intModResult = 5 And strCheckDigit <> "F" And strCheckDigit <> "M" Then
                                        CheckTAN = False
                                    Else
                                        If intModResult = 6 And strCheckDigit <> "G" And strCheckDigit <> "N" Then
                                            CheckTAN = False
                                        Else

                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Function

End Module
