Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmForm13
    Inherits System.Windows.Forms.Form

    Private Sub frmForm13_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any error below jumps to ErrPart, so every step after the failing one is skipped and the
        ' fields it would have filled stay as the designer left them.
        On Error GoTo ErrPart
        Dim mLeftMargin As Short
        Dim mTopMargin As Short
        Dim im As FarPoint.Win.Spread.InputMap
        MdiParent = MDIParent1
        ' Colours and images are copied from frmAssesseeIndex so that this form matches it. The
        ' same image is reused for the panels and buttons below.
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        im = New FarPoint.Win.Spread.InputMap
        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprAnnIA.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        ' The WhenFocused map applies only while that grid has keyboard focus, so every grid needs
        ' its own Put.
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprContract.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprDividends.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprFees.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprImmovableProperty.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprInsurenceIII.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprIntOnSecurities.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprLotteryCommission.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprNotInsuranceCommission.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprOtherInterest.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprPointIX.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprPointV.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprPointVI.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprPointVII.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprPointVIII.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprRent.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprSalari.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprTCSScheduleI.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprTCSScheduleII.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        'F2 Allows text editing in the selected cell rather
        'than using type-over text editing
        im = sprUnits.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)


        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreviewAnnexureI.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreviewAnnexureIA.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreviewAnnexureII.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        Call Report.GetMargin("Form13", mLeftMargin, mTopMargin)
        ' The Short values are converted to text implicitly. Both margins come from the "Form13"
        ' entry, so the same key must be used when margins are saved.
        txtLeft.Text = mLeftMargin
        txtTop.Text = mTopMargin
        ' This is cleared after the margin text boxes are filled, so the flag starts False
        ' whatever those assignments trigger.
        blnMarginChange = False

        ' The form opens on the TDS group with the TCS group hidden. BringToFront keeps it above
        ' any overlapping group.
        grpTDS.Visible = True
        grpTDS.BringToFront()
        grpTCS.Visible = False

        ' These are fixed pixel bounds for the TDS group, whatever its designer position.
        grpTDS.Left = 12
        grpTDS.Top = 95
        grpTDS.Width = 821
        grpTDS.Height = 137

        ' All client details are copied once from frmAssesseeIndex's controls when the form loads.
        ' Later edits on that form do not reach this one until it is reopened.
        txtName.Text = strAssesseeName
        txtAssessingOfficer.Text = frmAssesseeIndex.cboWard.Text
        txtTAN.Text = frmAssesseeIndex.txtTAN.Text
        txtAddress.Text = ""
        ' Each non-empty part is appended after ", ", so skipped parts leave no stray commas. For
        ' example, Flat "12" and Road "MG Rd" with empty Premises give "12, MG Rd". City and
        ' District are joined by "," with no space.
        If frmAssesseeIndex.txtFlat.Text <> "" Then
            txtAddress.Text = frmAssesseeIndex.txtFlat.Text
        End If
        If frmAssesseeIndex.txtPremises.Text <> "" Then
            If txtAddress.Text = "" Then
                txtAddress.Text = frmAssesseeIndex.txtPremises.Text
            Else
                txtAddress.Text = txtAddress.Text & ", " & frmAssesseeIndex.txtPremises.Text
            End If
        End If
        If frmAssesseeIndex.txtRoad.Text <> "" Then
            If txtAddress.Text = "" Then
                txtAddress.Text = frmAssesseeIndex.txtRoad.Text
            Else
                txtAddress.Text = txtAddress.Text & ", " & frmAssesseeIndex.txtRoad.Text
            End If
        End If
        If frmAssesseeIndex.txtArea.Text <> "" Then
            If txtAddress.Text = "" Then
                txtAddress.Text = frmAssesseeIndex.txtArea.Text
            Else
                txtAddress.Text = txtAddress.Text & ", " & frmAssesseeIndex.txtArea.Text
            End If
        End If
        If frmAssesseeIndex.mskPIN.Text <> "" And frmAssesseeIndex.mskPIN.Text <> "______" Then
            If txtAddress.Text = "" Then
                txtAddress.Text = frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", " & _
                                 "Pin-" & frmAssesseeIndex.mskPIN.Text
            Else
                txtAddress.Text = txtAddress.Text & ", " & frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", " & _
                                 "Pin-" & frmAssesseeIndex.mskPIN.Text
            End If
        End If

        ' The seller name and address are filled from the same assessee record and built the same
        ' way as txtAddress above.
        txtSellerName.Text = strAssesseeName
        txtSellerAddress.Text = ""
        If frmAssesseeIndex.txtFlat.Text <> "" Then
            txtSellerAddress.Text = frmAssesseeIndex.txtFlat.Text
        End If
        If frmAssesseeIndex.txtPremises.Text <> "" Then
            If txtSellerAddress.Text = "" Then
                txtSellerAddress.Text = frmAssesseeIndex.txtPremises.Text
            Else
                txtSellerAddress.Text = txtSellerAddress.Text & ", " & frmAssesseeIndex.txtPremises.Text
            End If
        End If
        If frmAssesseeIndex.txtRoad.Text <> "" Then
            If txtSellerAddress.Text = "" Then
                txtSellerAddress.Text = frmAssesseeIndex.txtRoad.Text
            Else
                txtSellerAddress.Text = txtSellerAddress.Text & ", " & frmAssesseeIndex.txtRoad.Text
            End If
        End If
        If frmAssesseeIndex.txtArea.Text <> "" Then
            If txtSellerAddress.Text = "" Then
                txtSellerAddress.Text = frmAssesseeIndex.txtArea.Text
            Else
                txtSellerAddress.Text = txtSellerAddress.Text & ", " & frmAssesseeIndex.txtArea.Text
            End If
        End If
        If frmAssesseeIndex.mskPIN.Text <> "" And frmAssesseeIndex.mskPIN.Text <> "______" Then
            If txtSellerAddress.Text = "" Then
                txtSellerAddress.Text = frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", " & _
                                 "Pin-" & frmAssesseeIndex.mskPIN.Text
            Else
                txtSellerAddress.Text = txtSellerAddress.Text & ", " & frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", " & _
                                 "Pin-" & frmAssesseeIndex.mskPIN.Text
            End If
        End If

        ' The "/" in a custom format is replaced by the current culture's date separator, so on
        ' some cultures this gives dd.MM.yyyy or dd-MM-yyyy.
        txtDate.Text = System.DateTime.Today.ToString("dd/MM/yyyy")
        txtplace.Text = frmAssesseeIndex.txtCity.Text
        txtAddress1.Text = ""
        txtAddress2.Text = ""
        If frmAssesseeIndex.txtFlat.Text <> "" Then
            txtAddress1.Text = frmAssesseeIndex.txtFlat.Text
        End If
        If frmAssesseeIndex.txtPremises.Text <> "" Then
            If txtAddress1.Text = "" Then
                txtAddress1.Text = frmAssesseeIndex.txtPremises.Text
            Else
                txtAddress1.Text = txtAddress1.Text & ", " & frmAssesseeIndex.txtPremises.Text
            End If
        End If
        If frmAssesseeIndex.txtRoad.Text <> "" Then
            If txtAddress1.Text = "" Then
                txtAddress1.Text = frmAssesseeIndex.txtRoad.Text
            Else
                txtAddress1.Text = txtAddress1.Text & ", " & frmAssesseeIndex.txtRoad.Text
            End If
        End If
        If frmAssesseeIndex.txtArea.Text <> "" Then
            ' txtAddress2 is still empty at this point, so Area always starts the second line.
            If txtAddress2.Text = "" Then
                txtAddress2.Text = frmAssesseeIndex.txtArea.Text
            Else
                txtAddress2.Text = txtAddress2.Text & ", " & frmAssesseeIndex.txtArea.Text
            End If
        End If

        If frmAssesseeIndex.mskPIN.Text <> "" And frmAssesseeIndex.mskPIN.Text <> "______" Then
            If txtAddress2.Text = "" Then
                txtAddress2.Text = frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", " & _
                                   "Pin-" & frmAssesseeIndex.mskPIN.Text
            Else
                txtAddress2.Text = txtAddress2.Text & ", " & frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", " & _
                                   "Pin-" & frmAssesseeIndex.mskPIN.Text
            End If
        End If

        txtStatus.Text = frmAssesseeIndex.cboStatus.Text
        txtResidentialStatus.Text = frmAssesseeIndex.cboResStatus.Text
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text


        ' Contains is case-sensitive, so only a status text with "Trust" spelled that way turns on
        ' the trustee verification. For that status the trustee is the assessee name and the trust
        ' is the office name.
        If frmAssesseeIndex.cboStatus.Text.Contains("Trust") Then
            txtVerificationTrustee.Text = strAssesseeName
            txtVerificationTrust.Text = frmAssesseeIndex.txtOfficeName.Text

            labVerification.Enabled = False
        Else
            labTrustVeri1.Enabled = False
            labTrustVeri2.Enabled = False
            labTrustVeri3.Enabled = False
            txtVerificationTrust.Enabled = False
            txtVerificationTrustee.Enabled = False
        End If

        ' These grids start hidden. The grids not listed keep the visibility set in the designer.
        sprSalari.Visible = False
        sprIntOnSecurities.Visible = False
        sprOtherInterest.Visible = False
        sprInsurenceIII.Visible = False

        sprDividends.Visible = False
        sprRent.Visible = False
        sprUnits.Visible = False

        sprNotInsuranceCommission.Visible = False
        sprContract.Visible = False
        sprLotteryCommission.Visible = False
        sprFees.Visible = False

        ' AddRange appends to any items the designer list already holds.
        cboAssessmentYear.Items.AddRange(strChallanAY)
        ' This selects the second entry. If strChallanAY holds fewer than two items, this throws
        ' and ErrPart runs, so the title below is never updated.
        cboAssessmentYear.SelectedIndex = 1
        ' The assessee name is appended to the form caption after "- ".
        Me.Text = Me.Text & "- " & strAssesseeName
ExitPart:
        Exit Sub
ErrPart:
        ' The message names the form and the handler and gives the error text. After it, Resume
        ' ExitPart clears the error and leaves the Sub.
        MsgBox("Error at frmForm13 : frmForm13_Load " & vbNewLine & Err.Description, vbInformation)
        Resume ExitPart
    End Sub
End Class
