' Fills two FarPoint spread grids on the form from the split fields of one file record at a time,
' and prints whichever grid matches the chosen return type. ReadDDODetails writes to sprDDODetails
' and ReadDDODetailsRevised writes to sprDDODetailsRevised. Both write at the row held in the
' shared lnDDORecordNo, which the caller must set before each call, because neither method changes
' it. Each method adds a row when the index reaches the sheet's last row. DecodeSubministryCode
' maps a ministry code string to a display name.
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Partial Public Class frmForm137_24G
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The function has no As clause, so it returns Object, though only strings are ever assigned
    ''' to it. Codes 1 to 9 match with or without a leading zero, so "7" and "07" both give
    ''' "Consumer Affairs, Food &amp; Public Distribution". Codes from 10 up match only their exact
    ''' two-digit text. Any code not listed, such as "054", " 5" or "", falls through the Select and
    ''' returns the empty string set below.
    ''' </summary>
    Private Function DecodeSubministryCode(ByVal strCode As String)
        Dim strName As Object
        ' This starting value is the result for any code that no Case matches.
        strName = ""
        Select Case strCode
            Case "01", "1"
                'Ministry of = Ministry
                strName = "Agriculture"
            Case "02", "2"
                strName = "Atomic Energy"
            Case "03", "3"
                strName = "Fertilizers"
            Case "04", "4"
                strName = "Chemicals & Petrochemicals"
            Case "05", "5"
                strName = "Civil Aviation & Tourism"
            Case "06", "6"
                strName = "Coal"
            Case "07", "7"
                strName = "Consumer Affairs, Food & Public Distribution"
            Case "08", "8"
                strName = "Commerce & Textiles"
            Case "09", "9"
                strName = "Environment & Forest and Ministry of Earth Science"
            Case "10"
                strName = "External affairs and Overseas Indian affairs"
            Case "11"
                strName = "Finance"
            Case "12"
                strName = "Central Board of Direct Taxes"
            Case "13"
                strName = "Central Board of Excise and Customs"
            Case "14"
                strName = "Controller of Aid Accounts and Audit"
            Case "15"
                strName = "Central Pension Accounting Office"
            Case "16"
                strName = "Food Processing Industries"
            Case "17"
                strName = "Health and Family Welfare"
            Case "18"
                strName = "Home Affairs and development of North Eastern Region"
            Case "19"
                strName = "Human Resource Development"
            Case "20"
                strName = "Industry"
            Case "21"
                strName = "Information and Broadcasting"
            Case "22"
                strName = "Telecommunication and Information Technology"
            Case "23"
                strName = "Labour"
            Case "24"
                strName = "Law and Justice and Company Affairs"
            Case "25"
                strName = "Personnel, Public Grievances and Pensions"
            Case "26"
                strName = "Petroleum and Natural Gas"
            Case "27"
                strName = "Planning, Statistics and Programme Implementation"
            Case "28"
                strName = "Power"
            Case "29"
                strName = "New and Renewable Energy"
            Case "30"
                strName = "Rural Development and Panchayati Raj"
            Case "31"
                strName = "Science and Technology"
            Case "32"
                strName = "Space"
            Case "33"
                strName = "Steel"
            Case "34"
                strName = "Mines"
            Case "35"
                strName = "Social Justice and Empowerment"
            Case "36"
                strName = "Tribal Affairs"
            Case "37"
                strName = "D/o of Commerce (Supply Division)"
            Case "38"
                strName = "Shipping and Road Transport and Highways"
            Case "39"
                strName = "Urban Development, Urban Employment and Povery Alleviation"
            Case "40"
                strName = "Water Resources"
            Case "41"
                strName = "President's Secretariat"
            Case "42"
                strName = "Lok Sabha Secretariat"
            Case "43"
                strName = "Rajya Sabha Secretariat"
            Case "44"
                strName = "Election Commision"
            Case "45"
                strName = " Andaman and Nicobar Islands Administration"
            Case "46"
                strName = "Chandigarh Administration"
            Case "47"
                strName = "Dadra and Nagar Haveli"
            Case "48"
                strName = "Goa, Daman and Diu"
            Case "49"
                strName = "Lakshwadeep"
            Case "50"
                strName = "Pondicherry Administration"
            Case "51"
                strName = "Pay and Account Officers (Audit)"
            Case "52"
                strName = "Non-conventional energy sources"
            Case "53"
                strName = "Government of NCT of Delhi"
            Case "99"
                strName = "Others"
        End Select

        ' Assigning to the function name sets the return value; no early exit exists, so exactly
        ' one Case, or none, applies.
        DecodeSubministryCode = strName

    End Function
    ''' <summary>
    ''' FVUFields is a zero-based array holding the fields of one record. Indexes 6, 7, 15, 16, 20
    ''' and 22 are read, so an array with fewer than 23 elements raises an error partway through.
    ''' The cells written before that point stay filled.
    ''' </summary>
    Private Sub ReadDDODetails(ByVal FVUFields() As String)
        ' Any run-time error jumps to ErrHand, and the grid keeps whatever was already written to
        ' the row.
        On Error GoTo ErrHand

        ' The sheet grows by one row only when the target row is the last one. For example, with
        ' RowCount 5 and lnDDORecordNo 4, 4 >= 5 - 1, so RowCount becomes 6 and an empty row stays
        ' below the one being filled.
        If lnDDORecordNo >= sprDDODetails_Sheet1.RowCount - 1 Then
            sprDDODetails_Sheet1.RowCount = sprDDODetails_Sheet1.RowCount + 1
        End If

        sprDDODetails_Sheet1.Cells(lnDDORecordNo, 4).Text = FVUFields(6)
        sprDDODetails_Sheet1.Cells(lnDDORecordNo, 5).Text = FVUFields(7)
        ' Val reads only the leading numeric part of the text, so "1500.50" gives 1500.5, "12abc"
        ' gives 12 and an empty field gives 0.
        sprDDODetails_Sheet1.Cells(lnDDORecordNo, 14).Value = Val(FVUFields(15))
        sprDDODetails_Sheet1.Cells(lnDDORecordNo, 15).Value = Val(FVUFields(20))

        ' A form code outside these four leaves column 0 untouched, so any text already in that
        ' cell remains.
        Select Case FVUFields(16)
            Case "F138"
                sprDDODetails_Sheet1.Cells(lnDDORecordNo, 0).Text = "Form 138 (Salary - 24Q)"
            Case "F140"
                sprDDODetails_Sheet1.Cells(lnDDORecordNo, 0).Text = "Form 140 (Non-Salary - 26Q)"
            Case "F144"
                sprDDODetails_Sheet1.Cells(lnDDORecordNo, 0).Text = "Form 144 (Non-Resident - 27Q)"
            Case "F143"
                sprDDODetails_Sheet1.Cells(lnDDORecordNo, 0).Text = "Form 143 (TCS - 27EQ)"
        End Select

        ' Only "A", "D" and "U" write the action text into column 1; any other code leaves the
        ' cell as it was.
        Select Case FVUFields(22)
            Case "A"
                sprDDODetails_Sheet1.Cells(lnDDORecordNo, 1).Text = "Add"
            Case "D"
                sprDDODetails_Sheet1.Cells(lnDDORecordNo, 1).Text = "Delete"
            Case "U"
                sprDDODetails_Sheet1.Cells(lnDDORecordNo, 1).Text = "Update"
        End Select

