' Drives a data-entry form for one assessee's monthly record. On load it takes the year from the
' assessee index form, defaults the month to today's, and reads stored print margins. Each month
' change clears the form and reloads the header fields and the payment grid for that month. Edits
' in the payment grid recompute the total paid, each row's rate and deducted tax, and the tax
' total, while the tax, interest and fee boxes feed a total payment that is also written out in
' words. Save writes the header before the payment rows, and Preview and Print first store any
' changed margins through blnMarginChange, then load the report file, fill it and apply A4 size
' and the margins.
Partial Public Class frmForm26QC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to False at the start of btnSave_Click and read after both save calls; a True value at
    ''' that point suppresses the success message.
    ''' </summary>
    Private blnSaveFailed As Boolean

    ''' <summary>
    ''' Fills the payment grid with the stored rows for the current assessee, the year shown in
    ''' lblFY and the month in cboMonth, one grid row per table row in the order the query returns
    ''' them. With no stored rows, two empty rows are left; three stored rows give three filled
    ''' rows. An error shows a message box and keeps whatever rows were filled before it.
    ''' </summary>
    Private Sub LoadForm26QCDetails()
        On Error GoTo err_Renamed
        Dim str As String
        Dim dtData As New DataTable
        Dim Rw As DataRow
        Dim cnt As Integer
        checkForm26QCDetailsTable()
        ' Dropping to zero rows first removes the previous month's rows, so the two rows recreated
        ' next start out empty.
        sprPaymentDetails_Sheet1.RowCount = 0
        sprPaymentDetails_Sheet1.RowCount = 2

        ' Single quotes in the year and month text are doubled so they stay inside their string
        ' literals; the assessee number is inserted without quotes.
        str = "Select * From TDS_Form26QCDetails Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' And ForMonth='" & Replace(cboMonth.Text, "'", "''") & "' "
        dtData = Connect.GetTable(str)
        If dtData.Rows.Count > 0 Then
            For Each Rw In dtData.Rows
                ' A row is added only once cnt reaches the current row count, so the first two
                ' records reuse the two starting rows and each later record adds exactly one.
                If Not (cnt < sprPaymentDetails_Sheet1.RowCount) Then
                    sprPaymentDetails_Sheet1.RowCount += 1
                End If
                ' A null column becomes an empty string, and Val turns that into 0, so a missing
                ' amount, rate or tax shows as 0, while the two date columns below stay blank when
                ' null.
                sprPaymentDetails_Sheet1.Cells(cnt, 0).Text = Val(IIf(IsDBNull(Rw("AmtPaid")), "", Rw("AmtPaid")))
                sprPaymentDetails_Sheet1.Cells(cnt, 1).Text = IIf(IsDBNull(Rw("DateOfPayment")), "", Rw("DateOfPayment"))
                sprPaymentDetails_Sheet1.Cells(cnt, 2).Text = Val(IIf(IsDBNull(Rw("Rate")), "", Rw("Rate")))
                sprPaymentDetails_Sheet1.Cells(cnt, 3).Text = Val(IIf(IsDBNull(Rw("AmountOfTaxDeducted")), "", Rw("AmountOfTaxDeducted")))
                sprPaymentDetails_Sheet1.Cells(cnt, 4).Text = IIf(IsDBNull(Rw("DateOfDeduction")), "", Rw("DateOfDeduction"))

                cnt = cnt + 1
            Next
        End If

