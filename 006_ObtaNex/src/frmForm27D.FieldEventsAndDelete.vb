Imports FarPoint.Win

Partial Public Class frmForm27D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a one-letter section code, trimmed of surrounding spaces, to its display label. For
    ''' example " B " gives "B - Timber obtained under a forest lease". Any code not listed,
    ''' including an empty string, returns an empty string.
    ''' </summary>
    Private Function SectionDescription(strSection As String) As String
        Select Case Trim(strSection)
            Case "A"
                SectionDescription = "A - Alcoholic liquor for human consumption and tendu leaves"
            Case "B"
                SectionDescription = "B - Timber obtained under a forest lease"
            Case "C"
                SectionDescription = "C - Timber obtained by any mode other than under a forest lease"
            Case "D"
                SectionDescription = "D - Any other forest produce not being timber or tendu leaves"
            Case "E"
                SectionDescription = "E - Scrap"
            Case "F"
                SectionDescription = "F - Parking lot"
            Case "G"
                SectionDescription = "G - Toll plaza"
            Case "H"
                SectionDescription = "H - Mining and quarrying"
            Case "I"
                SectionDescription = "I - Tendu Leaves"
            Case "J"
                SectionDescription = "J - Minerals"
            Case "K"
                SectionDescription = "K - Bullion and Jewellery"
            Case Else
                SectionDescription = ""
        End Select
    End Function

    ''' <summary>
    ''' Only a forward advance (AdvanceNext True) appends one blank row, so entry can carry on below
    ''' the last row. A backward advance leaves the row count unchanged.
    ''' </summary>
    Private Sub sprPaymentSummary_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprPaymentSummary.Advance
        If e.AdvanceNext = True Then
            sprPaymentSummary_Sheet1.RowCount = sprPaymentSummary_Sheet1.RowCount + 1
        End If
    End Sub
    ''' <summary>
    ''' After a choice in column 1, the text before the first hyphen is copied into column 3. For
    ''' example "K - Bullion and Jewellery" splits into "K " and " Bullion and Jewellery", and
    ''' column 3 gets "K".
    ''' </summary>
    Private Sub sprPaymentSummary_ComboCloseUp(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprPaymentSummary.ComboCloseUp
        If e.Column = 1 Then
            ' The declared size is discarded, because Split returns a new array. When the text has
            ' no hyphen, element 0 holds the whole text.
            Dim strArr(2) As String
            strArr = Split(sprPaymentSummary_Sheet1.Cells(e.Row, 1).Text, "-")
            sprPaymentSummary_Sheet1.Cells(e.Row, 3).Text = strArr(0).Trim
        End If
    End Sub
    ''' <summary>
    ''' Keeps txtAmtPaidTotal equal to the sum of column 0 of the payment summary.
    ''' </summary>
    Private Sub sprPaymentSummary_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprPaymentSummary_Sheet1.CellChanged
        Dim i As Long
        ' A row or column of -1 means the change is not tied to a single cell, so no total is
        ' recomputed.
        If e.Column = -1 Or e.Row = -1 Then
            Exit Sub
        End If
        With sprPaymentSummary_Sheet1
            ' Only edits to the amount column (column 0) trigger a recount. Edits elsewhere leave
            ' the total as it was.
            If e.Column = 0 Then
                txtAmtPaidTotal.Text = ""
                ' The box is cleared and rebuilt from scratch on each change, so edits and
                ' removals are both reflected. NonEmptyRowCount bounds the loop, and blank cells
                ' inside that range add 0 through Val. For example, amounts 100 and 250.5 give
                ' "350.5".
                For i = 0 To .NonEmptyRowCount - 1
                    ' The running sum is written with InvariantCulture so it always uses a period
                    ' as the decimal point. Val parses only that format, so the next pass reads
                    ' the value back correctly.
                    txtAmtPaidTotal.Text = (Val(txtAmtPaidTotal.Text) + Val(.Cells(i, 0).Value)).ToString(System.Globalization.CultureInfo.InvariantCulture)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same recount as the payment summary, but for Annexure I, feeding txtTotalDepositedI.
    ''' </summary>
    Private Sub sprAnnexureI_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprAnnexureI_Sheet1.CellChanged
        Dim i As Long
        If e.Column = -1 Or e.Row = -1 Then
            Exit Sub
        End If
        With sprAnnexureI_Sheet1
            If e.Column = 0 Then
                txtTotalDepositedI.Text = ""
                For i = 0 To .NonEmptyRowCount - 1
                    ' The Double sum is assigned to Text by implicit conversion rather than with
                    ' InvariantCulture, so its text form follows the current culture settings.
                    txtTotalDepositedI.Text = Val(txtTotalDepositedI.Text) + Val(.Cells(i, 0).Value)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same recount for Annexure II, feeding txtTotalDepositedII. The same guard applies, along
    ''' with the same column-0 rule and the same implicit text conversion.
    ''' </summary>
    Private Sub sprAnnexureII_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprAnnexureII_Sheet1.CellChanged
        Dim i As Long
        If e.Column = -1 Or e.Row = -1 Then
            Exit Sub
        End If
        With sprAnnexureII_Sheet1
            If e.Column = 0 Then
                txtTotalDepositedII.Text = ""
                For i = 0 To .NonEmptyRowCount - 1
                    txtTotalDepositedII.Text = Val(txtTotalDepositedII.Text) + Val(.Cells(i, 0).Value)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Selecting all the text on focus means typing replaces the existing value rather than
    ''' inserting into it. Every GotFocus handler below follows this pattern for its own box.
    ''' </summary>
    Private Sub txtAmtPaidTotal_GotFocus(sender As Object, e As System.EventArgs) Handles txtAmtPaidTotal.GotFocus
        txtAmtPaidTotal.SelectAll()
    End Sub

    Private Sub txtAutoNumber_GotFocus(sender As Object, e As System.EventArgs) Handles txtAutoNumber.GotFocus
        txtAutoNumber.SelectAll()
    End Sub

    Private Sub txtAY_GotFocus(sender As Object, e As System.EventArgs) Handles txtAY.GotFocus
        txtAY.SelectAll()
    End Sub

    Private Sub txtCapacity_GotFocus(sender As Object, e As System.EventArgs) Handles txtCapacity.GotFocus
        txtCapacity.SelectAll()
    End Sub
    Private Sub txtCertificateNo_GotFocus(sender As Object, e As System.EventArgs) Handles txtCertificateNo.GotFocus
        txtCertificateNo.SelectAll()
    End Sub
    Private Sub txtCITAddress_GotFocus(sender As Object, e As System.EventArgs) Handles txtCITAddress.GotFocus
        txtCITAddress.SelectAll()
    End Sub
    Private Sub txtCITCity_GotFocus(sender As Object, e As System.EventArgs) Handles txtCITCity.GotFocus
        txtCITCity.SelectAll()
    End Sub
    Private Sub txtCITPin_GotFocus(sender As Object, e As System.EventArgs) Handles txtCITPin.GotFocus
        txtCITPin.SelectAll()
    End Sub
    Private Sub txtDeducteeAddress_GotFocus(sender As Object, e As System.EventArgs) Handles txtDeducteeAddress.GotFocus
        txtDeducteeAddress.SelectAll()
    End Sub
    Private Sub txtDeducteeName_GotFocus(sender As Object, e As System.EventArgs) Handles txtDeducteeName.GotFocus
        txtDeducteeName.SelectAll()
    End Sub
    Private Sub txtDeducteePAN_GotFocus(sender As Object, e As System.EventArgs) Handles txtDeducteePAN.GotFocus
        txtDeducteePAN.SelectAll()
    End Sub
    Private Sub txtDeductorAddress_GotFocus(sender As Object, e As System.EventArgs) Handles txtDeductorAddress.GotFocus
        txtDeductorAddress.SelectAll()
    End Sub
    Private Sub txtDeductorName_GotFocus(sender As Object, e As System.EventArgs) Handles txtDeductorName.GotFocus
        txtDeductorName.SelectAll()
    End Sub
    Private Sub txtDeductorPAN_GotFocus(sender As Object, e As System.EventArgs) Handles txtDeductorPAN.GotFocus
        txtDeductorPAN.SelectAll()
    End Sub
    Private Sub txtLeft_GotFocus(sender As Object, e As System.EventArgs) Handles txtLeft.GotFocus
        txtLeft.SelectAll()
    End Sub

    Private Sub txtPath_GotFocus(sender As Object, e As System.EventArgs) Handles txtPath.GotFocus
        txtPath.SelectAll()
    End Sub
    Private Sub txtPersonResponsibleName_GotFocus(sender As Object, e As System.EventArgs) Handles txtPersonResponsibleName.GotFocus
        txtPersonResponsibleName.SelectAll()
    End Sub
    Private Sub txtPlace_GotFocus(sender As Object, e As System.EventArgs) Handles txtPlace.GotFocus
        txtPlace.SelectAll()
    End Sub
    Private Sub txtPRN_GotFocus(sender As Object, e As System.EventArgs) Handles txtPRN.GotFocus
        txtPRN.SelectAll()
    End Sub
    Private Sub txtQuarter_GotFocus(sender As Object, e As System.EventArgs) Handles txtQuarter.GotFocus
        txtQuarter.SelectAll()
    End Sub
    Private Sub txtReceiptNumber_GotFocus(sender As Object, e As System.EventArgs) Handles txtReceiptNumber.GotFocus
        txtReceiptNumber.SelectAll()
    End Sub

    Private Sub txtSonOrDaughterOf_GotFocus(sender As Object, e As System.EventArgs) Handles txtSonOrDaughterOf.GotFocus
        txtSonOrDaughterOf.SelectAll()
    End Sub
    Private Sub txtTAN_GotFocus(sender As Object, e As System.EventArgs) Handles txtTAN.GotFocus
        txtTAN.SelectAll()
    End Sub
    Private Sub txtTop_GotFocus(sender As Object, e As System.EventArgs) Handles txtTop.GotFocus
        txtTop.SelectAll()
    End Sub

    ''' <summary>
    ''' The deposit totals can be overwritten by hand once selected. However, the next column-0
    ''' change in their annexure grid recomputes them and discards the manual value.
    ''' </summary>
    Private Sub txtTotalDepositedI_GotFocus(sender As Object, e As System.EventArgs) Handles txtTotalDepositedI.GotFocus
        txtTotalDepositedI.SelectAll()
    End Sub

    Private Sub txtTotalDepositedII_GotFocus(sender As Object, e As System.EventArgs) Handles txtTotalDepositedII.GotFocus
        txtTotalDepositedII.SelectAll()
    End Sub

    Private Sub txtTotalTaxDeducted_GotFocus(sender As Object, e As System.EventArgs) Handles txtTotalTaxDeducted.GotFocus
        txtTotalTaxDeducted.SelectAll()
    End Sub

    Private Sub txtTotalTaxDeposited_GotFocus(sender As Object, e As System.EventArgs) Handles txtTotalTaxDeposited.GotFocus
        txtTotalTaxDeposited.SelectAll()
    End Sub

    Private Sub txtUserNote_GotFocus(sender As Object, e As System.EventArgs) Handles txtUserNote.GotFocus
        txtUserNote.SelectAll()
    End Sub


    ''' <summary>
    ''' Deletes the one certificate identified by lblCertificateID, with its rows in four tables,
    ''' for the current assessee, assessment year and quarter.
    ''' </summary>
    Private Sub btnDeleteSelected_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteSelected.Click
        On Error GoTo Err_Handler
        ' With nothing selected in the certificate list, the handler returns before the
        ' confirmation prompt.
        If cboCertificateList.SelectedIndex = -1 Then
            Exit Sub
        End If
        Dim strSql As String = ""
        If MsgBox("Are you sure you wan to delete selected certificate (Y/N)?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The quarter filter takes the last character of the combo text. For example "Quarter 3"
        ' becomes 'Quarter-3'. AssesseeNo and CertificateID come from labels and are inserted
        ' unquoted, so the SQL treats them as numbers. The AY text goes through SqlText before
        ' being quoted.
        strSql = "Delete  From TDS_Form27D Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & Me.lblCertificateID.Text
        DataGateway.CheckDatabaseConnection()
        ' Each statement runs on its own. If one raises an error, control jumps to Err_Handler and
        ' the later deletes in this handler do not run.
        Connect.RunSql(strSql)
        strSql = "Delete From TDS_Form27D_AnnexureI Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & Me.lblCertificateID.Text & ""
        Connect.RunSql(strSql)
        strSql = "Delete From TDS_Form27D_AnnexureII Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & Me.lblCertificateID.Text & " "
        DataGateway.CheckDatabaseConnection()
        Connect.RunSql(strSql)
        strSql = "Delete From TDS_Form27D_PaymentSummary Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & Me.lblCertificateID.Text & " "
        Connect.RunSql(strSql)
        MsgBox("Certificate Deleted Successfully")
        ' Reloads the saved certificate list so the deleted certificate disappears from the combo.
        LoadSavedList()
Exit_Handler:
        Exit Sub
Err_Handler:
        ' The message names the form and handler and adds Err.Description. Resume Exit_Handler
        ' then clears the error state and leaves the method.
        MsgBox("Error at frmForm27D : btnDeleteSelected_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub

    ''' <summary>
    ''' Deletes every certificate of the chosen source type for the assessee, year and quarter,
    ''' together with their child rows.
    ''' </summary>
    Private Sub btnDeleteAll_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteAll.Click
        On Error GoTo Err_Handler
        Dim strSql As String = ""
        ' A selected certificate is required even though the delete covers the whole quarter.
        If cboCertificateList.SelectedIndex = -1 Then
            Exit Sub
        End If
        Dim CertificateID As String = ""
        If MsgBox("Are you sure you wan to delete All Certificate for Selected Quarter (Y/N)?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' CertificateID holds a subquery text, not an ID. The checked radio button picks the
        ' source value matched in CertificateGeneratedFrom: '27EQ', 'Others' or 'TCSComputation'.
        ' The subquery filters on assessee and year but not on quarter. The quarter restriction
        ' comes from the outer DELETE statements.
        If rad27EQ.Checked = True Then
            CertificateID = "Select Distinct  CertificateID From TDS_Form27D Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "'  And CertificateGeneratedFrom = '27EQ'"
        Else
            If radManual.Checked = True Then
                CertificateID = "Select Distinct  CertificateID From TDS_Form27D Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "'  And CertificateGeneratedFrom = 'Others'"
            Else
                If radCorporate.Checked = True Then
                    CertificateID = "Select Distinct  CertificateID From TDS_Form27D Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "'  And CertificateGeneratedFrom = 'TCSComputation'"
                End If
            End If
        End If
        ' The database evaluates the IN subquery against TDS_Form27D at the time each statement
        ' runs.
        strSql = "Delete From TDS_Form27D_AnnexureI Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID IN (" & CertificateID & ")"
        Connect.RunSql(strSql)
        strSql = "Delete From TDS_Form27D_AnnexureI Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And DateOfDeposit IS NULL"
        Connect.RunSql(strSql)

        strSql = "Delete From TDS_Form27D_AnnexureII Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID IN (" & CertificateID & ")"
        Connect.RunSql(strSql)
        ' Annexure II gets the same two-step removal: rows of the matched certificates first, then
        ' rows with no deposit date.
        strSql = "Delete From TDS_Form27D_AnnexureII Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And DateOfDeposit IS NULL"
        Connect.RunSql(strSql)

        strSql = "Delete From TDS_Form27D_PaymentSummary Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID IN (" & CertificateID & ")"
        Connect.RunSql(strSql)
        ' For the payment summary, the empty-row test is on DateOfPayment instead of
        ' DateOfDeposit.
        strSql = "Delete From TDS_Form27D_PaymentSummary Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And DateOfPayment IS NULL"
        Connect.RunSql(strSql)

        ' The header table is deleted last because the child-table subqueries read CertificateID
        ' from it. Deleting these rows first would leave those IN lists with nothing to match.
        strSql = "Delete  From TDS_Form27D Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID IN (" & CertificateID & ")"
        Connect.RunSql(strSql)
        MsgBox("Certificate Deleted Successfully")
        ' As with the single delete, the list is reloaded only after every statement has
        ' succeeded. The error path skips this reload.
        LoadSavedList()
Exit_Handler:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmForm27D : btnDeleteAll_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub

End Class
