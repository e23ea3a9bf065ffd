' Converts free-text Indian state or territory names into numeric and two-digit codes, and turns a
' ministry list position into a two-digit code. GetStateIndex and EncodeState are separate lookups
' over the same names, but they use different numbering and accept different spellings, so a name
' accepted by one may not be accepted by the other. Both compare an upper-cased copy of the input
' against fixed literals, so matching ignores case but not extra spaces or punctuation. None of
' the functions shares state, so they can be called in any order.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports RestSharp
Imports System.Math
Imports System.Runtime.Serialization.Json

Partial Module GalreRen_TDS


    ''' <summary>
    ''' Returns a whole-number index for a state name, and several spellings map to one index; for
    ''' example "Odisha" and "Orissa" both give 27.
    ''' </summary>
    Public Function GetStateIndex(strState As String) As Integer
        ' Stays 0 when no Case matches, so an unknown, misspelt, space-padded or empty name
        ' returns 0.
        Dim strStateIndex As Integer = 0

        Select Case UCase(strState)
            Case "ANDAMAN AND NICOBAR ISLANDS", "ANDM & NICOBAR"
                strStateIndex = 2
            ' The numbers do not follow the alphabetical order of the names: Andhra Pradesh is 1
            ' while Andaman and Nicobar Islands is 2, so an index cannot be derived from a name's
            ' position in a list.
            Case "ANDHRA PRADESH", "ANDHRAPRADESH"
                strStateIndex = 1
            Case "ARUNACHAL PRADESH", "ARUNACHALPRADESH", "ARUNACHAL PRAD"
                strStateIndex = 3
            Case "ASSAM"
                strStateIndex = 4
            Case "BIHAR"
                strStateIndex = 5
            Case "CHANDIGARH"
                strStateIndex = 6
            Case "CHHATTISGARH", "CHHATISHGARH"
                strStateIndex = 7
            Case "DADRA AND NAGAR HAVELI", "DADRA & NAGAR HAVELI"
                strStateIndex = 8
            Case "DELHI"
                strStateIndex = 9
            Case "DAMAN AND DIU", "DAMAN & DIU"
                strStateIndex = 10
            Case "GOA"
                strStateIndex = 11
            Case "GUJARAT"
                strStateIndex = 12
            Case "HARYANA"
                strStateIndex = 13
            Case "HIMACHAL PRADESH"
                strStateIndex = 14
            Case "JAMMU AND KASHMIR", "JAMMU & KASHMIR"
                strStateIndex = 15
            Case "JHARKHAND"
                strStateIndex = 16
            Case "KARNATAKA"
                strStateIndex = 17
            Case "KERALA"
                strStateIndex = 18
            Case "LADAKH"
                strStateIndex = 19
            Case "LAKHSWADEEP", "LAKSHADWEEP"
                strStateIndex = 20
            Case "MADHYA PRADESH", "MADHYAPRADESH"
                strStateIndex = 21
            Case "MAHARASHTRA"
                strStateIndex = 22
            Case "MANIPUR"
                strStateIndex = 23
            Case "MEGHALAYA"
                strStateIndex = 24
            Case "MIZORAM"
                strStateIndex = 25
            Case "NAGALAND"
                strStateIndex = 26
            Case "ORISSA", "ODISHA"
                strStateIndex = 27
            Case "PONDICHERRY"
                strStateIndex = 28
            Case "PUNJAB"
                strStateIndex = 29
            Case "RAJASTHAN"
                strStateIndex = 30
            Case "SIKKIM"
                strStateIndex = 31
            Case "TAMILNADU", "TAMIL NADU"
                strStateIndex = 32
            Case "TELANGANA"
                strStateIndex = 33
            Case "TRIPURA"
                strStateIndex = 34
            Case "UTTAR PRADESH"
                strStateIndex = 35
            Case "UTTARANCHAL", "UTTARAKHAND"
                strStateIndex = 36
            Case "WEST BENGAL", "WESTBENGAL"
                strStateIndex = 37
            ' 38 is the highest index returned, and it covers a location outside the country
            ' rather than a state.
            Case "OUTSIDE INDIA"
                strStateIndex = 38
        End Select

        Return strStateIndex

    End Function
    ''' <summary>
    ''' Returns a two-digit text code for a state name, using numbering separate from GetStateIndex;
    ''' for example "Odisha" gives "24" here but 27 there. Only the spellings listed below are
    ''' recognised, so forms such as "ANDHRAPRADESH" or "DAMAN &amp; DIU" fall through to "99".
    ''' </summary>
    Public Function EncodeState(ByVal strState As String) As String
        Dim strStateCode As String = ""
        Select Case UCase(strState)
            Case "ANDAMAN AND NICOBAR ISLANDS"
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
            Case "DADRA AND NAGAR HAVELI"
                strStateCode = "07"
            Case "DAMAN AND DIU"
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
            Case "JAMMU AND KASHMIR"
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
            Case "CHHATTISGARH", "CHHATISHGARH"
                strStateCode = "33"
            Case "UTTARANCHAL", "UTTARAKHAND"
                strStateCode = "34"
            Case "JHARKHAND"
                strStateCode = "35"
            Case "TELANGANA"
                strStateCode = "36"
            Case "LADAKH"
                strStateCode = "37"
            ' "OTHERS" and every unmatched name, including an empty one, both produce "99", so the
            ' code alone cannot tell an explicit other apart from an unrecognised name.
            Case "OTHERS"
                strStateCode = "99"
            Case Else
                strStateCode = "99"
        End Select
        Return strStateCode
    End Function
    ''' <summary>
    ''' Builds the code by assigning to the function name, which serves as the return value.
    ''' Example: 5 gives "05", 23 gives "23", and 57 and 58 both give "99".
    ''' </summary>
    Function EncodeMinistryName(ByVal ListIndex As Integer) As String
        EncodeMinistryName = CStr(ListIndex)
        ' A single-digit index, including 0, is padded with a leading zero so the result has at
        ' least two characters.
        If Len(EncodeMinistryName) = 1 Then
            EncodeMinistryName = "0" + EncodeMinistryName
        ElseIf Len(EncodeMinistryName) > 1 Then
            ' Indexes of two or more characters are kept as written, except 57 and 58, which are
            ' folded into "99"; a three-digit index such as 100 passes through as "100".
            EncodeMinistryName = IIf(ListIndex = 57 Or ListIndex = 58, "99", CStr(ListIndex))
        End If
    End Function

End Module
