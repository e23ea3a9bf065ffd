' Provides the event handlers and deletion logic for the Form 27D certificate screen.
' SectionDescription turns a nature-of-payment code into a display label that begins with the code
' and a hyphen, which is the shape the combo close-up handler splits to copy the bare code into
' column 3. The three sheet CellChanged handlers keep a total text box in step with column 0 of
' their grid, and the GotFocus handlers select a box's whole text on entry. The two delete buttons
' build DELETE statements for the header table TDS_Form27D and its three child tables, all keyed
' by assessee number, assessment year and quarter, run them through Connect.RunSql, and then
' reload the saved list through LoadSavedList.
Imports System.Data.OleDb
Imports FarPoint.Excel
Imports System.Math
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmForm133_27D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a code string to its long label by exact text match, so leading or trailing spaces or
    ''' any other spelling fall through to Case Else.
    ''' </summary>
    Private Function SectionDescription(strSection As String) As String
        '----------------------------------------------------------------------
        ' PURPOSE: This function returns Income Tax Act Section form NatureOfPayment
        '----------------------------------------------------------------------
        Select Case strSection

            ' Each label starts with the same code followed by a hyphen, so splitting it on "-"
            ' gives back the key; for example "1073-394(1)[4] Sale of scrap" yields "1073".
            Case "1068"
                SectionDescription = "1068-394(1)[1] Sale of alcoholic liquor for human consumption"

            Case "1069"
                SectionDescription = "1069-394(1)[2] Sale of tendu leaves"

            Case "1070"
                SectionDescription = "1070-394(1)[3] Sale of timber obtained under a forest lease"

            Case "1071"
                SectionDescription = "1071-394(1)[3] Sale of timber obtained by any mode other than a forest lease"

            Case "1072"
                SectionDescription = "1072-394(1)[3] Sale of any other forest produce (not being timber or tendu leaves) obtained under a forest lease"

            Case "1073"
                SectionDescription = "1073-394(1)[4] Sale of scrap"

            Case "1074"
                SectionDescription = "1074-394(1)[5] Sale of minerals, being coal or lignite or iron ore"

            Case "1075"
                SectionDescription = "1075-394(1)[6.D(a)] Sale consideration exceeding threshold limit in case of sale of motor vehicle"

            Case "1076"
                SectionDescription = "1076-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of wrist watch"

            Case "1077"
                SectionDescription = "1077-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of art piece such as antiques, painting, sculpture"

            Case "1078"
                SectionDescription = "1078-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of collectibles such as coin, stamp"

            Case "1079"
                SectionDescription = "1079-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of yacht, rowing boat, canoe, helicopter"

            Case "1080"
                SectionDescription = "1080-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of pair of sunglasses"

            Case "1081"
                SectionDescription = "1081-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of bag such as handbag, purse"

            Case "1082"
                SectionDescription = "1082-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of pair of shoes"

            Case "1083"
                SectionDescription = "1083-394(1)[6.D(b)] Sale consideration exceeding threshold limit in case of sale of sportswear and equipment such as golf kit, ski-wear"

            ' Unknown codes come back unchanged, so "9999" returns "9999" and callers always get a
            ' string rather than an error.
            Case Else
                SectionDescription = strSection

        End Select
    End Function

    ''' <summary>
    ''' Each forward advance grows the sheet by exactly one row, so the user can keep entering
    ''' payments past the last row; backward advances leave RowCount as it is.
    ''' </summary>
    Private Sub sprPaymentSummary_Advance(ByVal sender As Object, ByVal e As AdvanceEventArgs) Handles sprPaymentSummary.Advance
        If e.AdvanceNext Then
            sprPaymentSummary_Sheet1.RowCount = sprPaymentSummary_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprPaymentSummary_ComboCloseUp(ByVal sender As Object, ByVal e As EditorNotifyEventArgs) Handles sprPaymentSummary.ComboCloseUp
        If e.Column = 1 Then
            ' The declared bound does not matter, because Split replaces the array with one sized
            ' by the number of hyphens found; element 0 always exists and holds the text before
            ' the first hyphen, or the whole text when there is no hyphen.
            Dim arrSplit(2) As String
            arrSplit = Split(sprPaymentSummary_Sheet1.Cells(e.Row, 1).Text, "-")
            ' Column 3 receives only the trimmed code part of the chosen label, for example "1076"
            ' from "1076-394(1)[6.D(b)] ...", while column 1 keeps the full label.
            sprPaymentSummary_Sheet1.Cells(e.Row, 3).Text = arrSplit(0).Trim
        End If
    End Sub

    Private Sub sprPaymentSummary_Sheet1_CellChanged(ByVal sender As Object, ByVal e As SheetViewEventArgs) Handles sprPaymentSummary_Sheet1.CellChanged
        ' Events that report -1 for the row or column do not refer to one cell, so they are
        ' ignored before any summing.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        ' Only edits to column 0 change the total; edits to other columns leave the total box
        ' untouched.
        If e.Column = 0 Then
            Dim i As Long
            ' The box is cleared first so the loop below rebuilds the sum from scratch; Val of an
            ' empty string is 0.
            txtAmtPaidTotal.Text = ""
            ' The loop covers rows 0 through NonEmptyRowCount - 1. Val reads only a leading
            ' number, so "120abc" counts as 120 and non-numeric text counts as 0. With 100 and
            ' 250.5 in column 0 the box ends as "350.5".
            For i = 0 To sprPaymentSummary_Sheet1.NonEmptyRowCount - 1
                ' Formatting with the invariant culture keeps "." as the decimal separator, which
                ' is the only separator Val reads back on the next pass through the loop.
                txtAmtPaidTotal.Text = (Val(txtAmtPaidTotal.Text) + Val(sprPaymentSummary_Sheet1.Cells(i, 0).Value)).ToString(System.Globalization.CultureInfo.InvariantCulture)
            Next
        End If
    End Sub

    Private Sub sprAnnexureI_Sheet1_CellChanged(ByVal sender As Object, ByVal e As SheetViewEventArgs) Handles sprAnnexureI_Sheet1.CellChanged
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        ' Same rebuild-from-zero sum as the payment summary, over column 0 of Annexure I, written
        ' to txtTotalDepositedI.
        If e.Column = 0 Then
            Dim i As Long
            txtTotalDepositedI.Text = ""
            For i = 0 To sprAnnexureI_Sheet1.NonEmptyRowCount - 1
                ' The Double result is assigned to Text by implicit conversion, so its format
                ' follows the current culture rather than the invariant one.
                txtTotalDepositedI.Text = Val(txtTotalDepositedI.Text) + Val(sprAnnexureI_Sheet1.Cells(i, 0).Value)
            Next
        End If
    End Sub

    Private Sub sprAnnexureII_Sheet1_CellChanged(ByVal sender As Object, ByVal e As SheetViewEventArgs) Handles sprAnnexureII_Sheet1.CellChanged
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        ' Same column 0 sum for Annexure II, written to txtTotalDepositedII.
        If e.Column = 0 Then
            Dim i As Long
            txtTotalDepositedII.Text = ""
            For i = 0 To sprAnnexureII_Sheet1.NonEmptyRowCount - 1
                txtTotalDepositedII.Text = Val(txtTotalDepositedII.Text) + Val(sprAnnexureII_Sheet1.Cells(i, 0).Value)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Selecting all text on focus lets a typed value replace the old one; every GotFocus handler
    ''' below does the same for its own box.
    ''' </summary>
    Private Sub txtAmtPaidTotal_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmtPaidTotal.GotFocus
        txtAmtPaidTotal.SelectAll()
    End Sub

    Private Sub txtAutoNumber_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAutoNumber.GotFocus
        txtAutoNumber.SelectAll()
    End Sub

    Private Sub txtAY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAY.GotFocus
        txtAY.SelectAll()
    End Sub

    Private Sub txtCapacity_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCapacity.GotFocus
        txtCapacity.SelectAll()
    End Sub

    Private Sub txtCertificateNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCertificateNo.GotFocus
        txtCertificateNo.SelectAll()
    End Sub

    Private Sub txtCITAddress_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCITAddress.GotFocus
        txtCITAddress.SelectAll()
    End Sub

    Private Sub txtCITCity_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCITCity.GotFocus
        txtCITCity.SelectAll()
    End Sub

    Private Sub txtCITPin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCITPin.GotFocus
        txtCITPin.SelectAll()
    End Sub

    Private Sub txtDeducteeAddress_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteeAddress.GotFocus
        txtDeducteeAddress.SelectAll()
    End Sub

    Private Sub txtDeducteeName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteeName.GotFocus
        txtDeducteeName.SelectAll()
    End Sub

    Private Sub txtDeducteePAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteePAN.GotFocus
        txtDeducteePAN.SelectAll()
    End Sub

    Private Sub txtDeductorAddress_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeductorAddress.GotFocus
        txtDeductorAddress.SelectAll()
    End Sub

    Private Sub txtDeductorName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeductorName.GotFocus
        txtDeductorName.SelectAll()
    End Sub

    Private Sub txtDeductorPAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeductorPAN.GotFocus
        txtDeductorPAN.SelectAll()
    End Sub

    Private Sub txtLeft_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.GotFocus
        txtLeft.SelectAll()
    End Sub

    Private Sub txtPath_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPath.GotFocus
        txtPath.SelectAll()
    End Sub

    Private Sub txtPersonResponsibleName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPersonResponsibleName.GotFocus
        txtPersonResponsibleName.SelectAll()
    End Sub

    Private Sub txtPlace_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlace.GotFocus
        txtPlace.SelectAll()
    End Sub

    Private Sub txtPRN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRN.GotFocus
        txtPRN.SelectAll()
    End Sub

    Private Sub txtQuarter_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuarter.GotFocus
        txtQuarter.SelectAll()
    End Sub

    Private Sub txtReceiptNumber_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceiptNumber.GotFocus
        txtReceiptNumber.SelectAll()
    End Sub

    Private Sub txtSonOrDaughterOf_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSonOrDaughterOf.GotFocus
        txtSonOrDaughterOf.SelectAll()
    End Sub

    Private Sub txtTAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTAN.GotFocus
        txtTAN.SelectAll()
    End Sub

    Private Sub txtTop_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.GotFocus
        txtTop.SelectAll()
    End Sub

    Private Sub txtTotalDepositedI_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalDepositedI.GotFocus
        txtTotalDepositedI.SelectAll()
    End Sub

    Private Sub txtTotalDepositedII_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalDepositedII.GotFocus
        txtTotalDepositedII.SelectAll()
    End Sub

    Private Sub txtTotalTaxDeducted_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalTaxDeducted.GotFocus
        txtTotalTaxDeducted.SelectAll()
    End Sub

    Private Sub txtTotalTaxDeposited_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalTaxDeposited.GotFocus
        txtTotalTaxDeposited.SelectAll()
    End Sub

    Private Sub txtUserNote_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserNote.GotFocus
        txtUserNote.SelectAll()
    End Sub

    ''' <summary>
    ''' Deletes every stored row of the chosen certificate from the header table and its three child
    ''' tables, then refreshes the saved list.
    ''' </summary>
    Private Sub btnDeleteSelected_Click(sender As Object, e As EventArgs) Handles btnDeleteSelected.Click
        ' Any runtime error jumps to L1. Statements that already ran are not undone, so a failure
        ' partway leaves the earlier deletes applied.
        On Error GoTo L1
        ' With nothing selected in the list the handler returns quietly, without asking for
        ' confirmation.
        If cboCertificateList.SelectedIndex = -1 Then
            Return
        End If
        Dim sqlStr As String = ""
        ' Only the No answer stops here; Yes continues into the deletes.
        If MsgBox("Are you sure you wan to delete selected certificate (Y/N)?", vbInformation Or vbYesNo) = vbNo Then Exit Sub
        ' All four statements share the same key. AssesseeNo and CertificateID come from labels
        ' and are placed unquoted as numbers. Single quotes in AY are doubled. Quarter is
        ' "Quarter-" plus the last character of the quarter combo text, so text ending in "2"
        ' matches 'Quarter-2'.
        sqlStr = "Delete  From TDS_Form27D" _
        & " Where AssesseeNo =" & lblAssesseeNo.Text _
        & " And AY ='" & txtAY.Text.Replace("'", "''") & "'" _
        & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1).Replace("'", "''") & "'" _
        & " And CertificateID =" & lblCertificateID.Text & ""
        ' The connection check runs before the first statement and again before the Annexure II
        ' delete; the other two statements run without it.
        DataGateway.CheckDatabaseConnection()
        Connect.RunSql(sqlStr)

        ' Child rows are removed by the same certificate ID taken from lblCertificateID, so
        ' deleting the header row first does not affect which child rows match.
        sqlStr = "Delete From TDS_Form27D_AnnexureI" _
       & " Where AssesseeNo =" & lblAssesseeNo.Text _
       & " And AY ='" & txtAY.Text.Replace("'", "''") & "'" _
       & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1).Replace("'", "''") & "'" _
       & " And CertificateID =" & lblCertificateID.Text & "" & ""
        Connect.RunSql(sqlStr)
        sqlStr = "Delete From TDS_Form27D_AnnexureII" _
       & " Where AssesseeNo =" & lblAssesseeNo.Text _
       & " And AY ='" & txtAY.Text.Replace("'", "''") & "'" _
       & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1).Replace("'", "''") & "'" _
       & " And CertificateID =" & lblCertificateID.Text & " "
        DataGateway.CheckDatabaseConnection()
        Connect.RunSql(sqlStr)
        sqlStr = "Delete From TDS_Form27D_PaymentSummary" _
       & " Where AssesseeNo =" & lblAssesseeNo.Text _
       & " And AY ='" & txtAY.Text.Replace("'", "''") & "'" _
       & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1).Replace("'", "''") & "'" _
       & " And CertificateID =" & lblCertificateID.Text & " "
        Connect.RunSql(sqlStr)
        MsgBox("Certificate Deleted Successfully")
        ' Reached only when all four deletes succeed; the error path skips the refresh.
        LoadSavedList()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm133_27D : btnDeleteSelected_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error and sends control to the single exit at L0.
        Resume L0
    End Sub

    ''' <summary>
    ''' Deletes the certificates of the selected quarter that came from the source chosen by the
    ''' radio buttons, together with their child rows and any undated child rows for that quarter.
    ''' </summary>
    Private Sub btnDeleteAll_Click(sender As Object, e As EventArgs) Handles btnDeleteAll.Click
        On Error GoTo L1
        Dim sqlStr As String = ""
        ' A list selection is still required even though the actual scope is the whole quarter and
        ' source.
        If cboCertificateList.SelectedIndex = -1 Then
            Return
        End If
        Dim allCertificateList As String = ""
        If MsgBox("Are you sure you wan to delete All Certificate for Selected Quarter (Y/N)?", vbInformation Or vbYesNo) = vbNo Then Exit Sub
        ' The subquery selects certificate IDs by assessee, year and source only. The outer
        ' deletes add the quarter filter, so if certificate 5 has rows in quarters 1 and 2 and
        ' quarter 2 is chosen, only its quarter 2 rows go.
        If rad27EQ.Checked = True Then
            ' 27EQ, Others and TCSComputation are the CertificateGeneratedFrom values for the
            ' three radio buttons; only the first checked radio sets the list.
            allCertificateList = "Select Distinct  CertificateID From TDS_Form27D" _
                & " Where AssesseeNo =" & lblAssesseeNo.Text _
                & " And AY ='" & txtAY.Text.Replace("'", "''") & "' " _
                & " And CertificateGeneratedFrom = '27EQ'"

        ElseIf radManual.Checked = True Then
            allCertificateList = "Select Distinct  CertificateID From TDS_Form27D" _
                & " Where AssesseeNo =" & lblAssesseeNo.Text _
                & " And AY ='" & txtAY.Text.Replace("'", "''") & "' " _
                & " And CertificateGeneratedFrom = 'Others'"
        ElseIf radCorporate.Checked = True Then
            allCertificateList = "Select Distinct  CertificateID From TDS_Form27D" _
                & " Where AssesseeNo =" & lblAssesseeNo.Text _
                & " And AY ='" & txtAY.Text.Replace("'", "''") & "' " _
                & " And CertificateGeneratedFrom = 'TCSComputation'"
        End If

        ' The subquery text is embedded in each IN clause, so the database re-runs it against
        ' TDS_Form27D for every statement.
        sqlStr = "Delete From TDS_Form27D_AnnexureI" _
       & " Where AssesseeNo =" & lblAssesseeNo.Text _
       & " And AY ='" & txtAY.Text.Replace("'", "''") & "'" _
       & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1).Replace("'", "''") & "'" _
       & " And CertificateID IN (" & allCertificateList & ")"
        Connect.RunSql(sqlStr)

        sqlStr = "Delete From TDS_Form27D_AnnexureI" _
               & " Where AssesseeNo =" & lblAssesseeNo.Text _
               & " And AY ='" & txtAY.Text.Replace("'", "''") & "'" _
               & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1).Replace("'", "''") & "'" _
               & " And DateOfDeposit IS NULL"
        Connect.RunSql(sqlStr)

        sqlStr = "Delete From TDS_Form27D_AnnexureII" _
        & " Where AssesseeNo =" & lblAssesseeNo.Text _
        & " And AY ='" & txtAY.Text.Replace("'", "''") & "'" _
        & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1).Replace("'", "''") & "'" _
        & " And CertificateID IN (" & allCertificateList & ")" & ""
        Connect.RunSql(sqlStr)
        ' Same extra cleanup for Annexure II rows that have no deposit date.
        sqlStr = "Delete From TDS_Form27D_AnnexureII" _
            & " Where AssesseeNo =" & lblAssesseeNo.Text _
            & " And AY ='" & txtAY.Text.Replace("'", "''") & "'" _
            & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1).Replace("'", "''") & "'" _
            & " And DateOfDeposit IS NULL"
        Connect.RunSql(sqlStr)

        sqlStr = "Delete From TDS_Form27D_PaymentSummary" _
       & " Where AssesseeNo =" & lblAssesseeNo.Text _
       & " And AY ='" & txtAY.Text.Replace("'", "''") & "'" _
       & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1).Replace("'", "''") & "'" _
       & " And CertificateID IN (" & allCertificateList & ")"
        Connect.RunSql(sqlStr)

        ' Payment summary rows are matched on DateOfPayment, not DateOfDeposit, for the undated
        ' cleanup.
        sqlStr = "Delete From TDS_Form27D_PaymentSummary" _
            & " Where AssesseeNo =" & lblAssesseeNo.Text _
            & " And AY ='" & txtAY.Text.Replace("'", "''") & "'" _
            & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1).Replace("'", "''") & "'" _
            & " And DateOfPayment IS NULL"
        Connect.RunSql(sqlStr)

        ' The header table is deleted last because the IN subquery reads it. Deleting headers
        ' first would leave the subquery empty and the child rows in place.
        sqlStr = "Delete  From TDS_Form27D" _
        & " Where AssesseeNo =" & lblAssesseeNo.Text _
        & " And AY ='" & txtAY.Text.Replace("'", "''") & "'" _
        & " And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1).Replace("'", "''") & "'" _
        & " And CertificateID IN (" & allCertificateList & ")" & ""
        Connect.RunSql(sqlStr)
        MsgBox("Certificate Deleted Successfully")
        ' The saved list is reloaded only after every statement has succeeded.
        LoadSavedList()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm133_27D : btnDeleteAll_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Errors from any statement are reported once with their description, and control leaves
        ' through L0 without reloading the list.
        Resume L0
    End Sub
End Class
