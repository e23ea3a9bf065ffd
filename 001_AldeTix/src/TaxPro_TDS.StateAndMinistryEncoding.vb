' Turns state names and ministry list positions into the numbers and codes a return uses.
' GetStateIndex gives a position from 1 to 38, or 0 when nothing matches, while EncodeState gives
' a two-digit code with "99" as the fallback. The two numberings disagree, so a value from one
' cannot be used where the other is expected. EncodeMinistryName works opposite
' DecodeMinistryName: it pads and collapses positions, and DecodeMinistryName maps "99" back to
' 57.
Imports System.Security.Cryptography
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocIO
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Data.SqlClient

Partial Module GalreRen_TDS
    ''' <summary>
    ''' Maps a state name to its index, matched case-insensitively but exactly, so extra spaces or
    ''' unlisted spellings return 0. These indexes differ from the codes EncodeState returns.
    ''' </summary>
    Public Function GetStateIndex(ByVal strState As String) As Integer
        ' The result stays 0 when no Case matches, which includes empty text and Nothing, since no
        ' Case lists an empty name.
        Dim iState As Integer = 0
        Select Case UCase(strState)
            ' Andaman gets 2 and Andhra Pradesh gets 1, so the numbering is not alphabetical.
            Case "ANDAMAN AND NICOBAR ISLANDS", "ANDM & NICOBAR"
                iState = 2
            Case "ANDHRA PRADESH", "ANDHRAPRADESH"
                iState = 1
            Case "ARUNACHAL PRADESH", "ARUNACHALPRADESH", "ARUNACHAL PRAD"
                iState = 3
            Case "ASSAM"
                iState = 4
            Case "BIHAR"
                iState = 5
            Case "CHANDIGARH"
                iState = 6
            Case "CHHATTISGARH", "CHHATISHGARH"
                iState = 7
            Case "DADRA AND NAGAR HAVELI", "DADRA & NAGAR HAVELI"
                iState = 8
            Case "DELHI"
                iState = 9
            ' Dadra and Daman get separate positions here, 8 and 10, while EncodeState gives both
            ' the same "07".
            Case "DAMAN AND DIU", "DAMAN & DIU"
                iState = 10
            Case "GOA"
                iState = 11
            Case "GUJARAT"
                iState = 12
            Case "HARYANA"
                iState = 13
            Case "HIMACHAL PRADESH"
                iState = 14
            Case "JAMMU AND KASHMIR", "JAMMU & KASHMIR"
                iState = 15
            Case "JHARKHAND"
                iState = 16
            Case "KARNATAKA"
                iState = 17
            Case "KERALA"
                iState = 18
            Case "LADAKH"
                iState = 19
            Case "LAKHSWADEEP", "LAKSHADWEEP"
                iState = 20
            Case "MADHYA PRADESH", "MADHYAPRADESH"
                iState = 21
            Case "MAHARASHTRA"
                iState = 22
            Case "MANIPUR"
                iState = 23
            Case "MEGHALAYA"
                iState = 24
            Case "MIZORAM"
                iState = 25
            Case "NAGALAND"
                iState = 26
            Case "ORISSA", "ODISHA"
                iState = 27
            Case "PONDICHERRY"
                iState = 28
            Case "PUNJAB"
                iState = 29
            Case "RAJASTHAN"
                iState = 30
            Case "SIKKIM"
                iState = 31
            Case "TAMILNADU", "TAMIL NADU"
                iState = 32
            Case "TELANGANA"
                iState = 33
            Case "TRIPURA"
                iState = 34
            Case "UTTAR PRADESH"
                iState = 35
            Case "UTTARANCHAL", "UTTARAKHAND"
                iState = 36
            Case "WEST BENGAL", "WESTBENGAL"
                iState = 37
            ' Only this lookup has a position for OUTSIDE INDIA. EncodeState sends the same name
            ' to its "99" fallback.
            Case "OUTSIDE INDIA"
                iState = 38
        End Select
        GetStateIndex = iState
        Return GetStateIndex
    End Function
    ''' <summary>
    ''' Returns a two-digit return code. Only the full names and the few listed alternates match.
    ''' Short forms that GetStateIndex accepts, such as "DAMAN &amp; DIU", fall through to "99".
    ''' </summary>
    Public Function EncodeState(ByVal strState As String) As String
        Dim strSt As String = ""
        ' The accepted spellings differ from StateNameToCode's. For example, "JAMMU & KASHMIR"
        ' gives "14" there but "99" here.
        Select Case UCase(strState)
            Case "ANDAMAN AND NICOBAR ISLANDS"
                strSt = "01"
            Case "ANDHRA PRADESH"
                strSt = "02"
            Case "ARUNACHAL PRADESH"
                strSt = "03"
            Case "ASSAM"
                strSt = "04"
            Case "BIHAR"
                strSt = "05"
            Case "CHANDIGARH"
                strSt = "06"
            ' Both territories share "07", and "08" is never produced.
            Case "DADRA AND NAGAR HAVELI", "DAMAN AND DIU"
                ' DecodeState turns "07" into DADRA AND NAGAR HAVELI, so a DAMAN AND DIU entry
                ' that is encoded and then decoded comes back under the Dadra name.
                strSt = "07"
            Case "DELHI"
                strSt = "09"
            Case "GOA"
                strSt = "10"
            Case "GUJARAT"
                strSt = "11"
            Case "HARYANA"
                strSt = "12"
            Case "HIMACHAL PRADESH"
                strSt = "13"
            Case "JAMMU AND KASHMIR"
                strSt = "14"
            Case "KARNATAKA"
                strSt = "15"
            Case "KERALA"
                strSt = "16"
            Case "LAKHSWADEEP", "LAKSHADWEEP"
                strSt = "17"
            Case "MADHYA PRADESH"
                strSt = "18"
            Case "MAHARASHTRA"
                strSt = "19"
            Case "MANIPUR"
                strSt = "20"
            Case "MEGHALAYA"
                strSt = "21"
            Case "MIZORAM"
                strSt = "22"
            Case "NAGALAND"
                strSt = "23"
            Case "ORISSA", "ODISHA"
                strSt = "24"
            Case "PONDICHERRY"
                strSt = "25"
            Case "PUNJAB"
                strSt = "26"
            Case "RAJASTHAN"
                strSt = "27"
            Case "SIKKIM"
                strSt = "28"
            Case "TAMILNADU", "TAMIL NADU"
                strSt = "29"
            Case "TRIPURA"
                strSt = "30"
            Case "UTTAR PRADESH"
                strSt = "31"
            Case "WEST BENGAL"
                strSt = "32"
            Case "CHHATTISGARH", "CHHATISHGARH"
                strSt = "33"
            Case "UTTARANCHAL", "UTTARAKHAND"
                strSt = "34"
            Case "JHARKHAND"
                strSt = "35"
            Case "TELANGANA"
                ' EncodeStateForEpayment2 numbers the same states differently and gives TELANGANA
                ' "33", so codes from the two functions cannot be swapped.
                strSt = "36"
            Case "LADAKH"
                strSt = "37"
            ' This gives the same result as Case Else. Unknown or empty names also yield "99".
            Case "OTHERS"
                strSt = "99"
            Case Else
                strSt = "99"
        End Select
        EncodeState = strSt
        Return EncodeState
    End Function
    ''' <summary>
    ''' Left-pads single-digit positions, so 5 becomes "05". Positions 57 and 58 collapse to the
    ''' catch-all "99". Any other multi-character value passes through unchanged, so 12 gives "12"
    ''' and 100 gives "100".
    ''' </summary>
    Public Function EncodeMinistryName(ByVal ListIndex As Integer) As String
        Dim lstIndex As String = CStr(ListIndex)
        ' A negative position such as -1 has two characters, so it skips the padding and comes
        ' back as "-1". A position of 0 becomes "00".
        If Len(lstIndex) = 1 Then
            lstIndex = "0" + lstIndex
        ElseIf Len(lstIndex) > 1 Then
            ' Traced through DecodeMinistryName, 57 gives "99" and then 57 again. Position 58 also
            ' gives "99" but decodes to 57, so 58 is not recovered.
            lstIndex = IIf(ListIndex = 57 Or ListIndex = 58, "99", CStr(ListIndex))
        End If
        Return lstIndex
    End Function
End Module
