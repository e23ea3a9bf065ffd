' Turns one already-split record of transaction details into a new row of the caller's DataTable,
' replacing coded fields with readable text on the way. The caller passes the string array for one
' record and the target table; the method fills columns from fixed array positions, looks up
' district names in the form's dtCode table, and adds the row only as the final step. It reads the
' form-level counter lnTransactionDetailRecordNo and the assessee and return-type controls but
' changes none of them, so a caller looping over records must advance the counter itself. Any
' runtime error shows a message box and leaves the table without the row.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FVUFields must hold at least 34 elements, because index 33 is the highest read, and dtAIR
    ''' must already define every column named below; otherwise the assignment throws and control
    ''' goes to ErrHand.
    ''' </summary>
    Private Sub ReadTrasactionDetails(FVUFields As String(), ByRef dtAIR As DataTable)
        ' Any failure from here on jumps to ErrHand. Examples are an index past the end of a short
        ' array, an unknown column, or a value the column's type cannot take. Because Rows.Add is
        ' the last step, a failing record never leaves a half-filled row in the table.
        On Error GoTo ErrHand
        ' Processes pending window messages so the form stays responsive while the caller loops
        ' over many records.
        Application.DoEvents()
        ' Shows a 1-based position: with the counter at 0 the label reads "Record No. :1".
        lblStatus.Text = "Please Wait Importing Transaction Record No. :" & (lnTransactionDetailRecordNo + 1).ToString
        Dim dr As DataRow
        ' NewRow gives a row with the table's columns and defaults, but it stays detached from
        ' dtAIR until Rows.Add at the end.
        dr = dtAIR.NewRow
        ' Val keeps only the leading numeric part of the label text, so "12AB" gives 12 and an
        ' empty label gives 0.
        dr("AssesseeNo") = Val(lblAssesseeNo.Text)
        ' SrNo follows the shared counter, so it only changes between records if the caller
        ' increments that counter.
        dr("SrNo") = lnTransactionDetailRecordNo + 1
        ' The return type is stored exactly as shown in the combo box; the same text later decides
        ' whether the Last* columns are filled.
        dr("ReturnType") = Me.cboReturnType.Text

        ' Raw strings are assigned directly, and the DataRow converts them to each column's type;
        ' a string that cannot be converted raises an error and sends the record to the handler.
        dr("JointTransPartyCount") = FVUFields(4)
        dr("RevisionMode") = FVUFields(5)
        dr("TransactionDetailRecordNo") = FVUFields(3)
        ' The first two, middle two and last four characters are joined with slashes, so
        ' "15032020" becomes "15/03/2020". Left and Right return the whole string when it is too
        ' short, and Mid returns empty past the end, so "" becomes "//".
        dr("DateOfTransaction") = Strings.Left(FVUFields(7), 2) & "/" & Mid(FVUFields(7), 3, 2) & "/" & Strings.Right(FVUFields(7), 4)
        dr("TPName") = FVUFields(8)
        dr("TPPAN") = FVUFields(9)
        dr("GovtIndicator") = FVUFields(10)
        dr("Form61Indicator") = FVUFields(11)
        dr("TPFlatNo") = FVUFields(12)
        dr("TPFloorNo") = FVUFields(13)
        dr("TPBuildName") = FVUFields(14)
        dr("TPSector") = FVUFields(15)
        dr("TPRoad") = FVUFields(16)
        dr("TPCity") = FVUFields(17)
        ' The state code comes from element 19. Codes 1 to 9 are accepted with or without a
        ' leading zero, so "7" and "07" both give the same name. Codes from 10 up match only in
        ' their exact two-digit form, and any unlisted or blank code stores an empty string.
        Select Case FVUFields(19)
            Case "01", "1"
                dr("TPState") = " AndAMAN & NICOBAR"
            Case "02", "2"
                dr("TPState") = " AndHRA PRADESH"
            Case "03", "3"
                dr("TPState") = "ARUNACHAL PRADESH"
            Case "04", "4"
                dr("TPState") = "ASSAM"
            Case "05", "5"
                dr("TPState") = "BIHAR"
            Case "06", "6"
                dr("TPState") = "CHANDIGARH"
            Case "07", "7"
                dr("TPState") = "DADRA AND NAGER HAVELI"
            Case "08", "8"
                dr("TPState") = "DAMAN & DIU"
            Case "09", "9"
                dr("TPState") = "DELHI"
            Case "10"
                dr("TPState") = "GOA"
            Case "11"
                dr("TPState") = "GUJARAT"
            Case "12"
                dr("TPState") = "HARYANA"
            Case "13"
                dr("TPState") = "HIMACHAL PRADESH"
            Case "14"
                dr("TPState") = "JAMMU & KASHMIR"
            Case "15"
                dr("TPState") = "KARNATAKA"
            Case "16"
                dr("TPState") = "KERALA"
            Case "17"
                dr("TPState") = "LAKHSWADEEP"
            Case "18"
                dr("TPState") = "MADHYA PRADESH"
            Case "19"
                dr("TPState") = "MAHARASHTRA"
            Case "20"
                dr("TPState") = "MANIPUR"
            Case "21"
                dr("TPState") = "MEGHALAYA"
            Case "22"
                dr("TPState") = "MIZORAM"
            Case "23"
                dr("TPState") = "NAGALAND"
            Case "24"
                dr("TPState") = "ORISSA"
            Case "25"
                dr("TPState") = "PONDICHERRY"
            Case "26"
                dr("TPState") = "PUNJAB"
            Case "27"
                dr("TPState") = "RAJASTHAN"
            Case "28"
                dr("TPState") = "SIKKIM"
            Case "29"
                dr("TPState") = "TAMIL NADU"
            Case "30"
                dr("TPState") = "TRIPURA"
            Case "31"
                dr("TPState") = "UTTAR PRADESH"
            Case "32"
                dr("TPState") = "WEST BENGAL"
            Case "33"
                dr("TPState") = "CHHATTISGARH"
            Case "34"
                dr("TPState") = "UTTARANCHAL"
            Case "35"
                dr("TPState") = "JHARKHAND"
            Case "36"
                dr("TPState") = "TELANGANA"
            Case "99"
                dr("TPState") = "OVERSEAS"
            Case Else
                dr("TPState") = ""
        End Select
        ' Element 18 is looked up as a string literal in a DataTable.Select filter on dtCode. When
        ' at least one row matches, the filter runs again and the first match's DistrictName is
        ' used; when none match, the district is left as an empty string.
        If dtCode.Select("DistrictCode='" & FVUFields(18) & "'").Length > 0 Then
            dr("TPDistrict") = dtCode.Select("DistrictCode='" & FVUFields(18) & "'")(0)("DistrictName").ToString
        Else
            dr("TPDistrict") = ""
        End If

        ' The pin code is stored as given, with no length or digit check.
        dr("TPPin") = FVUFields(20)
        ' Mode letters are compared case-sensitively, so "c" or a blank field falls to the
        ' empty-string case.
        Select Case FVUFields(21)
            Case "C"
                dr("ModeOfTrans") = "CASH"
            Case "Q"
                dr("ModeOfTrans") = "CHEQUE"
            Case "R"
                dr("ModeOfTrans") = "CREDIT CARD"
            Case "D"
                dr("ModeOfTrans") = "DEMAND DRAFT"
            Case "O"
                dr("ModeOfTrans") = "OTHERS"
            Case Else
                dr("ModeOfTrans") = ""
        End Select
        ' Val reads digits only up to the first character it cannot parse and always uses a period
        ' as the decimal point. So "250000.50" gives 250000.5, "2,50,000" gives 2, and "" gives 0.
        dr("TransAmount") = Val(FVUFields(22))
        ' Only the exact three-character codes "001" to "008" match, so "1" stores an empty
        ' string. The stored text keeps the code as a prefix in front of its description.
        Select Case FVUFields(23)
            Case "001"
                dr("TransCode") = "001-Cash deposits aggregating to ten lakh rupees or more in a year in any saving account of a person maintained in a banking company."
            Case "002"
                dr("TransCode") = "002-Payment made by any person against bills raised in respect of a credit card aggregating to two lakh rupees or more in a year."
            Case "003"
                dr("TransCode") = "003-Receipt from any person of an amount of two lakh rupees or more for purchase of units of a Mutual Fund"
            Case "004"
                dr("TransCode") = "004-Receipt from any person of an amount of five lakh rupees or more for acquiring bonds or debentures issued by a company or institution."
            Case "005"
                dr("TransCode") = "005-Receipt from any person of an amount of one lakh rupees or more for acquiring shares issued by a company."
            Case "006"
                dr("TransCode") = "006-Purchase by any person of immovable property valued at thirty lakh rupees or more."
            Case "007"
                dr("TransCode") = "007-Sale by any person of immovable property valued at thirty lakh rupees or more."
            Case "008"
                dr("TransCode") = "008-Receipt from any person of an amount of five lakh rupees or more in a year for investment in bonds issued by reserve Bank of India."
            Case Else
                dr("TransCode") = ""
        End Select
        ' The second party's fields follow the same layout as the first block, moved to elements
        ' 24 to 33. As before, the district code (31) comes before the state code (32) in the
        ' array.
        dr("OffName") = FVUFields(24)
        dr("OffFlatNo") = FVUFields(25)
        dr("OffFloorNo") = FVUFields(26)
        dr("OffBuildName") = FVUFields(27)
        dr("OffSectorNo") = FVUFields(28)
        dr("OffRoad") = FVUFields(29)
        dr("OffCity") = FVUFields(30)
        ' Element 32 is mapped to a name with the same code list and padding rules used for
        ' TPState above.
        Select Case FVUFields(32)
            Case "01", "1"
                dr("OffState") = " AndAMAN & NICOBAR"
            Case "02", "2"
                dr("OffState") = " AndHRA PRADESH"
            Case "03", "3"
                dr("OffState") = "ARUNACHAL PRADESH"
            Case "04", "4"
                dr("OffState") = "ASSAM"
            Case "05", "5"
                dr("OffState") = "BIHAR"
            Case "06", "6"
                dr("OffState") = "CHANDIGARH"
            Case "07", "7"
                dr("OffState") = "DADRA AND NAGER HAVELI"
            Case "08", "8"
                dr("OffState") = "DAMAN & DIU"
            Case "09", "9"
                dr("OffState") = "DELHI"
            Case "10"
                dr("OffState") = "GOA"
            Case "11"
                dr("OffState") = "GUJARAT"
            Case "12"
                dr("OffState") = "HARYANA"
            Case "13"
                dr("OffState") = "HIMACHAL PRADESH"
            Case "14"
                dr("OffState") = "JAMMU & KASHMIR"
            Case "15"
                dr("OffState") = "KARNATAKA"
            Case "16"
                dr("OffState") = "KERALA"
            Case "17"
                dr("OffState") = "LAKHSWADEEP"
            Case "18"
                dr("OffState") = "MADHYA PRADESH"
            Case "19"
                dr("OffState") = "MAHARASHTRA"
            Case "20"
                dr("OffState") = "MANIPUR"
            Case "21"
                dr("OffState") = "MEGHALAYA"
            Case "22"
                dr("OffState") = "MIZORAM"
            Case "23"
                dr("OffState") = "NAGALAND"
            Case "24"
                dr("OffState") = "ORISSA"
            Case "25"
                dr("OffState") = "PONDICHERRY"
            Case "26"
                dr("OffState") = "PUNJAB"
            Case "27"
                dr("OffState") = "RAJASTHAN"
            Case "28"
                dr("OffState") = "SIKKIM"
            Case "29"
                dr("OffState") = "TAMIL NADU"
            Case "30"
                dr("OffState") = "TRIPURA"
            Case "31"
                dr("OffState") = "UTTAR PRADESH"
            Case "32"
                dr("OffState") = "WEST BENGAL"
            Case "33"
                dr("OffState") = "CHHATTISGARH"
            Case "34"
                dr("OffState") = "UTTARANCHAL"
            Case "35"
                dr("OffState") = "JHARKHAND"
            Case "36"
                dr("OffState") = "TELANGANA"
            Case "99"
                dr("OffState") = "OVERSEAS"
            Case Else
                dr("OffState") = ""
        End Select
        ' This uses the same two-step dtCode lookup as the first district, keyed on element 31.
        If dtCode.Select("DistrictCode='" & FVUFields(31) & "'").Length > 0 Then
            dr("OffDistrict") = dtCode.Select("DistrictCode='" & FVUFields(31) & "'")(0)("DistrictName").ToString
        Else
            dr("OffDistrict") = ""
        End If

        ' The last element the method reads; a record shorter than 34 fields fails here or
        ' earlier.
        dr("OffPin") = FVUFields(33)

        ' The match is exact and case-sensitive against the combo text. For a revised return, the
        ' Last* columns are filled from the same array positions as the current columns, so right
        ' after import each Last* value equals its current counterpart. For any other return type,
        ' the Last* columns keep the defaults NewRow gave them.
        If Me.cboReturnType.Text = "Revised" Then
            dr("LastJointTransPartyCount") = FVUFields(4)
            dr("LastTransactionDetailRecordNo") = FVUFields(3)
            ' This uses the same slicing as DateOfTransaction, so an 8-character "01022021"
            ' becomes "01/02/2021".
            dr("LastDateOfTransaction") = Strings.Left(FVUFields(7), 2) & "/" & Mid(FVUFields(7), 3, 2) & "/" & Strings.Right(FVUFields(7), 4)
            dr("LastTPName") = FVUFields(8)
            dr("LastTPPAN") = FVUFields(9)
            dr("LastGovtIndicator") = FVUFields(10)
            dr("LastForm61Indicator") = FVUFields(11)
            dr("LastTPFlatNo") = FVUFields(12)
            dr("LastTPFloorNo") = FVUFields(13)
            dr("LastTPBuildName") = FVUFields(14)
            dr("LastTPSector") = FVUFields(15)
            dr("LastTPRoad") = FVUFields(16)
            dr("LastTPCity") = FVUFields(17)
            ' Element 19 is mapped again, using this block's own case list, to fill LastTPState;
            ' any code the list does not contain stores an empty string.
            Select Case FVUFields(19)
                Case "01", "1"
                    dr("LastTPState") = " AndAMAN & NICOBAR"
                Case "02", "2"
                    dr("LastTPState") = " AndHRA PRADESH"
                Case "03", "3"
                    dr("LastTPState") = "ARUNACHAL PRADESH"
                Case "04", "4"
                    dr("LastTPState") = "ASSAM"
                Case "05", "5"
                    dr("LastTPState") = "BIHAR"
                Case "06", "6"
                    dr("LastTPState") = "CHANDIGARH"
                Case "07", "7"
                    dr("LastTPState") = "DADRA AND NAGER HAVELI"
                Case "08", "8"
                    dr("LastTPState") = "DAMAN & DIU"
                Case "09", "9"
                    dr("LastTPState") = "DELHI"
                Case "10"
                    dr("LastTPState") = "GOA"
                Case "11"
                    dr("LastTPState") = "GUJARAT"
                Case "12"
                    dr("LastTPState") = "HARYANA"
                Case "13"
                    dr("LastTPState") = "HIMACHAL PRADESH"
                Case "14"
                    dr("LastTPState") = "JAMMU & KASHMIR"
                Case "15"
                    dr("LastTPState") = "KARNATAKA"
                Case "16"
                    dr("LastTPState") = "KERALA"
                Case "17"
                    dr("LastTPState") = "LAKHSWADEEP"
                Case "18"
                    dr("LastTPState") = "MADHYA PRADESH"
                Case "19"
                    dr("LastTPState") = "MAHARASHTRA"
                Case "20"
                    dr("LastTPState") = "MANIPUR"
                Case "21"
                    dr("LastTPState") = "MEGHALAYA"
                Case "22"
                    dr("LastTPState") = "MIZORAM"
                Case "23"
                    dr("LastTPState") = "NAGALAND"
                Case "24"
                    dr("LastTPState") = "ORISSA"
                Case "25"
                    dr("LastTPState") = "PONDICHERRY"
                Case "26"
                    dr("LastTPState") = "PUNJAB"
                Case "27"
                    dr("LastTPState") = "RAJASTHAN"
                Case "28"
                    dr("LastTPState") = "SIKKIM"
                Case "29"
                    dr("LastTPState") = "TAMIL NADU"
                Case "30"
                    dr("LastTPState") = "TRIPURA"
                Case "31"
                    dr("LastTPState") = "UTTAR PRADESH"
                Case "32"
                    dr("LastTPState") = "WEST BENGAL"
                Case "33"
                    dr("LastTPState") = "CHHATTISGARH"
                Case "34"
                    dr("LastTPState") = "UTTARANCHAL"
                Case "35"
                    dr("LastTPState") = "JHARKHAND"
                Case "99"
                    dr("LastTPState") = "OVERSEAS"
                Case Else
                    dr("LastTPState") = ""
            End Select
            ' The dtCode lookup on element 18 is repeated, so LastTPDistrict matches TPDistrict
            ' for the same record.
            If dtCode.Select("DistrictCode='" & FVUFields(18) & "'").Length > 0 Then
                dr("LastTPDistrict") = dtCode.Select("DistrictCode='" & FVUFields(18) & "'")(0)("DistrictName").ToString
            Else
                dr("LastTPDistrict") = ""
            End If
            dr("LastTPPin") = FVUFields(20)
            ' The letter codes and the case-sensitive match are the same as for ModeOfTrans.
            Select Case FVUFields(21)
                Case "C"
                    dr("LastModeOfTrans") = "CASH"
                Case "Q"
                    dr("LastModeOfTrans") = "CHEQUE"
                Case "R"
                    dr("LastModeOfTrans") = "CREDIT CARD"
                Case "D"
                    dr("LastModeOfTrans") = "DEMAND DRAFT"
                Case "O"
                    dr("LastModeOfTrans") = "OTHERS"
                Case Else
                    dr("LastModeOfTrans") = ""
            End Select
            ' The same Val parsing as TransAmount, so both columns hold the same number.
            dr("LastTransAmount") = Val(FVUFields(22))
            ' The same three-character code match as TransCode; any other value stores an empty
            ' string.
            Select Case FVUFields(23)
                Case "001"
                    dr("LastTransCode") = "001-Cash deposits aggregating to ten lakh rupees or more in a year in any saving account of a person maintained in a banking company."
                Case "002"
                    dr("LastTransCode") = "002-Payment made by any person against bills raised in respect of a credit card aggregating to two lakh rupees or more in a year."
                Case "003"
                    dr("LastTransCode") = "003-Receipt from any person of an amount of two lakh rupees or more for purchase of units of a Mutual Fund"
                Case "004"
                    dr("LastTransCode") = "004-Receipt from any person of an amount of five lakh rupees or more for acquiring bonds or debentures issued by a company or institution."
                Case "005"
                    dr("LastTransCode") = "005-Receipt from any person of an amount of one lakh rupees or more for acquiring shares issued by a company."
                Case "006"
                    dr("LastTransCode") = "006-Purchase by any person of immovable property valued at thirty lakh rupees or more."
                Case "007"
                    dr("LastTransCode") = "007-Sale by any person of immovable property valued at thirty lakh rupees or more."
                Case "008"
                    dr("LastTransCode") = "008-Receipt from any person of an amount of five lakh rupees or more in a year for investment in bonds issued by reserve Bank of India."
                Case Else
                    dr("LastTransCode") = ""
            End Select
            ' The office fields are copied from elements 24 to 30, mirroring the current-value
            ' block.
            dr("LastOffName") = FVUFields(24)
            dr("LastOffFlatNo") = FVUFields(25)
            dr("LastOffFloorNo") = FVUFields(26)
            dr("LastOffBuildName") = FVUFields(27)
            dr("LastOffSectorNo") = FVUFields(28)
            dr("LastOffRoad") = FVUFields(29)
            dr("LastOffCity") = FVUFields(30)
            ' Element 32 is mapped with the same one- or two-digit rule for codes below 10.
            Select Case FVUFields(32)
                Case "01", "1"
                    dr("LastOffState") = " AndAMAN & NICOBAR"
                Case "02", "2"
                    dr("LastOffState") = " AndHRA PRADESH"
                Case "03", "3"
                    dr("LastOffState") = "ARUNACHAL PRADESH"
                Case "04", "4"
                    dr("LastOffState") = "ASSAM"
                Case "05", "5"
                    dr("LastOffState") = "BIHAR"
                Case "06", "6"
                    dr("LastOffState") = "CHANDIGARH"
                Case "07", "7"
                    dr("LastOffState") = "DADRA AND NAGER HAVELI"
                Case "08", "8"
                    dr("LastOffState") = "DAMAN & DIU"
                Case "09", "9"
                    dr("LastOffState") = "DELHI"
                Case "10"
                    dr("LastOffState") = "GOA"
                Case "11"
                    dr("LastOffState") = "GUJARAT"
                Case "12"
                    dr("LastOffState") = "HARYANA"
                Case "13"
                    dr("LastOffState") = "HIMACHAL PRADESH"
                Case "14"
                    dr("LastOffState") = "JAMMU & KASHMIR"
                Case "15"
                    dr("LastOffState") = "KARNATAKA"
                Case "16"
                    dr("LastOffState") = "KERALA"
                Case "17"
                    dr("LastOffState") = "LAKHSWADEEP"
                Case "18"
                    dr("LastOffState") = "MADHYA PRADESH"
                Case "19"
                    dr("LastOffState") = "MAHARASHTRA"
                Case "20"
                    dr("LastOffState") = "MANIPUR"
                Case "21"
                    dr("LastOffState") = "MEGHALAYA"
                Case "22"
                    dr("LastOffState") = "MIZORAM"
                Case "23"
                    dr("LastOffState") = "NAGALAND"
                Case "24"
                    dr("LastOffState") = "ORISSA"
                Case "25"
                    dr("LastOffState") = "PONDICHERRY"
                Case "26"
                    dr("LastOffState") = "PUNJAB"
                Case "27"
                    dr("LastOffState") = "RAJASTHAN"
                Case "28"
                    dr("LastOffState") = "SIKKIM"
                Case "29"
                    dr("LastOffState") = "TAMIL NADU"
                Case "30"
                    dr("LastOffState") = "TRIPURA"
                Case "31"
                    dr("LastOffState") = "UTTAR PRADESH"
                Case "32"
                    dr("LastOffState") = "WEST BENGAL"
                Case "33"
                    dr("LastOffState") = "CHHATTISGARH"
                Case "34"
                    dr("LastOffState") = "UTTARANCHAL"
                Case "35"
                    dr("LastOffState") = "JHARKHAND"
                Case "36"
                    dr("LastOffState") = "TELANGANA"
                Case "99"
                    dr("LastOffState") = "OVERSEAS"
                Case Else
                    dr("LastOffState") = ""
            End Select
            ' The dtCode lookup on element 31 is repeated for the Last* office district.
            If dtCode.Select("DistrictCode='" & FVUFields(31) & "'").Length > 0 Then
                dr("LastOffDistrict") = dtCode.Select("DistrictCode='" & FVUFields(31) & "'")(0)("DistrictName").ToString
            Else
                dr("LastOffDistrict") = ""
            End If
            ' Closes the revised-only block; after this, both value sets in the row come from the
            ' same array.
            dr("LastOffPin") = FVUFields(33)
        End If
        ' The row joins dtAIR only now. If the table has a constraint the row breaks, Add throws,
        ' the handler runs and the row is dropped.
        dtAIR.Rows.Add(dr)
' Reached both by normal fall-through after the row is added and by Resume from the error handler.
ExitHere:
        Exit Sub
ErrHand:
        ' The message names the routine and Err.Description, and the method then returns normally.
        ' The caller therefore cannot tell a skipped record from an added one by the return alone.
        MsgBox("Error at frmForm61A - ReadTrasactionDetails :" & vbCrLf & Err.Description)
        ' Resume clears the pending error and continues at ExitHere, which leaves the method
        ' through Exit Sub.
        Resume ExitHere
    End Sub
End Class