Err_Exit:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm26QC: LoadForm26QCDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Exit
    End Sub
    ''' <summary>
    ''' Attaches the form to the MDI parent, makes F2 start editing in the payment grid, and copies
    ''' the index form's button image onto the form, panels, tab and buttons. It then sets the year,
    ''' the current month and today's deposit date, and reads the report margins into txtLeft and
    ''' txtTop. Writing those boxes fires their TextChanged handlers, which set blnMarginChange, so
    ''' the flag is cleared afterwards. Err_Exit clears it again, so an error part way through
    ''' cannot leave it set either.
    ''' </summary>
    Private Sub frmForm26QC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intX, intY As Short
        On Error GoTo err_Renamed
        Me.MdiParent = MDIParent1
        checkForm26QCDetailsTable()
        checkForm26QCTable()
        Dim InMap As New FarPoint.Win.Spread.InputMap
        ' The map fetched here is the one the grid uses while it has focus, so adding F2 to it
        ' makes that key start editing the active cell.
        InMap = Me.sprPaymentDetails.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        InMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        ' Keeps the tab control 30 pixels narrower than the MDI parent window.
        tab26QC.Width = MDIParent1.Width - 30
        ' The deposit date defaults to today in day/month/year form.
        txtDepositDate.Text = System.DateTime.Today.ToString("dd/MM/yyyy")
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnEPaymentSubSequent.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreviewPrintTable.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnEPaymentSubSequent.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDemandPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        cmdFill1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        cmdFill2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab26QC.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab26QC.BackgroundImageLayout = ImageLayout.Stretch

        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' MonthName with True gives the abbreviated month name, so this text has to match the
        ' combo's items for a month to be chosen.
        cboMonth.Text = MonthName(System.DateTime.Today.Month, True)

        ' intX and intY are passed in and read back afterwards, so their values come from
        ' GetMargin for the Form26QC key and are then shown as text.
        GetMargin("Form26QC", intX, intY)
        txtLeft.Text = CStr(intX)
        txtTop.Text = CStr(intY)
        blnMarginChange = False
        ' The assessee's name is appended to the window title.
        Me.Text = Me.Text & "- " & strAssesseeName
