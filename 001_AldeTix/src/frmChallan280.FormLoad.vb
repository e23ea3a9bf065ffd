' Sets up a tax challan form when it loads. It copies the assessee's identity and address from
' frmAssesseeIndex, clears the payment fields, lists the challans already stored for this assessee
' and assessment year, and fills the two bank lists. The load handler calls FillMaster before
' LoadList because LoadList filters on cboAY.Text, which FillMaster copies from
' frmAssesseeIndex.cboFY. blnFillCombo is True only while FillCombo binds the payment bank list
' and is reset at L0 even after an error. In the load handler, FillCombo and LoadList, an error
' shows a message box and resumes at L0, so the wait cursor is always restored.
Partial Public Class frmChallan280
    Inherits System.Windows.Forms.Form

    Private Sub frmChallan280_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim intTop As Short
        Dim intLeft As Short

        ' Any failure below jumps to L1, which reports it and resumes at L0 to reset the cursor.
        On Error GoTo L1
        Cursor = Cursors.WaitCursor
        MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor

        ' The assessment year items are added before FillMaster sets cboAY.Text, so the copied
        ' year can match an existing entry.
        cboAY.Items.AddRange(strChallanAY)
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel4.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDelete.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrintCheque.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        ' The order matters: FillMaster fills cboAY, which the query in LoadList needs, and
        ' ResetChallan clears the bank selections before the bank names are added below.
        FillMaster()
        ResetChallan()
        LoadList()
        Report.GetMargin("Challan280", intLeft, intTop)
        txtLeft.Text = intLeft
        txtTop.Text = intTop

        ' The flag is cleared only after the margin text boxes have been filled.
        blnMarginChange = False
        Dim j As Integer
        ' Copies the third column (index 2) of each non-empty row of the bank sheet. An empty
        ' sheet leaves cboBankName with no items.
        For j = 0 To frmAssesseeIndex.sprBank_Sheet1.NonEmptyRowCount - 1
            cboBankName.Items.Add(frmAssesseeIndex.sprBank_Sheet1.Cells(j, 2).Text)
        Next
        CheckChallanBankMasterTable()
        FillCombo()

        ' Appends to the designer caption rather than replacing it.
        Me.Text = Me.Text + "- " + strAssesseeName
L0:
        Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmChallan280 : frmChallan281_Load" & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub FillCombo()
        On Error GoTo L1
        Cursor = Cursors.WaitCursor
        blnFillCombo = True
        Dim strSQL As String
        Dim tblBank As DataTable
        ' Branch names are shown and BSR codes are kept as values. When the table has no rows, the
        ' combo is left unbound.
        strSQL = "Select BSRCODE,BankBranchName From TDS_ChallanBankMaster"
        tblBank = GetTable(strSQL)
        If tblBank.Rows.Count > 0 Then
            cboPaymentBank.DisplayMember = "BankBranchName"
            cboPaymentBank.ValueMember = "BSRCODE"
            cboPaymentBank.DataSource = tblBank
            ' Setting the index to -1 after binding leaves no branch preselected.
            cboPaymentBank.SelectedIndex = -1
        End If
L0:
        Cursor = Cursors.Default
        blnFillCombo = False
        Exit Sub
