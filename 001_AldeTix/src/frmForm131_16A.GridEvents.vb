Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.Windows.Forms
Imports System

Partial Public Class frmForm131_16A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a label of the form "code-section text" for a section code, matched after trimming
    ''' surrounding spaces. For example, " 1005 " gives "1005-393(1)[1(i)] Commission or brokerage
    ''' insurance". Each label begins with its code and a hyphen, so splitting a label on "-" yields
    ''' the bare code as the first piece.
    ''' </summary>
    Private Function SectionDescription(ByVal strSection As String) As String
        ' Trim applies only to the comparison; the value that was passed in is not itself
        ' modified.
        Select Case Trim(strSection)
            Case "1004"
                SectionDescription = "1004-392(7) Any payment of accumulated balance due to an employee"
            Case "1005"
                SectionDescription = "1005-393(1)[1(i)] Commission or brokerage insurance"
            Case "1006"
                SectionDescription = "1006-393(1)[1(ii)] Commission or brokerage others"
            Case "1008"
                SectionDescription = "1008-393(1)[2(ii).D(a)] Rent on machinery etc. specified person"
            Case "1009"
                SectionDescription = "1009-393(1)[2(ii).D(b)] Rent other than machinery etc. specified person"
            Case "1011"
                SectionDescription = "1011-393(1)[3(ii)] Payment on any consideration not being consideration in kind under the agreement referred to in section 67(14)"
            Case "1012"
                SectionDescription = "1012-393(1)[3(iii)] Payment of compensation on acquisition of certain immovable property"
            Case "1013"
                SectionDescription = "1013-393(1)[4(i)] Income payable to a resident assessee in respect of units of a specified mutual fund or specified company"
            Case "1014"
                SectionDescription = "1014-393(1)[4(ii)] Interest from units of a business trust to a resident unit holder"
            Case "1015"
                SectionDescription = "1015-393(1)[4(ii)] Dividend from units of a business trust to a resident unit holder"
            Case "1016"
                SectionDescription = "1016-393(1)[4(ii)] Renting from units of a business trust(REIT) to a resident unit holder"
            Case "1017"
                SectionDescription = "1017-393(1)[4(iii)] Income in respect of units of an investment fund payable to its unitholder"
            Case "1018"
                SectionDescription = "1018-393(1)[4(iv)] Income in respect of an investment in a securitisation trust to an investor"
            Case "1019"
                SectionDescription = "1019-393(1)[5(i)] Any income by way of interest on securities"
            Case "1020"
                SectionDescription = "1020-393(1)[5(ii).D(a)] Interest other than securities senior citizen"
            Case "1021"
                SectionDescription = "1021-393(1)[5(ii).D(b)] Interest other than securities other than senior citizen"
            Case "1022"
                SectionDescription = "1022-393(1)[5(iii)] Interest other than interest on securities"
            Case "1023"
                SectionDescription = "1023-393(1)[6(i).D(a)] Contract payment individual or HUF contractor"
            Case "1024"
                SectionDescription = "1024-393(1)[6(i).D(b)] Contract payment other than individual or HUF contractor"
            Case "1026"
                SectionDescription = "1026-393(1)[6(iii).D(a)] Fees for technical services royalty call centre"
            Case "1027"
                SectionDescription = "1027-393(1)[6(iii).D(b)] Fees for professional services or section 26(2)(h)"
            Case "1028"
                SectionDescription = "1028-393(1)[6(iii).D(b)] Director remuneration fees commission"
            Case "1029"
                SectionDescription = "1029-393(1)[7] Dividends including preference shares"
            Case "1030"
                SectionDescription = "1030-393(1)[8(i)] Sum under life insurance policy"
            Case "1031"
                SectionDescription = "1031-393(1)[8(ii)] Purchase of goods"
            Case "1033"
                SectionDescription = "1033-393(1)[8(iv)] Benefit or perquisite arising from business or profession"
            Case "1034"
                SectionDescription = "1034-393(1)[8(iv) Note 6] Benefit or perquisite in cash or kind"
            Case "1035"
                SectionDescription = "1035-393(1)[8(v)] E commerce operator payments"
            Case "1037"
                SectionDescription = "1037-393(1)[8(vi)] Transfer of virtual digital asset other than individual or HUF"
            Case "1038"
                SectionDescription = "1038-393(1)[8(vi) Note 6] Transfer of virtual digital asset cash or kind"
            Case "1039"
                SectionDescription = "1039-393(2)[1] Any income referred to in section 211"
            Case "1040"
                SectionDescription = "1040-393(2)[2] Interest on foreign currency loan / long-term infrastructure bond / approved long-term bond"
            Case "1041"
                SectionDescription = "1041-393(2)[3] Interest on rupee denominated bond (before 1 July 2023)"
            Case "1042"
                SectionDescription = "1042-393(2)[4.E(a)] Interest on long-term bond / rupee bond listed in IFSC (1 Apr 2020 to 30 Jun 2023)"
            Case "1043"
                SectionDescription = "1043-393(2)[4.E(b)] Interest on long-term bond / rupee bond listed in IFSC (on or after 1 July 2023)"
            Case "1044"
                SectionDescription = "1044-393(2)[5] Any income by way of interest"
            Case "1045"
                SectionDescription = "1045-393(2)[6.E(a)] Distributed income u/s 223 (Schedule V Sl. 3.B(a))"
            Case "1046"
                SectionDescription = "1046-393(2)[6.E(b)] Distributed income u/s 223 (Schedule V Sl. 3.B(b))"
            Case "1047"
                SectionDescription = "1047-393(2)[7] Distributed income u/s 223 (Schedule V Sl. 4)"
            Case "1048"
                SectionDescription = "1048-393(2)[8] Income in respect of units of investment fund (other than exempt portion)"
            Case "1049"
                SectionDescription = "1049-393(2)[9] Income from securitisation trust u/s 221"
            Case "1050"
                SectionDescription = "1050-393(2)[10] Income from specified Mutual Fund units / specified company"
            Case "1051"
                SectionDescription = "1051-393(2)[11] Income in respect of units u/s 208"
            Case "1052"
                SectionDescription = "1052-393(2)[12] Long-term capital gains on transfer of units u/s 208"
            Case "1053"
                SectionDescription = "1053-393(2)[13] Interest / dividend on bonds or GDR u/s 209"
            Case "1054"
                SectionDescription = "1054-393(2)[14] LTCG on transfer of bonds or GDR u/s 209"
            Case "1055"
                SectionDescription = "1055-393(2)[15] Income in respect of securities u/s 210(1)"
            Case "1056"
                SectionDescription = "1056-393(2)[16] Income in respect of securities u/s 210(1)"
            Case "1057"
                SectionDescription = "1057-393(2)[17] Other interest or sum (other than salaries)"
            Case "1058"
                SectionDescription = "1058-393(3)[1] Winnings from lottery, crossword, card game, gambling, betting (other than online game)"
            Case "1059"
                SectionDescription = "1059-393(3)[1 Note 2] Winnings (in kind/insufficient cash with tax paid before release)"
            Case "1060"
                SectionDescription = "1060-393(3)[2] Winnings from online game"
            Case "1061"
                SectionDescription = "1061-393(3)[2 Note 2] Online game winnings (in kind/insufficient cash with tax paid before release)"
            Case "1062"
                SectionDescription = "1062-393(3)[3] Winnings from horse race"
            Case "1063"
                SectionDescription = "1063-393(3)[4] Commission/remuneration/prize on lottery tickets"
            Case "1064"
                SectionDescription = "1064-393(3)[5.D(a)] Cash payment by bank/post office/co-op society to co-op society"
            Case "1065"
                SectionDescription = "1065-393(3)[5.D(b)] Cash payment by bank/post office/co-op society to other persons"
            Case "1066"
                SectionDescription = "1066-393(3)[6] Amount referred to in section 80CCA(2)(a)"
            Case "1067"
                SectionDescription = "1067-393(3)[7] Salary/commission/bonus/interest"
            ' Codes with no case, such as 1007, 1010, 1025, 1032, 1036 or anything outside 1004 to
            ' 1067, come back exactly as passed in, including any spaces, rather than as an empty
            ' string.
            Case Else
                SectionDescription = strSection
        End Select
    End Function

    ''' <summary>
    ''' Acts only on the section combo in column 1; close-ups in other columns return at once.
    ''' </summary>
    Private Sub sprPaymentSummary_ComboCloseUp(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprPaymentSummary.ComboCloseUp
        If e.Column <> 1 Then Exit Sub
        ' The declared bound does not matter, because the assignment below replaces the array with
        ' whatever Split returns, whatever its length.
        Dim strArr(2) As String
        ' Split breaks the text at every hyphen, so later hyphens in the description (for example
        ' in "long-term" or "E commerce") produce extra pieces that are ignored. Text with no
        ' hyphen comes back as a single piece, and empty text gives one empty piece. In both cases
        ' the whole text is written to column 3.
        strArr = Split(sprPaymentSummary_Sheet1.Cells(e.Row, 1).Text, "-")
        sprPaymentSummary_Sheet1.Cells(e.Row, 3).Text = strArr(0)

    End Sub

    Private Sub sprPaymentSummary_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprPaymentSummary.CellClick

    End Sub
    ''' <summary>
    ''' Recomputes the payment total after any edit in the amount column rather than adjusting it by
    ''' the changed amount. This keeps the total correct when a value is overwritten or cleared.
    ''' </summary>
    Private Sub sprPaymentSummary_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprPaymentSummary_Sheet1.CellChanged

        ' A row or column index of -1 does not address a single cell, so such notifications are
        ' ignored.
        If e.Column = -1 Or e.Row = -1 Then
            Exit Sub
        End If
        ' Column 0 holds the amounts, so edits to the code or description columns leave the total
        ' as it is.
        If e.Column = 0 Then
            Dim Cnt As Long
            ' Clearing the box first makes the running sum start at zero, because Val of an empty
            ' string is 0.
            txtAmtPaidTotal.Text = ""
            ' The loop runs over rows 0 through NonEmptyRowCount - 1; on a sheet with no data the
            ' loop body never executes and the box stays empty.
            For Cnt = 0 To sprPaymentSummary_Sheet1.NonEmptyRowCount - 1
                ' The text box itself serves as the accumulator: each pass reads it back with Val,
                ' adds the row's value and writes the sum again. Invariant formatting keeps "." as
                ' the decimal mark so Val can reread it. For rows holding 100 and 250.5, the box
                ' goes "" then "100" then "350.5". Val stops at the first character it cannot read
                ' as part of a number, so a cell holding "1,500" adds only 1.
                txtAmtPaidTotal.Text = (Val(txtAmtPaidTotal.Text) + Val(sprPaymentSummary_Sheet1.Cells(Cnt, 0).Value)).ToString(System.Globalization.CultureInfo.InvariantCulture)

            Next
        End If
    End Sub

    Private Sub sprAnnexureI_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprAnnexureI_Sheet1.CellChanged

        If e.Column = -1 Or e.Row = -1 Then
            Exit Sub
        End If
        If e.Column = 0 Then
            Dim Cnt As Long
            txtTotalDepositedI.Text = ""
            For Cnt = 0 To sprAnnexureI_Sheet1.NonEmptyRowCount - 1
                ' The Double sum is assigned to Text by implicit conversion rather than by
                ' invariant formatting. Val then reads it back on the next pass in the same
                ' running-sum pattern.
                txtTotalDepositedI.Text = Val(txtTotalDepositedI.Text) + Val(sprAnnexureI_Sheet1.Cells(Cnt, 0).Value)
            Next
        End If
    End Sub

    Private Sub sprAnnexureII_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprAnnexureII_Sheet1.CellChanged

        If e.Column = -1 Or e.Row = -1 Then
            Exit Sub
        End If
        If e.Column = 0 Then
            Dim Cnt As Long
            txtTotalDepositedII.Text = ""
            For Cnt = 0 To sprAnnexureII_Sheet1.NonEmptyRowCount - 1
                ' As with Annexure I, the text box holds the running sum between iterations, and a
                ' sheet with no non-empty rows leaves it blank.
                txtTotalDepositedII.Text = Val(txtTotalDepositedII.Text) + Val(sprAnnexureII_Sheet1.Cells(Cnt, 0).Value)
            Next
        End If
    End Sub

End Class
