' Lists, enters, saves, deletes, totals and prints type 281 challans for one assessee and
' assessment year. LoadList fills cboChallanList with one pipe-separated line per TDS_Challan row.
' Picking a line puts its ChallanID into lblChallanID and calls LoadChallan. SaveChallan writes
' the form back to the row with that ID, or adds a row when none matches, and ResetChallan sets
' the ID to -1 so that the next save adds one. The amount boxes' TextChanged handlers keep
' txtTotal, and for some natures the cess, in step with what is typed. Other handlers manage the
' custom nature list in TDS_ChallanCustomList, the bank combo, print margins and the hand-off to
' clsITD for e-payment.
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports TPITTDSTools

Partial Public Class frmChallan281
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds cboChallanList from the current assessee's 281 challans for the year in cboAY. Each
    ''' item reads "AY | Company or Non-Company | Total | ChallanID".
    ''' cboChallanList_SelectedIndexChanged splits on "|" and takes the fourth part as the ID, so
    ''' the order of parts must stay as built here. Example: AY 2020-2021, MajorHead 0020, Total
    ''' 5000 and ChallanID 12 give "2020-2021 | Company | 5000 | 12".
    ''' </summary>
    Private Sub LoadList()
        On Error GoTo L1
        Dim dt As New DataTable
        Dim strQuery As String
        Dim I As Integer
        Dim strChallanDetails As String
        Call CheckDatabaseConnection()
        strQuery = "Select * From TDS_Challan " & _
                  " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & _
                  " And ChallanNo='281' And AY ='" & Replace(cboAY.Text, "'", "''") & "'"
        dt = Connect.GetTable(strQuery)
        ' Clearing drops any selection to index -1, which the selection handler ignores, so no
        ' challan is loaded while the list refills.
        cboChallanList.Items.Clear()
        For I = 0 To dt.Rows.Count - 1
            strChallanDetails = IIf(IsDBNull(dt.Rows(I).Item("AY")) = True, "", dt.Rows(I).Item("AY")).ToString & " | " & _
            IIf(IIf(IsDBNull(dt.Rows(I).Item("MajorHead")) = True, "", dt.Rows(I).Item("MajorHead")).ToString = "0020", "Company", "Non-Company") & " | " & _
            IIf(IsDBNull(dt.Rows(I).Item("Total")) = True, 0, dt.Rows(I).Item("Total")).ToString & " | " & _
            IIf(IsDBNull(dt.Rows(I).Item("ChallanID")) = True, "", dt.Rows(I).Item("ChallanID")).ToString
            cboChallanList.Items.Add(strChallanDetails)

        Next
L0:
        Exit Sub
' An error shows its description, and the list keeps whatever items were added before it.
L1:
        MsgBox("Error at frmChallan281 : LoadList " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' A quarter is required before anything is read. The row is looked up by lblChallanID. After
    ''' ResetChallan the ID is -1, and Val gives 0 for a blank label; when no row comes back, a new
    ''' row is made from the returned table's columns. After an insert the list is reloaded and its
    ''' last item selected, and selecting an item loads that challan through
    ''' cboChallanList_SelectedIndexChanged.
    ''' </summary>
    Private Sub SaveChallan()
        On Error GoTo L1
        Dim strQuery As String
        Dim dr As DataRow
        Dim dt As New DataTable
        If cboQuarter.Text = "" Then
            MsgBox("Please select Quarter", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim blnInsert As Boolean = False
        Call CheckDatabaseConnection()
        ' This same query text is passed to Connect.UpdateDataSet with the table below.
        strQuery = "Select * From TDS_Challan  Where ChallanID=" & Val(lblChallanID.Text)
        dt = Connect.GetTable(strQuery)

        If dt.Rows.Count = 0 Then
            dr = dt.NewRow()
        Else
            dr = dt.Rows.Item(0)
        End If

        ' Fields are written onto the row in place, so an existing row is changed and a new row is
        ' filled before it is added.
        dr("AssesseeNo") = Val(lblAssesseeNo.Text)
        dr("AY") = cboAY.Text
        dr("ChallanNo") = "281"
        ' The challan date is read day first and stored as a date, whatever the machine's date
        ' order. A blank or invalid date leaves the column as it was: the old value when editing,
        ' or unset on a new row.
        Dim dtChallanDate As Date
        If Date.TryParseExact(mskChallanDate.Text, "d/M/yyyy", System.Globalization.CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None, dtChallanDate) Then dr("ChallanDate") = dtChallanDate
        dr("InstallmentNo") = 0
        ' The Company option stores 0020 and the other option 0021; LoadList labels the rows from
        ' this value.
        dr("MajorHead") = IIf(radCompany.Checked = True, "0020", "0021")
        ' The first four characters of the selected nature are stored as its code.
        dr("NatureOfPayment") = Strings.Left(cboNatureOfPayment.Text, 4)
        ' Val reads only the leading number, so a blank or non-numeric box is saved as 0, and
        ' "1500abc" is saved as 1500.
        dr("IncomeTax") = Val(txtIncomeTax.Text)
        dr("Surcharge") = Val(txtSurcharge.Text)
        dr("Interest") = Val(txtInterest.Text)
        dr("Penalty") = Val(txtPenalty.Text)
        dr("Fees") = Val(txtFees.Text)
        dr("Other") = Val(txtOther.Text)
        dr("Total") = Val(txtTotal.Text)
        dr("ChqNo") = txtChequeNo.Text
        ' Both dates are stored as day-first text, and only when the box holds a date; the empty
        ' mask "__/__/____" fails IsDate and leaves the column as it was.
        If IsDate(mskChequeDate.Text) Then dr("ChqDate") = CDate(mskChequeDate.Text).ToString("dd/MM/yyyy")
        dr("DrawnOnBank") = cboBankName.Text
        If IsDate(mskPaymentDate.Text) Then dr("DateOfPayment") = CDate(mskPaymentDate.Text).ToString("dd/MM/yyyy")
        dr("BankBranchName") = txtPaymentBank.Text
        dr("BSRCode") = txtBSRCode.Text
        dr("ChallanSrNo") = txtChallanNo.Text
        dr("EducationCess") = Val(txtEduCess.Text)
        ' Minor head 200 when radTaxPayer is checked, otherwise 400.
        dr("MinorHead") = IIf(radTaxPayer.Checked = True, "200", "400")
        dr("Quarter") = cboQuarter.Text

        ' Every challan saved here is written as a manual one, with the same fixed deposit mode
        ' and an empty transfer voucher.
        dr("TransferVoucherNo") = ""
        dr("ModeOfDeposit") = "C"
        dr("ChallanType") = "Manual"


        ' Only a new row needs adding; an edited row is already in the table and goes out with the
        ' same update.
        If dt.Rows.Count = 0 Then
            dt.Rows.Add(dr)
            blnInsert = True
        End If

        Call Connect.UpdateDataSet(strQuery, dt)
        ' An edit keeps the current selection; only an insert changes the list.
        If blnInsert = True Then
            LoadList()
            cboChallanList.SelectedIndex = cboChallanList.Items.Count - 1
        End If
L0:
        ' Reached on success and after an error.
        blnInsert = False
        Exit Sub
L1:
        MsgBox("frmChallan281- SaveChallan :" & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Call ResetChallan()
    End Sub

    ''' <summary>
    ''' An ID of -1 makes SaveChallan insert and makes btnDelete_Click do nothing until a saved
    ''' challan is chosen. Each amount box that actually changes fires its TextChanged handler, and
    ''' that handler recomputes txtTotal from the boxes cleared so far. Year, quarter, the Company
    ''' option and cboChallanList are left as they are.
    ''' </summary>
    Private Sub ResetChallan()
        lblChallanID.Text = -1
        cboNatureOfPayment.SelectedIndex = -1
        radTaxPayer.Checked = True
        txtIncomeTax.Text = ""
        txtFees.Text = ""
        txtSurcharge.Text = ""
        txtEduCess.Text = ""
        txtInterest.Text = ""
        txtPenalty.Text = ""
        txtOther.Text = ""
        txtChequeNo.Text = ""
        ' The masks are set to their empty placeholder, which IsDate rejects, so SaveChallan
        ' leaves these dates unset.
        mskChequeDate.Text = "__/__/____"
        cboBankName.SelectedIndex = -1
        cboPaymentBank.SelectedIndex = -1
        txtPaymentBank.Text = ""
        txtBSRCode.Text = ""
        mskPaymentDate.Text = "__/__/____"
        txtChallanNo.Text = ""
        ' Today's date is written day first, in the d/M/yyyy form that SaveChallan parses.
        mskChallanDate.Text = CDate(Date.Today).ToString("dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' For natures starting 92A, 92B or 92C, the cess is recalculated as a rounded percentage of
    ''' income tax plus surcharge. Example: tax 10000, surcharge 1000 and AY 2020-2021 give 11000 ×
    ''' 0.04 = 440. Writing txtEduCess fires its own handler, which recomputes the total before this
    ''' handler recomputes it again. For other natures the typed cess is kept.
    ''' </summary>
    Private Sub txtIncomeTax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIncomeTax.TextChanged
        If cboNatureOfPayment.Text.StartsWith("92A") Or cboNatureOfPayment.Text.StartsWith("92B") Or cboNatureOfPayment.Text.StartsWith("92C") Then
            ' The years are compared as text. For same-width YYYY-YYYY values this orders them by
            ' first year, so 2020-2021 takes 4% and 2018-2019 takes 3%.
            If cboAY.Text >= "2019-2020" Then
                txtEduCess.Text = Math.Round((Val(txtIncomeTax.Text) + Val(txtSurcharge.Text)) * 0.04)
            Else
                txtEduCess.Text = Math.Round((Val(txtIncomeTax.Text) + Val(txtSurcharge.Text)) * 0.03)
            End If
        End If
        ' The total is the sum of the seven amount boxes; txtTotal itself is never an input.
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtFees.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    ''' <summary>
    ''' Split replaces the declared array. Part 3 is the ChallanID that LoadList put last in each
    ''' item.
    ''' </summary>
    Private Sub cboChallanList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChallanList.SelectedIndexChanged
        Dim strArr(5) As String
        If cboChallanList.SelectedIndex = -1 Then Exit Sub
        strArr = Split(cboChallanList.Text, "|")
        lblChallanID.Text = strArr(3).Trim
        Call LoadChallan()
    End Sub

    ''' <summary>
    ''' Runs only for a positive ID, which exists only after a challan was loaded or saved. The list
    ''' is then reloaded, but the form fields and lblChallanID still hold the deleted challan's
    ''' values.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim strQuery As String
        If Val(lblChallanID.Text) <= 0 Then Exit Sub
        strQuery = "Delete From TDS_Challan Where ChallanID=" & Val(lblChallanID.Text)
        ExecuteQueryMaster(strQuery)
        MsgBox("Challan Deleted", MsgBoxStyle.Information)
        LoadList()
    End Sub

    ''' <summary>
    ''' Any margin edit sets the flag. The next print stores both margins under Challan281TY once,
    ''' then clears the flag.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub


    ''' <summary>
    ''' Loads Challan281TY.rpt from the Reports folder beside the program, fills it through
    ''' Populate281 and sets A4 paper. Margins are converted at 56.7 twips per millimetre, so a left
    ''' margin of 10 becomes 567. frmPrint is shown only after ReportToView is fully set up.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If blnMarginChange Then Call AddUpdateMargin("Challan281TY", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text))) : blnMarginChange = False

        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\" & "Challan281TY.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Call Populate281()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        Dim lMargin As CrystalDecisions.Shared.PageMargins
        lMargin.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        lMargin.topMargin = CInt(Val(txtTop.Text) * 56.7)

        ReportToView.PrintOptions.ApplyPageMargins(lMargin)

        frmPrint.Show()

    End Sub

    Private Sub btnPrintCheque_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintCheque.Click

    End Sub

    ''' <summary>
    ''' The Delete key clears the selection of each of these combos.
    ''' </summary>
    Private Sub cboBankName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBankName.KeyDown
        If e.KeyCode = Keys.Delete Then cboBankName.SelectedIndex = -1
    End Sub

    Private Sub cboNatureOfPayment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboNatureOfPayment.KeyDown
        If e.KeyCode = Keys.Delete Then cboNatureOfPayment.SelectedIndex = -1
    End Sub

    Private Sub cboPaymentBank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPaymentBank.KeyDown
        If e.KeyCode = Keys.Delete Then cboPaymentBank.SelectedIndex = -1
    End Sub
    Private Sub cboQuarter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboQuarter.KeyDown
        If e.KeyCode = Keys.Delete Then cboQuarter.SelectedIndex = -1
    End Sub

    Private Sub cboState_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboState.KeyDown
        If e.KeyCode = Keys.Delete Then cboState.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' "&amp;&amp;" makes the label show one ampersand instead of a mnemonic marker. The list
    ''' reloads so that it shows only the newly chosen year.
    ''' </summary>
    Private Sub cboAY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAY.SelectedIndexChanged
        If cboAY.Text >= "2019-2020" Then lblCess.Text = "Health && Education Cess" Else lblCess.Text = "Education Cess"
        LoadList()
    End Sub
    ''' <summary>
    ''' Each button's hover and leave handlers swap its background between
    ''' frmAssesseeIndex.btnImage's Image and its BackgroundImage.
    ''' </summary>
    Private Sub btnNew_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseHover
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnNew_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseLeave
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDelete_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseHover
        btnDelete.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDelete_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseLeave
        btnDelete.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrintCheque_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintCheque.MouseHover
        btnPrintCheque.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnPrintCheque_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintCheque.MouseLeave
        btnPrintCheque.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnEPayment_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Every licence state except DEMO_EXPIRED sends the form type, TAN, password box text, year
    ''' and the amount array to clsITD.loginITD; an expired demo only shows a message.
    ''' </summary>
    Private Sub btnEPaymentWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEPaymentWeb.Click

        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbNewLine & "This feature available only with License Version" & vbNewLine & "Pleasse contact Sample Soft Co. " & vbNewLine & "PhNo. (000) 0000000 Fax: (000) 0000001", MsgBoxStyle.Exclamation)
        Else


            Dim strNatureOfPayment As String = ""
            If cboNatureOfPayment.Text <> "" Then
                ' Here the nature code is the last four characters of the selection, while
                ' SaveChallan stores the first four.
                strNatureOfPayment = Strings.Right(cboNatureOfPayment.Text, 4)
            End If
            ' The order is nature, income tax, surcharge, cess, interest, penalty, other and
            ' total; fees are not sent. Each number is turned back into text by the String array.
            Dim strVal() As String = {strNatureOfPayment, Val(txtIncomeTax.Text), Val(txtSurcharge.Text), Val(txtEduCess.Text), Val(txtInterest.Text),
                                   Val(txtPenalty.Text), Val(txtOther.Text), Val(txtTotal.Text)}
            Dim objITD As New clsITD
            objITD.loginITD("281", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, cboAY.Text, strVal)
        End If
    End Sub
    Private Sub btnEPaymentWeb_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPaymentWeb.MouseHover
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnEPaymentWeb_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPaymentWeb.MouseLeave
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub chkSelectALL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectALL.CheckedChanged
        Call SelectAllNature()
    End Sub

    ''' <summary>
    ''' Sets column 0 of every non-empty row of sprList_Sheet1 to match chkSelectALL.
    ''' </summary>
    Private Sub SelectAllNature()
        Dim I As Integer
        If chkSelectALL.Checked = True Then
            For I = 0 To sprList_Sheet1.NonEmptyRowCount - 1
                sprList_Sheet1.Cells(I, 0).Value = True
            Next
        Else
            For I = 0 To sprList_Sheet1.NonEmptyRowCount - 1
                sprList_Sheet1.Cells(I, 0).Value = False
            Next
        End If
    End Sub

    Private Sub btnCancelCustomList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelCustomList.Click
        ' Hides the panel without saving, so ticks made since it was opened stay on screen only.
        pnlCustomList.Visible = False
    End Sub

    ''' <summary>
    ''' Creates TDS_ChallanCustomList when it is missing. On SQL Server it looks for the name in
    ''' sys.Tables first; for MySQL it relies on CREATE TABLE IF NOT EXISTS.
    ''' </summary>
    Private Sub CheckChallanCustomListTable()
        On Error GoTo L1

        Dim strQuery As String
        Dim strTblName As String
        Dim dr As SqlDataReader

        Call CheckDatabaseConnection()
        strTblName = "TDS_ChallanCustomList"

        If blnIsMySql = False Then
            strQuery = "Select * from sys.Tables where name ='" & strTblName & "'"
            dr = Connect.GetReader(strQuery)
            ' The reader is closed on both paths before the connection runs another command.
            If dr.HasRows Then
                dr.Close()
                Exit Sub
            End If
            dr.Close()
            strQuery = "CREATE TABLE [dbo].[" & strTblName & "](" & _
                      "[AssesseeNo] [bigint] NULL," & _
                      "[SectionCode] [nvarchar](50) NULL" & _
                      ") ON [PRIMARY]"
            Connect.RunSql(strQuery)
        Else
            strQuery = "CREATE TABLE  IF NOT EXISTS " & strTblName & "(AssesseeNo bigint NULL,SectionCode nvarchar(50) NULL)"
            Connect.RunSql(strQuery)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmChallan281 : CheckChallanCustomListTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Replaces the assessee's whole custom list. All of their rows are deleted, and then the now
    ''' empty table is read only to get its columns. One row is added for each ticked grid line,
    ''' holding the last four characters of column 1. The rows are written, the nature combo is
    ''' refilled and the panel is hidden.
    ''' </summary>
    Private Sub btnSaveCustomeList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveCustomeList.Click

        On Error GoTo L1

        Dim ds As New DataSet
        Dim dtList As New DataTable
        Dim dr As DataRow

        Dim strQuery As String
        Dim I As Integer

        strQuery = "Delete From TDS_ChallanCustomList Where AssesseeNo=" & Val(lblAssesseeNo.Text)
        Call CheckDatabaseConnection()
        Connect.RunSql(strQuery)

        strQuery = "Select * From TDS_ChallanCustomList Where AssesseeNo=" & Val(lblAssesseeNo.Text)
        dtList = Connect.GetTable(strQuery)

        For I = 0 To sprList_Sheet1.NonEmptyRowCount - 1
            ' A cell that is empty or unticked compares as not True and is skipped.
            If sprList_Sheet1.Cells(I, 0).Value = True Then
                dr = dtList.NewRow
                dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr("SectionCode") = Strings.Right(sprList_Sheet1.Cells(I, 1).Text.Trim(), 4)
                dtList.Rows.Add(dr)
            End If
        Next
        Connect.UpdateDataSet(strQuery, dtList)
        Call FillNatureOfPayment()
        pnlCustomList.Visible = False
L0:
        Exit Sub
L1:
        MsgBox("Error at frmChallan281 : btnSaveCustomeList_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Shows the panel at a fixed position and size, in front of the other controls.
    ''' </summary>
    Private Sub btnCustomize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustomize.Click
        pnlCustomList.Visible = True
        pnlCustomList.Location = New Point(3, 51)
        pnlCustomList.Size = New Point(1346, 638)
        pnlCustomList.BringToFront()
    End Sub

    ''' <summary>
    ''' blnFillCombo stays True while the combo is bound, so that
    ''' cboPaymentBank_SelectedIndexChanged ignores the events binding raises. It is reset at L0 on
    ''' success and on error. An empty bank table leaves the previous binding in place.
    ''' </summary>
    Private Sub FillCombo()
        On Error GoTo L1
        Dim strQuery As String
        Dim dt As New DataTable
        blnFillCombo = True
        Call CheckDatabaseConnection()
        strQuery = "Select BSRCODE,BankBranchName From TDS_ChallanBankMaster"
        dt = Connect.GetTable(strQuery)
        If dt.Rows.Count > 0 Then
            cboPaymentBank.DisplayMember = "BankBranchName"
            cboPaymentBank.ValueMember = "BSRCODE"
            cboPaymentBank.DataSource = dt
            cboPaymentBank.SelectedIndex = -1
        End If
L0:
        blnFillCombo = False
        Exit Sub
L1:
        MsgBox("Error at frmChallan281 : Fillcombo " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Copies the chosen bank's BSRCODE, column 0 of the bound row, into txtBSRCode, and its branch
    ''' name into txtPaymentBank.
    ''' </summary>
    Private Sub cboPaymentBank_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPaymentBank.SelectedIndexChanged
        If cboPaymentBank.SelectedIndex = -1 Then Return
        If blnFillCombo Then Return
        ' Skips the type name that the combo can show as its text before DisplayMember takes
        ' effect.
        If cboPaymentBank.Text = "System.Data.DataRowView" Then Return
        If cboPaymentBank.Text <> "" Then
            txtBSRCode.Text = cboPaymentBank.Items(cboPaymentBank.SelectedIndex)(0).ToString
            txtPaymentBank.Text = cboPaymentBank.Text
        End If

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Call FillCombo()
    End Sub

    ''' <summary>
    ''' The bank master form only shows; newly added banks reach this combo after Refresh calls
    ''' FillCombo.
    ''' </summary>
    Private Sub btnBankMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBankMaster.Click
        frmBankMaster.Show()
        frmBankMaster.BringToFront()
    End Sub
    Private Sub btnRefresh_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.MouseHover
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnRefresh_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.MouseLeave
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnBankMaster_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBankMaster.MouseHover
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnBankMaster_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBankMaster.MouseLeave
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' The fees and other amount boxes recompute the same seven-box total on every change.
    ''' </summary>
    Private Sub txtFees_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFees.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtFees.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    Private Sub txtSurcharge_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSurcharge.TextChanged
        ' The same cess rule as txtIncomeTax_TextChanged: other natures keep the cess typed.
        If cboNatureOfPayment.Text.StartsWith("92A") Or cboNatureOfPayment.Text.StartsWith("92B") Or cboNatureOfPayment.Text.StartsWith("92C") Then
            ' Same rule as on income tax, in one expression. Example: tax 8000, surcharge 500 and
            ' AY 2018-2019 give 8500 × 0.03 = 255.
            txtEduCess.Text = Math.Round((Val(txtIncomeTax.Text) + Val(txtSurcharge.Text)) * If(cboAY.Text >= "2019-2020", 0.04, 0.03))
        End If
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtFees.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    Private Sub txtEduCess_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEduCess.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtFees.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    Private Sub txtInterest_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInterest.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtFees.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)

    End Sub

    Private Sub txtPenalty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPenalty.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtFees.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    Private Sub txtOther_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOther.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtFees.Text) + Val(txtSurcharge.Text) + Val(txtEduCess.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)

    End Sub

    ''' <summary>
    ''' After a nature is committed, focus moves to cboQuarter, the one field that SaveChallan
    ''' requires.
    ''' </summary>
    Private Sub cboNatureOfPayment_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNatureOfPayment.SelectionChangeCommitted
        cboQuarter.Focus()
    End Sub


End Class