L1:
        MsgBox("Error at frmChallan280 : Fillcombo " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub FillMaster()
        '=========================================================
        On Error Resume Next
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtName.Text = strAssesseeName
        txtAddress1.Text = frmAssesseeIndex.txtFlat.Text
        txtAddress2.Text = frmAssesseeIndex.txtPremises.Text
        txtAddress3.Text = frmAssesseeIndex.txtRoad.Text
        txtAddress4.Text = frmAssesseeIndex.txtArea.Text
        ' A city of "Pune" and a district of "Pune" give "Pune, Dist: Pune". Empty fields still
        ' leave ", Dist: " in the text.
        txtAddress5.Text = frmAssesseeIndex.txtCity.Text & ", Dist: " & frmAssesseeIndex.txtDistrict.Text
        txtPin.Text = frmAssesseeIndex.mskPIN.Text
        cboState.Text = frmAssesseeIndex.cboState.Text
        txtPhone.Text = frmAssesseeIndex.txtSTD1.Text & "-" & frmAssesseeIndex.txtPhone1.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtMobile.Text = frmAssesseeIndex.txtMobile1.Text
        cboAY.Text = frmAssesseeIndex.cboFY.Text
    End Sub

    Private Sub ResetChallan()
        '=========================================================
        lblChallanID.Text = -1
        txtIncomeTax.Text = ""
        txtSurcharge.Text = ""
        txtEduCess.Text = ""
        txtInterest.Text = ""
        txtPenalty.Text = ""
        txtOther.Text = ""
        txtChequeNo.Text = ""
        mskChequeDate.Text = "__/__/____"
        cboBankName.SelectedIndex = -1
        cboPaymentBank.SelectedIndex = -1
        ' Contains is case-sensitive, so only a status holding "Company" selects corporation tax.
        ' Other or empty statuses select income tax.
        If Not frmAssesseeIndex.cboStatus.Text = "" Then
            If frmAssesseeIndex.cboStatus.Text.Contains("Company") Then
                radCorporationTax.Checked = True
            Else
                radIncomeTax.Checked = True
            End If
        Else
            radIncomeTax.Checked = True
        End If
        txtPaymentBank.Text = ""
        txtBSRCode.Text = ""
        mskPaymentDate.Text = "__/__/____"
        txtChallanNo.Text = ""
        ' The challan date defaults to today as dd/MM/yyyy, while the cheque and payment dates get
        ' the empty mask pattern.
        mskChallanDate.Text = Date.Today.ToString("dd/MM/yyyy")
    End Sub

    Private Sub LoadList()
        '===========================================================
        'Load List of challans previously paid
        Dim strSQL As String
        Dim tblChallan As DataTable
        Dim strDetails As String

        On Error GoTo L1
        Cursor = Cursors.WaitCursor

        ' Single quotes in the year are doubled to keep the SQL literal intact. The assessee
        ' number is inserted unquoted, so the label must hold a number.
        strSQL = "Select * From TDS_Challan Where AssesseeNo=" & lblAssesseeNo.Text & " And ChallanNo='280' And AY ='" & cboAY.Text.Replace("'", "''") & "'"
        tblChallan = GetTable(strSQL)

        ' The list is cleared first so that reloading does not duplicate entries.
        cboChallanList.Items.Clear()

        Dim i As Integer
        Dim dblMinorCode As Double

        For i = 0 To tblChallan.Rows.Count - 1
            Dim minorHead As String = ""
            ' A null MinorHead becomes "", and Val gives 0, which matches no branch, so minorHead
            ' stays empty.
            dblMinorCode = Val(IIf(IsDBNull(tblChallan.Rows(i).Item("MinorHead")), "", tblChallan.Rows(i).Item("MinorHead")))
            If dblMinorCode = 100 Then
                ' For example, MinorHead 100 with InstallmentNo 2 gives "Adv. Tax (2)", while a
                ' null or 0 installment gives plain "Adv. Tax".
                minorHead = "Adv. Tax" + IIf(Val(IIf(IsDBNull(tblChallan.Rows(i).Item("InstallmentNo")), 0, tblChallan.Rows(i).Item("InstallmentNo")).ToString) > 0, " (" + IIf(IsDBNull(tblChallan.Rows(i).Item("InstallmentNo")), 0, tblChallan.Rows(i).Item("InstallmentNo")).ToString + ")", "")
            ElseIf dblMinorCode = 300 Then
                minorHead = "SA Tax"
            ElseIf dblMinorCode = 400 Then
                minorHead = "On Asseement"
            ElseIf dblMinorCode = 102 Then
                minorHead = "Surtax"
            ElseIf dblMinorCode = 106 Then
                minorHead = "Tax on Distributed Profits of Domestic companies"
            ElseIf dblMinorCode = 107 Then
                minorHead = "Tax on Distributed Income to Unit Holders"
            End If

            ' A row with MinorHead 300, Total 15000 and ChallanID 12 reads "AY <year> | SA Tax |
            ' Rs.15000 | 12". A null AY or ChallanID prints as empty text, and a null Total prints
            ' as 0.
            strDetails = "AY " & IIf(IsDBNull(tblChallan.Rows(i).Item("AY")), "", tblChallan.Rows(i).Item("AY")).ToString & " | " & minorHead & " | Rs." & IIf(IsDBNull(tblChallan.Rows(i).Item("Total")), 0, tblChallan.Rows(i).Item("Total")).ToString & " | " & IIf(IsDBNull(tblChallan.Rows(i).Item("ChallanID")), "", tblChallan.Rows(i).Item("ChallanID")).ToString
            cboChallanList.Items.Add(strDetails)
        Next
L0:
        Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmChallan280 : LoadList " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