Err_Exit:
        blnMarginChange = False
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm26QC_Load :  " & vbCrLf _
         & Err.Description, MsgBoxStyle.Information)
        Resume Err_Exit
    End Sub
    ''' <summary>
    ''' Runs on each month change and calls ClearForm, then LoadForm26QC, then LoadForm26QCDetails,
    ''' which rebuilds the grid for the newly chosen month.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        On Error GoTo err_Renamed
        ClearForm()
        LoadForm26QC()
        LoadForm26QCDetails()
Err_Exit:
        Exit Sub
err_Renamed:
        MsgBox("Error at cboMonth_SelectedIndexChanged :  " & vbCrLf _
         & Err.Description, MsgBoxStyle.Information)
        Resume Err_Exit
    End Sub
    ''' <summary>
    ''' Selecting the whole text on focus lets typing replace the value at once; the other GotFocus
    ''' handlers in this class do the same for their own boxes.
    ''' </summary>
    Private Sub txtTDS_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTDS.GotFocus
        txtTDS.SelectAll()
    End Sub
    ''' <summary>
    ''' Each of the three amount boxes recomputes the same sum, so editing any one of them updates
    ''' txtTotalPayment. Val reads blanks and non-numbers as 0, so TDS 1000, blank interest and fee
    ''' 200 gives 1200. Writing the total then fires txtTotalPayment_TextChanged, which refreshes
    ''' the amount in words.
    ''' </summary>
    Private Sub txtTDS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTDS.TextChanged
        txtTotalPayment.Text = Val(txtTDS.Text) + Val(txtInterest.Text) + Val(txtFee.Text)
    End Sub
    Private Sub txtInterest_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInterest.GotFocus
        txtInterest.SelectAll()
    End Sub
    Private Sub txtInterest_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInterest.TextChanged
        txtTotalPayment.Text = Val(txtTDS.Text) + Val(txtInterest.Text) + Val(txtFee.Text)
    End Sub
    Private Sub txtFee_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFee.GotFocus
        txtFee.SelectAll()
    End Sub
    Private Sub txtFee_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFee.TextChanged
        txtTotalPayment.Text = Val(txtTDS.Text) + Val(txtInterest.Text) + Val(txtFee.Text)
    End Sub
    Private Sub sprPaymentDetails_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprPaymentDetails.CellClick

    End Sub
    ''' <summary>
    ''' An edit in the amount column (0) or the deduction-date column (4) recomputes the total paid
    ''' over all non-empty rows, then sets the edited row's rate and tax, then recomputes the tax
    ''' total. An edit in the tax column (3) only recomputes the tax total. The rate column (2) is
    ''' overwritten on every amount or date edit, so a rate typed by hand there does not survive the
    ''' next such edit.
    ''' </summary>
    Private Sub sprPaymentDetails_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprPaymentDetails_Sheet1.CellChanged
        Dim N As Integer
        If e.Column = 0 Or e.Column = 4 Then
            txtTotalAmtPaid.Text = 0
            ' NonEmptyRowCount bounds the loop, so rows after the last filled one are skipped, and
            ' a blank amount in a row adds 0 through Val.
            For N = 0 To sprPaymentDetails_Sheet1.NonEmptyRowCount - 1
                txtTotalAmtPaid.Text = Val(txtTotalAmtPaid.Text) + Val(sprPaymentDetails_Sheet1.Cells(N, 0).Value)
            Next
            Dim tdsPercent As Double
            Dim amtPaid As Double
            Dim rate As Double
            ' The rate is 5 unless the row's deduction date parses as a date and falls inside the
            ' fixed window tested below, in which case it is 3.75.
            tdsPercent = 5
            If IsDate(sprPaymentDetails_Sheet1.Cells(e.Row, 4).Text) Then
                If (sprPaymentDetails_Sheet1.Cells(e.Row, 4).Text >= CDate("14/05/2020") And sprPaymentDetails_Sheet1.Cells(e.Row, 4).Text <= CDate("31/03/2021")) Then
                    tdsPercent = 3.75
                End If
            End If
            sprPaymentDetails_Sheet1.Cells(e.Row, 2).Value = tdsPercent
            amtPaid = Val(sprPaymentDetails_Sheet1.Cells(e.Row, 0).Value)
            rate = Val(sprPaymentDetails_Sheet1.Cells(e.Row, 2).Value) / 100
            ' Rate is a percent divided by 100, and the tax is rounded to two decimals: an amount
            ' of 50000 at 3.75 gives 0.0375 and 1875, while at 5 it gives 0.05 and 2500.
            sprPaymentDetails_Sheet1.Cells(e.Row, 3).Value = Math.Round(amtPaid * rate, 2)
            ' The tax total is rebuilt from column 3 of every non-empty row, so it includes the
            ' value just written for the edited row.
            txtTDS.Text = 0
            For N = 0 To sprPaymentDetails_Sheet1.NonEmptyRowCount - 1
                txtTDS.Text = Val(txtTDS.Text) + Val(sprPaymentDetails_Sheet1.Cells(N, 3).Value)
            Next
            ' txtTDSPer shows the rate of the row just edited, even if other rows carry a
            ' different rate.
            txtTDSPer.Text = tdsPercent
        End If
        ' A hand edit of a row's tax refreshes txtTDS without touching that row's amount or rate.
        If e.Column = 3 Then
            txtTDS.Text = 0
            For CNT As Short = 0 To sprPaymentDetails_Sheet1.NonEmptyRowCount - 1
                txtTDS.Text = Val(txtTDS.Text) + Val(sprPaymentDetails_Sheet1.Cells(CNT, 3).Value)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Delete or Escape clears the active cell's text, but only when that cell is selected and not
    ''' locked; Enter is left to the grid's own handling.
    ''' </summary>
    Private Sub sprPaymentDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprPaymentDetails.KeyDown
        Dim active_row, active_column As Integer
        active_row = sprPaymentDetails_Sheet1.ActiveRowIndex
        active_column = sprPaymentDetails_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If (sprPaymentDetails_Sheet1.IsSelected(active_row, active_column)) And Not sprPaymentDetails_Sheet1.Cells(active_row, active_column).Locked Then
                sprPaymentDetails_Sheet1.Cells(active_row, active_column).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
        End If
    End Sub
    ''' <summary>
    ''' Pressing Delete clears the choice by setting the index to -1; the combo KeyDown handlers
    ''' below follow the same pattern for their own boxes.
    ''' </summary>
    Private Sub cboPayementType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPayementType.KeyDown
        If e.KeyCode = Keys.Delete Then cboPayementType.SelectedIndex = -1
    End Sub
    Private Sub cboPropertype_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub
    ''' <summary>
    ''' Shared by two combos: the sender decides which one is cleared, and cboPropertyState is used
    ''' when the sender is not a ComboBox.
    ''' </summary>
    Private Sub cboPropertyState_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPropertyState.KeyDown, cboTypeofRentedCategory.KeyDown
        Dim cbo As ComboBox = TryCast(sender, ComboBox)
        If cbo Is Nothing Then cbo = cboPropertyState
        If e.KeyCode = Keys.Delete Then cbo.SelectedIndex = -1
    End Sub
    Private Sub cboTransferee_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTenant.KeyDown
        If e.KeyCode = Keys.Delete Then cboTenant.SelectedIndex = -1
    End Sub
    Private Sub cboTransfereePANCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTenantPANCategory.KeyDown
        If e.KeyCode = Keys.Delete Then cboTenantPANCategory.SelectedIndex = -1
    End Sub
    Private Sub cboTransfereeState_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTenantState.KeyDown
        If e.KeyCode = Keys.Delete Then cboTenantState.SelectedIndex = -1
    End Sub
    Private Sub cboLandlord_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboLandlord.KeyDown
        If e.KeyCode = Keys.Delete Then cboLandlord.SelectedIndex = -1
    End Sub
    Private Sub cboLandlordPANCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboLandlordPANCategory.KeyDown
        If e.KeyCode = Keys.Delete Then cboLandlordPANCategory.SelectedIndex = -1
    End Sub
    Private Sub cboLandlordState_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboLandlordState.KeyDown
        If e.KeyCode = Keys.Delete Then cboLandlordState.SelectedIndex = -1
    End Sub
    Private Sub txtLeft_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.GotFocus
        txtLeft.SelectAll()
    End Sub
    ''' <summary>
    ''' Any edit to the left or top margin marks the margins as changed, so the next preview or
    ''' print stores them before building the report.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub
    Private Sub txtTop_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.GotFocus
        txtTop.SelectAll()
    End Sub
    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub
    Private Sub txtAckNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAckNo.GotFocus
        txtAckNo.SelectAll()
    End Sub
    Private Sub txtAgreementDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgreementDate.GotFocus
        txtAgreementDate.SelectAll()
    End Sub
    Private Sub txtAmtInWords_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmtInWords.GotFocus
        txtAmtInWords.SelectAll()
    End Sub
    Private Sub txtDepositDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDepositDate.GotFocus
        txtDepositDate.SelectAll()
    End Sub
    ''' <summary>
    ''' Handles four text boxes; the sender is cast so the box that actually got focus is the one
    ''' selected, with txtPropertyCity as the fallback.
    ''' </summary>
    Private Sub txtPropertyCity_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPropertyCity.GotFocus, txtRentPaidinLastMonth.GotFocus, txtRentPayable.GotFocus, txtPeriodofTenancy.GotFocus
        Dim txt As TextBoxBase = TryCast(sender, TextBoxBase)
        If txt Is Nothing Then txt = txtPropertyCity
        txt.SelectAll()
    End Sub
    Private Sub txtPropertyFlat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPropertyFlat.GotFocus
        txtPropertyFlat.SelectAll()
    End Sub
    Private Sub txtPropertyPIN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPropertyPIN.GotFocus
        txtPropertyPIN.SelectAll()
    End Sub
    Private Sub txtPropertyPremises_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPropertyPremises.GotFocus
        txtPropertyPremises.SelectAll()
    End Sub
    Private Sub txtPropertyRoad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPropertyRoad.GotFocus
        txtPropertyRoad.SelectAll()
    End Sub
    Private Sub txtTDSPer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTDSPer.GotFocus
        txtTDSPer.SelectAll()
    End Sub
    Private Sub txtTotalAmtPaid_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalAmtPaid.GotFocus
        txtTotalAmtPaid.SelectAll()
    End Sub
    Private Sub txtTotalConsideration_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalConsideration.GotFocus
        txtTotalConsideration.SelectAll()
    End Sub
    ''' <summary>
    ''' This box selects its text on Enter rather than on GotFocus.
    ''' </summary>
    Private Sub txtTotalPayment_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalPayment.Enter
        txtTotalPayment.SelectAll()
    End Sub
    Private Sub txtTransfereeCity_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenantCity.GotFocus
        txtTenantCity.SelectAll()
    End Sub
    Private Sub txtTransfereeEmail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenantEmail.GotFocus
        txtTenantEmail.SelectAll()
    End Sub
    Private Sub txtTransfereeFlat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenantFlat.GotFocus
        txtTenantFlat.SelectAll()
    End Sub
    Private Sub txtTransfereeFullName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenantFullName.GotFocus
        txtTenantFullName.SelectAll()
    End Sub
    Private Sub txtTransfereeMobileNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenantMobileNo.GotFocus
        txtTenantMobileNo.SelectAll()
    End Sub
    Private Sub txtTransfereePAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenantPAN.GotFocus
        txtTenantPAN.SelectAll()
    End Sub
    Private Sub txtTransfereePIN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenantPIN.GotFocus
        txtTenantPIN.SelectAll()
    End Sub
    Private Sub txtTransfereePremises_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenantPremises.GotFocus
        txtTenantPremises.SelectAll()
    End Sub
    Private Sub txtTransfereeRoad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenantRoad.GotFocus
        txtTenantRoad.SelectAll()
    End Sub
    Private Sub txtLandlordCity_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLandlordCity.GotFocus
        txtLandlordCity.SelectAll()
    End Sub
    Private Sub txtLandlordEmail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLandlordEmail.GotFocus
        txtLandlordEmail.SelectAll()
    End Sub
    Private Sub txtLandlordFlat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLandlordFlat.GotFocus
        txtLandlordFlat.SelectAll()
    End Sub
    Private Sub txtLandlordFullName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLandlordFullName.GotFocus
        txtLandlordFullName.SelectAll()
    End Sub
    Private Sub txtLandlordMobileNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLandlordMobileNo.GotFocus
        txtLandlordMobileNo.SelectAll()
    End Sub
    Private Sub txtLandlordPAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLandlordPAN.GotFocus
        txtLandlordPAN.SelectAll()
    End Sub
    Private Sub txtLandlordPIN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLandlordPIN.GotFocus
        txtLandlordPIN.SelectAll()
    End Sub
    Private Sub txtLandlordPremises_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLandlordPremises.GotFocus
        txtLandlordPremises.SelectAll()
    End Sub
    Private Sub txtLandlordRoad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLandlordRoad.GotFocus
        txtLandlordRoad.SelectAll()
    End Sub
    ''' <summary>
    ''' Keeps the amount in words in step with the total. Val gives 0 for blank text, and CLng
    ''' rounds halves to the even whole number, so 1200.5 becomes 1200 and 1201.5 becomes 1202
    ''' before AmtToWords runs.
    ''' </summary>
    Private Sub txtTotalPayment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalPayment.TextChanged
        txtAmtInWords.Text = AmtToWords(CLng(Val(txtTotalPayment.Text)))
    End Sub
    ''' <summary>
    ''' Copies the assessee's PAN, name, address, email and mobile from the index form into the
    ''' tenant fields. A PAN that CheckPan rejects is replaced by ten underscores. On Error Resume
    ''' Next skips any line that fails, so the remaining fields are still copied.
    ''' </summary>
    Private Sub cmdFill1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFill1.Click
        On Error Resume Next
        If CheckPan(frmAssesseeIndex.txtPAN.Text) = True Then
            txtTenantPAN.Text = frmAssesseeIndex.txtPAN.Text
        Else
            txtTenantPAN.Text = "__________"
        End If
        txtTenantFullName.Text = strAssesseeName
        txtTenantPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtTenantFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtTenantRoad.Text = frmAssesseeIndex.txtRoad.Text
        txtTenantCity.Text = frmAssesseeIndex.txtCity.Text
        cboTenantState.Text = frmAssesseeIndex.cboState.Text
        txtTenantPIN.Text = frmAssesseeIndex.mskPIN.Text
        txtTenantEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtTenantMobileNo.Text = frmAssesseeIndex.txtMobile1.Text
    End Sub
    ''' <summary>
    ''' Same copy as cmdFill1_Click, but into the landlord fields, with the same underscore
    ''' placeholder for a rejected PAN.
    ''' </summary>
    Private Sub cmdFill2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFill2.Click
        On Error Resume Next
        If CheckPan(frmAssesseeIndex.txtPAN.Text) = True Then
            txtLandlordPAN.Text = frmAssesseeIndex.txtPAN.Text
        Else
            txtLandlordPAN.Text = "__________"
        End If
        txtLandlordFullName.Text = strAssesseeName
        txtLandlordPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtLandlordFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtLandlordRoad.Text = frmAssesseeIndex.txtRoad.Text
        txtLandlordCity.Text = frmAssesseeIndex.txtCity.Text
        cboLandlordState.Text = frmAssesseeIndex.cboState.Text
        txtLandlordPIN.Text = frmAssesseeIndex.mskPIN.Text
        txtLandlordEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtLandlordMobileNo.Text = frmAssesseeIndex.txtMobile1.Text
    End Sub
    ''' <summary>
    ''' The button is disabled for the duration of the save so a second click cannot start another
    ''' one. Err_Exit enables it again, so an error in either save call does not leave it disabled.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        On Error GoTo Err_Renamed
        btnSave.Enabled = False
        ' The header record is saved before the payment rows. Both show their own error box and
        ' set blnSaveFailed, so the success message appears only when neither failed.
        blnSaveFailed = False
        SaveForm26QC()
        SaveForm26QCDetails()
        btnSave.Enabled = True
        If Not blnSaveFailed Then MsgBox("Data Saved Successfully")
Err_Exit:
        btnSave.Enabled = True
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm26QC: btnSave_Click " & vbCrLf _
               & Err.Description, MsgBoxStyle.Information)
        Resume Err_Exit
    End Sub
    ''' <summary>
    ''' Stores changed margins first, so the stored values match what is shown. The previous report
    ''' document is disposed, and a new one loads the report file from the Reports folder under the
    ''' startup path. Populate26QC runs between the load and the page setup, and the result is bound
    ''' to the viewer on frmPreview.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo Err_Renamed
        If blnMarginChange Then
            AddUpdateMargin("Form26QC", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If
        Dim pageMargins As CrystalDecisions.Shared.PageMargins
        ' ReportToView is shared with frmPreview and frmPrint, so each build replaces the document
        ' they read.
        If ReportToView IsNot Nothing Then ReportToView.Dispose()
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ReportToView.Load(Application.StartupPath + "\Reports\Form26QC.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Populate26QC()
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ' Margins are the entered values times 56.7, rounded by CInt: 10 gives 567, and 0.5 gives
        ' 28.35, which rounds to 28.
        pageMargins.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        pageMargins.topMargin = CInt(Val(txtTop.Text) * 56.7)
        ReportToView.PrintOptions.ApplyPageMargins(pageMargins)
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
Err_Exit:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm26QC : btnPreview_Click " & vbCrLf _
         & Err.Description, MsgBoxStyle.Information)
        Resume Err_Exit
    End Sub
    ''' <summary>
    ''' Follows the same steps as btnPreview_Click, but sets landscape orientation before filling
    ''' the report, and shows frmPrint without passing it the document instead of binding a viewer.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo Err_Renamed
        If blnMarginChange Then
            AddUpdateMargin("Form26QC", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If
        Dim pageMargins As CrystalDecisions.Shared.PageMargins
        ' Unlike preview, the earlier document is not disposed here before the reference is
        ' replaced.
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ReportToView.Load(Application.StartupPath + "\Reports\Form26QC.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ReportToView.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape
        Populate26QC()
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        pageMargins.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        pageMargins.topMargin = CInt(Val(txtTop.Text) * 56.7)
        ReportToView.PrintOptions.ApplyPageMargins(pageMargins)
        frmPrint.Show()
Err_Exit:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm26QC : btnPrint_Click " & vbCrLf _
         & Err.Description, MsgBoxStyle.Information)
        Resume Err_Exit
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