ExitHere:
        Exit Sub
' Shows the error description with the method name, then Resume ExitHere clears the error and
' leaves the sub without retrying the row.
ErrHand:
        MsgBox("Error at frmForm137_24G - ReadDDODetails" & vbCrLf & Err.Description)
        Resume ExitHere
    End Sub

    ''' <summary>
    ''' Reads the same record layout as ReadDDODetails but targets the second grid. The serial
    ''' number from field 4 goes to column 0. Each other value is written to a pair of columns so
    ''' that both start out equal: the DDO code to 2 and 3, the form text to 9 and 10, field 15 to
    ''' 20 and 21, and field 20 to 23 and 24.
    ''' </summary>
    Private Sub ReadDDODetailsRevised(ByVal FVUFields() As String)
        On Error GoTo ErrHand

        ' This is the same one-row growth rule as in ReadDDODetails, applied to the revised
        ' sheet's own RowCount.
        If lnDDORecordNo >= sprDDODetailsRevised_Sheet1.RowCount - 1 Then
            sprDDODetailsRevised_Sheet1.RowCount = sprDDODetailsRevised_Sheet1.RowCount + 1
        End If

        sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 0).Text = FVUFields(4) 'SerialNo

        sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 2).Text = FVUFields(6) 'DDO code
        sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 3).Text = FVUFields(6) 'DDO code
        sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 4).Text = FVUFields(7)  ' deductor office

        Select Case FVUFields(16)
            Case "F138"
                sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 9).Text = "Form 138 (Salary - 24Q)"
            Case "F140"
                sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 9).Text = "Form 140 (Non-Salary - 26Q)"
            Case "F144"
                sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 9).Text = "Form 144 (Non-Resident - 27Q)"
            Case "F143"
                sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 9).Text = "Form 143 (TCS - 27EQ)"
        End Select

        Select Case FVUFields(16)
            Case "F138"
                sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 10).Text = "Form 138 (Salary - 24Q)"
            Case "F140"
                sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 10).Text = "Form 140 (Non-Salary - 26Q)"
            Case "F144"
                sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 10).Text = "Form 144 (Non-Resident - 27Q)"
            Case "F143"
                sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 10).Text = "Form 143 (TCS - 27EQ)"
        End Select

        Select Case FVUFields(22)
            Case "A"
            Case "D"
            Case "U"
        End Select

        ' Val turns non-numeric text into 0, so both columns of each pair get the same number.
        sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 20).Value = Val(FVUFields(15))
        sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 21).Value = Val(FVUFields(15))

        sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 23).Value = Val(FVUFields(20))
        sprDDODetailsRevised_Sheet1.Cells(lnDDORecordNo, 24).Value = Val(FVUFields(20))

