' Loads one saved TDS_Form27C record into the form's controls and gives the controls their hover,
' focus and close behaviour. LoadForm27C looks the record up by the number shown in lblID and
' copies each column into the control with the same name. Null columns become empty text, and
' dates that do not parse become a blank mask. The state combo is set only to a value it already
' lists, and the two check boxes are ticked only for the value 1. The remaining handlers swap
' button images borrowed from frmAssesseeIndex.btnImage, select a field's whole text when it gains
' focus, set blnMarginChange when a margin box is edited, and ask before closing.
Partial Class frmForm27C
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form from the row whose ID matches lblID. If no row matches, it returns without
    ''' touching any control, so whatever the controls held before stays on screen. lblID must hold
    ''' the record's ID before this is called.
    ''' </summary>
    Private Sub LoadForm27C()
        ' Any runtime error, such as a column name missing from the table, jumps to Err1. Controls
        ' assigned before the failing line keep their new values and later ones keep their old
        ' values, so the form can end up half loaded.
        On Error GoTo Err1
        Dim strSql As String
        Dim rsPaymentStatus As New DataTable
        Dim rsRow As DataRow

        ' Val reads the leading number from the label text, so "12" gives 12 and the query ends
        ' "ID = 12". Text with no leading digits, including an empty label, gives 0, and the query
        ' then looks for ID 0.
        strSql = "Select * From TDS_Form27C " & _
                " Where ID = " & Val(lblID.Text).ToString & ""
        ' GetTable runs the query and returns the result as a DataTable. Only the first row is
        ' ever read, even if several rows share the ID.
        rsPaymentStatus = GetTable(strSql)

        If rsPaymentStatus.Rows.Count > 0 Then
            rsRow = rsPaymentStatus.Rows(0)

            ' Each column is tested with IsDBNull so that a null becomes an empty string rather
            ' than an error or the text of DBNull. IIf evaluates both branches, so the column is
            ' read twice, but that is harmless because reading a row value has no side effects.
            txtBuyerName.Text = IIf(IsDBNull(rsRow("txtBuyerName")) = True, "", rsRow("txtBuyerName"))
            txtBuyerPAN.Text = IIf(IsDBNull(rsRow("txtBuyerPAN")) = True, "", rsRow("txtBuyerPAN"))
            txtFlat.Text = IIf(IsDBNull(rsRow("txtFlat")) = True, "", rsRow("txtFlat"))
            txtPremises.Text = IIf(IsDBNull(rsRow("txtPremises")) = True, "", rsRow("txtPremises"))
            txtStatus.Text = IIf(IsDBNull(rsRow("txtStatus")) = True, "", rsRow("txtStatus"))
            txtRoad.Text = IIf(IsDBNull(rsRow("txtRoad")) = True, "", rsRow("txtRoad"))
            txtArea.Text = IIf(IsDBNull(rsRow("txtArea")) = True, "", rsRow("txtArea"))
            txtWard.Text = IIf(IsDBNull(rsRow("txtWard")) = True, "", rsRow("txtWard"))
            txtAreaCode.Text = IIf(IsDBNull(rsRow("txtAreaCode")) = True, "", rsRow("txtAreaCode"))
            txtAOType.Text = IIf(IsDBNull(rsRow("txtAOType")) = True, "", rsRow("txtAOType"))
            txtRangeCode.Text = IIf(IsDBNull(rsRow("txtRangeCode")) = True, "", rsRow("txtRangeCode"))
            txtAONo.Text = IIf(IsDBNull(rsRow("txtAONo")) = True, "", rsRow("txtAONo"))
            txtCity.Text = IIf(IsDBNull(rsRow("txtCity")) = True, "", rsRow("txtCity"))
            ' The stored state is applied only when the combo already holds an item equal to it as
            ' a string. For example, a null column becomes "", which is not in the list, so the
            ' combo is cleared rather than showing text it does not offer.
            If cboState.Items.Contains(IIf(IsDBNull(rsRow("cboState")) = True, "", rsRow("cboState")).ToString) Then
                cboState.Text = IIf(IsDBNull(rsRow("cboState")) = True, "", rsRow("cboState"))
            Else
                ' An index of -1 removes any selection left over from earlier use of the form.
                cboState.SelectedIndex = -1
            End If
            txtPIN.Text = IIf(IsDBNull(rsRow("txtPIN")) = True, "", rsRow("txtPIN"))
            txtAY.Text = IIf(IsDBNull(rsRow("txtAY")) = True, "", rsRow("txtAY"))
            txtEmail.Text = IIf(IsDBNull(rsRow("txtEmail")) = True, "", rsRow("txtEmail"))
            txtSTD.Text = IIf(IsDBNull(rsRow("txtSTD")) = True, "", rsRow("txtSTD"))
            txtTelephone.Text = IIf(IsDBNull(rsRow("txtTelephone")) = True, "", rsRow("txtTelephone"))
            txtMobNo.Text = IIf(IsDBNull(rsRow("txtMobNo")) = True, "", rsRow("txtMobNo"))
            txtPresentWard.Text = IIf(IsDBNull(rsRow("txtPresentWard")) = True, "", rsRow("txtPresentWard"))
            txtPreAreaCode.Text = IIf(IsDBNull(rsRow("txtPreAreaCode")) = True, "", rsRow("txtPreAreaCode"))
            txtPreAOType.Text = IIf(IsDBNull(rsRow("txtPreAOType")) = True, "", rsRow("txtPreAOType"))
            txtPreRangeCode.Text = IIf(IsDBNull(rsRow("txtPreRangeCode")) = True, "", rsRow("txtPreRangeCode"))
            txtPreAONo.Text = IIf(IsDBNull(rsRow("txtPreAONo")) = True, "", rsRow("txtPreAONo"))
            txtPlaceInVerification.Text = IIf(IsDBNull(rsRow("txtPlaceInVerification")) = True, "", rsRow("txtPlaceInVerification"))
            ' The value is shown only if IsDate accepts it under the current culture. A null
            ' column becomes "", which fails IsDate, so the empty mask below is shown instead.
            If IsDate(IIf(IsDBNull(rsRow("mskDateInVerification")) = True, "", rsRow("mskDateInVerification"))) = True Then
                mskDateInVerification.Text = IIf(IsDBNull(rsRow("mskDateInVerification")) = True, "", rsRow("mskDateInVerification"))
            Else
                ' This literal is the empty input mask for a day/month/year masked box, so the
                ' field looks unfilled rather than holding stale or invalid text.
                mskDateInVerification.Text = "__/__/____"
            End If
            txtComitioner.Text = IIf(IsDBNull(rsRow("txtComitioner")) = True, "", rsRow("txtComitioner"))
            txtBussNature.Text = IIf(IsDBNull(rsRow("txtBussNature")) = True, "", rsRow("txtBussNature"))
            ' The column is compared as text, so a numeric 1 or the string "1" ticks the box. A
            ' null (""), 0, or values such as "True" or -1 leave it unticked.
            If IIf(IsDBNull(rsRow("chk1")) = True, "", rsRow("chk1")).ToString = "1" Then
                chk1.Checked = True
            Else
                chk1.Checked = False
            End If
            ' Uses the same "1" rule as chk1. Both boxes are set explicitly either way, so any
            ' earlier state on the form is overwritten.
            If IIf(IsDBNull(rsRow("chk2")) = True, "", rsRow("chk2")).ToString = "1" Then
                chk2.Checked = True
            Else
                chk2.Checked = False
            End If
            txtGoodsNature.Text = IIf(IsDBNull(rsRow("txtGoodsNature")) = True, "", rsRow("txtGoodsNature"))
            txtVerName.Text = IIf(IsDBNull(rsRow("txtVerName")) = True, "", rsRow("txtVerName"))
            txtSellerName.Text = IIf(IsDBNull(rsRow("txtSellerName")) = True, "", rsRow("txtSellerName"))
            txtSellerPAN.Text = IIf(IsDBNull(rsRow("txtSellerPAN")) = True, "", rsRow("txtSellerPAN"))
            txtSellerAdd.Text = IIf(IsDBNull(rsRow("txtSellerAdd")) = True, "", rsRow("txtSellerAdd"))
            txtSellerTAN.Text = IIf(IsDBNull(rsRow("txtSellerTAN")) = True, "", rsRow("txtSellerTAN"))
            txtEmail1.Text = IIf(IsDBNull(rsRow("txtEmail1")) = True, "", rsRow("txtEmail1"))
            txtStatus1.Text = IIf(IsDBNull(rsRow("txtStatus1")) = True, "", rsRow("txtStatus1"))
            txtSTD1.Text = IIf(IsDBNull(rsRow("txtSTD1")) = True, "", rsRow("txtSTD1"))
            txtTelephone1.Text = IIf(IsDBNull(rsRow("txtTelephone1")) = True, "", rsRow("txtTelephone1"))
            txtMob1.Text = IIf(IsDBNull(rsRow("txtMob1")) = True, "", rsRow("txtMob1"))
            ' Applies the same IsDate check as the verification date, falling back to the empty
            ' mask.
            If IsDate(IIf(IsDBNull(rsRow("mskDeclerationDate")) = True, "", rsRow("mskDeclerationDate"))) = True Then
                mskDeclerationDate.Text = IIf(IsDBNull(rsRow("mskDeclerationDate")) = True, "", rsRow("mskDeclerationDate"))
            Else
                mskDeclerationDate.Text = "__/__/____"
            End If
            ' Applies the same IsDate check again, falling back to the empty mask.
            If IsDate(IIf(IsDBNull(rsRow("mskDebetingDate")) = True, "", rsRow("mskDebetingDate"))) = True Then
                mskDebetingDate.Text = IIf(IsDBNull(rsRow("mskDebetingDate")) = True, "", rsRow("mskDebetingDate"))
            Else
                mskDebetingDate.Text = "__/__/____"
            End If
            txtComitioner1.Text = IIf(IsDBNull(rsRow("txtComitioner1")) = True, "", rsRow("txtComitioner1"))
            txtPlace1.Text = IIf(IsDBNull(rsRow("txtPlace1")) = True, "", rsRow("txtPlace1"))
            ' This is the last field loaded. Because it is set last, an error on any earlier line
            ' leaves this date unchanged.
            If IsDate(IIf(IsDBNull(rsRow("mskDate1")) = True, "", rsRow("mskDate1"))) = True Then
                mskDate1.Text = IIf(IsDBNull(rsRow("mskDate1")) = True, "", rsRow("mskDate1"))
            Else
                mskDate1.Text = "__/__/____"
            End If
        End If
' Both the normal path and the error path end here, so the sub leaves by a single Exit Sub.
Error1:
        Exit Sub
Err1:
        ' The message names the form and the routine and adds the runtime error text, then carries
        ' on.
        MsgBox("Error at frmForm27C : LoadForm27C " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state before jumping to Error1, so the sub returns normally
        ' instead of raising the error to its caller.
        Resume Error1
    End Sub

    ''' <summary>
    ''' While the pointer rests on Save, the button shows the Image of the btnImage control on the
    ''' frmAssesseeIndex default instance. That form therefore has to be available whenever these
    ''' handlers run.
    ''' </summary>
    Private Sub btnSave_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    ''' <summary>
    ''' Restores the button's normal look from the same control's BackgroundImage. Each button below
    ''' follows the same hover and leave pair.
    ''' </summary>
    Private Sub btnSave_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Selecting the whole margin value on focus lets a new number replace it outright instead of
    ''' being added to the old text.
    ''' </summary>
    Private Sub txtLeft_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.GotFocus
        txtLeft.SelectAll()
    End Sub

    Private Sub txtLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        ' This fires for every text change, including changes made from code, so loading a value
        ' into the box also sets the flag.
        blnMarginChange = True
    End Sub

    Private Sub txtTop_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.GotFocus
        txtTop.SelectAll()
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        ' Sets the same shared flag as the left margin box, so a change to either margin is
        ' recorded in one place.
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Each GotFocus handler from here on selects its field's full contents, so typing replaces the
    ''' old value and the fields all behave the same way.
    ''' </summary>
    Private Sub txtBuyerName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuyerName.GotFocus
        txtBuyerName.SelectAll()
    End Sub

    Private Sub txtBuyerPAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuyerPAN.GotFocus
        txtBuyerPAN.SelectAll()
    End Sub

    Private Sub txtFlat_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFlat.GotFocus
        txtFlat.SelectAll()
    End Sub

    Private Sub txtPremises_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPremises.GotFocus
        txtPremises.SelectAll()
    End Sub

    ''' <summary>
    ''' For masked date boxes, SelectAll covers the whole mask, so typing starts over the entire
    ''' date.
    ''' </summary>
    Private Sub mskDate1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskDate1.GotFocus
        mskDate1.SelectAll()
    End Sub

    Private Sub mskDateInVerification_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskDateInVerification.GotFocus
        mskDateInVerification.SelectAll()
    End Sub

    Private Sub mskDebetingDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskDebetingDate.GotFocus
        mskDebetingDate.SelectAll()
    End Sub

    Private Sub mskDeclerationDate_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskDeclerationDate.GotFocus
        mskDeclerationDate.SelectAll()
    End Sub

    Private Sub txtAONo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAONo.GotFocus
        txtAONo.SelectAll()
    End Sub

    Private Sub txtAOType_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAOType.GotFocus
        txtAOType.SelectAll()
    End Sub

    Private Sub txtArea_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtArea.GotFocus
        txtArea.SelectAll()
    End Sub

    Private Sub txtAreaCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAreaCode.GotFocus
        txtAreaCode.SelectAll()
    End Sub

    Private Sub txtBussNature_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBussNature.GotFocus
        txtBussNature.SelectAll()
    End Sub

    Private Sub txtCity_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCity.GotFocus
        txtCity.SelectAll()
    End Sub

    Private Sub txtComitioner_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComitioner.GotFocus
        txtComitioner.SelectAll()
    End Sub

    Private Sub txtComitioner1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComitioner1.GotFocus
        txtComitioner1.SelectAll()
    End Sub

    Private Sub txtEmail_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.GotFocus
        txtEmail.SelectAll()
    End Sub

    Private Sub txtEmail1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail1.GotFocus
        txtEmail1.SelectAll()
    End Sub

    Private Sub txtGoodsNature_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGoodsNature.GotFocus
        txtGoodsNature.SelectAll()
    End Sub

    Private Sub txtMob1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMob1.GotFocus
        txtMob1.SelectAll()
    End Sub

    Private Sub txtMobNo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobNo.GotFocus
        txtMobNo.SelectAll()
    End Sub

    Private Sub txtPIN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPIN.GotFocus
        txtPIN.SelectAll()
    End Sub

    Private Sub txtPlace1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPlace1.GotFocus
        txtPlace1.SelectAll()
    End Sub

    Private Sub txtPlaceInVerification_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPlaceInVerification.GotFocus
        txtPlaceInVerification.SelectAll()
    End Sub

    Private Sub txtPreAONo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPreAONo.GotFocus
        txtPreAONo.SelectAll()
    End Sub

    Private Sub txtPreAOType_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPreAOType.GotFocus
        txtPreAOType.SelectAll()
    End Sub

    Private Sub txtPreAreaCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPreAreaCode.GotFocus
        txtPreAreaCode.SelectAll()
    End Sub

    Private Sub txtPreRangeCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPreRangeCode.GotFocus
        txtPreRangeCode.SelectAll()
    End Sub

    Private Sub txtPresentWard_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPresentWard.GotFocus
        txtPresentWard.SelectAll()
    End Sub

    Private Sub txtRangeCode_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRangeCode.GotFocus
        txtRangeCode.SelectAll()
    End Sub

    Private Sub txtRoad_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRoad.GotFocus
        txtRoad.SelectAll()
    End Sub

    Private Sub txtSellerAdd_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSellerAdd.GotFocus
        txtSellerAdd.SelectAll()
    End Sub

    Private Sub txtSellerName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSellerName.GotFocus
        txtSellerName.SelectAll()
    End Sub

    Private Sub txtSellerPAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSellerPAN.GotFocus
        txtSellerPAN.SelectAll()
    End Sub

    Private Sub txtSellerTAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSellerTAN.GotFocus
        txtSellerTAN.SelectAll()
    End Sub

    Private Sub txtStatus_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStatus.GotFocus
        txtStatus.SelectAll()
    End Sub

    Private Sub txtStatus1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStatus1.GotFocus
        txtStatus1.SelectAll()
    End Sub

    Private Sub txtSTD_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTD.GotFocus
        txtSTD.SelectAll()
    End Sub

    Private Sub txtSTD1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTD1.GotFocus
        txtSTD1.SelectAll()
    End Sub

    Private Sub txtTelephone_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTelephone.GotFocus
        txtTelephone.SelectAll()
    End Sub

    Private Sub txtTelephone1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTelephone1.GotFocus
        txtTelephone1.SelectAll()
    End Sub

    Private Sub txtVerName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVerName.GotFocus
        txtVerName.SelectAll()
    End Sub

    Private Sub txtWard_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWard.GotFocus
        txtWard.SelectAll()
    End Sub

    ''' <summary>
    ''' Asks the user to confirm before closing. Only Yes closes the form, and No or dismissing the
    ''' box leaves it open with its data intact.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The two style flags are combined with Or to give Yes and No buttons plus a question
        ' icon.
        If MsgBox("Do you want to close the frmForm27C", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then Me.Close()
    End Sub

End Class