ExitHere:
        Exit Sub
ErrHand:
        MsgBox("Error at frmForm137_24G - ReadDDODetailsRevised" & vbCrLf & Err.Description)
        Resume ExitHere
    End Sub

    ''' <summary>
    ''' Both branches build the same header text, with the accountant name, FY, return type and
    ''' month taken from the form's controls. Only the grid passed to GalreRen_TDS.PrintSpreadSheet
    ''' differs.
    ''' </summary>
    Private Sub cmdPrintTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTable.Click
        Dim strHead As String

        ' Only the exact text "Original" prints the first grid. Any other text, including an empty
        ' selection, prints the revised grid.
        If cboReturnType.Text = "Original" Then
            ' The "/n" and "/c" sequences are left as they are in the string and passed straight
            ' to PrintSpreadSheet together with the title "GalreRen e-TDS".
            strHead = "/n /n /n /cDDO wise details of Transfer vouchers for Form 24G" & _
                   "/n /n /n /n Account officer Name : " & Me.txtAccountantName.Text & _
                   "/n /n FY : " & lblFY.Text & _
                    "/n /n Return Type : " & cboReturnType.Text & _
                    "/n /n Month : " & cboMonth.Text & "/n /n"
            GalreRen_TDS.PrintSpreadSheet(sprDDODetails, strHead, "GalreRen e-TDS")
        Else
            strHead = "/n /n /n /cDDO wise details of Transfer vouchers for Form 24G" & _
                   "/n /n /n /n Account officer Name : " & Me.txtAccountantName.Text & _
                   "/n /n FY : " & lblFY.Text & _
                    "/n /n Return Type : " & cboReturnType.Text & _
                    "/n /n Month : " & cboMonth.Text & "/n /n"
            GalreRen_TDS.PrintSpreadSheet(sprDDODetailsRevised, strHead, "GalreRen e-TDS")

        End If
    End Sub

    ''' <summary>
    ''' Spread raises Advance when the user moves past the sheet's last cell.
    ''' </summary>
    Private Sub sprDDODetailsRevised_Advance(ByVal sender As Object, ByVal e As AdvanceEventArgs) Handles sprDDODetailsRevised.Advance
        ' Adding one row only when moving forward lets the user keep typing new rows. Moving
        ' backward past the first cell adds nothing.
        If e.AdvanceNext Then sprDDODetailsRevised_Sheet1.RowCount += 1
    End Sub
End Class
