' Loads one saved challan row into the form, turns the form's fields into text values on a Crystal
' Reports challan for preview or print, and opens the online tax payment page in an embedded
' browser. Preview and print share one sequence: check the licence, save changed margins, create a
' new ReportDocument in the shared ReportToView, load the challan layout, fill it through
' Populate286, then set A4 paper and margins. Populate286 writes only into ReportToView, so it
' must run after the layout is loaded. The remaining handlers clear combo selections and swap
' button images on hover.
Option Strict Off
Option Explicit On
Imports System.data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmChallan286
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form from the TDS_Challan row whose ChallanID matches lblChallanID, or resets the
    ''' fields to a blank challan dated today when no row is found.
    ''' </summary>
    Private Sub LoadChallan()
        On Error GoTo L1

        Dim SQL As String
        Dim rsChallan As DataTable

        Me.Cursor = Cursors.WaitCursor

        ' The label text is passed through Val and CLng before it is joined into the SQL, so a
        ' blank or non-numeric label becomes 0. A row is then found only if one has that ID.
        SQL = "Select * From TDS_Challan  Where ChallanID=" & CLng(Val(lblChallanID.Text))
        rsChallan = Connect.GetTable(SQL)


        If rsChallan.Rows.Count > 0 Then

            ' IIf evaluates both of its branches, so each column is first turned from DBNull into
            ' "" or 0. IsDate("") is False, so a null date shows the empty mask "__/__/____". A
            ' stored date is written as dd/MM/yyyy to fit the mask, for example 5 March 2021
            ' becomes 05/03/2021.
            If IsDate(IIf(IsDBNull(rsChallan.Rows(0)("ChallanDate")) = True, "", rsChallan.Rows(0)("ChallanDate"))) = True Then
                mskChallanDate.Text = CDate(IIf(IsDBNull(rsChallan.Rows(0)("ChallanDate")) = True, "", rsChallan.Rows(0)("ChallanDate"))).ToString("dd/MM/yyyy")
            Else
                mskChallanDate.Text = "__/__/____"
            End If

            ' Null amounts become 0 rather than blank. Only the else branch, used when no row is
            ' found, leaves the amount boxes empty.
            txtIncomeTax.Text = Val(IIf(IsDBNull(rsChallan.Rows(0)("IncomeTax")) = True, 0, rsChallan.Rows(0)("IncomeTax")))
            txtSurcharge.Text = Val(IIf(IsDBNull(rsChallan.Rows(0)("Surcharge")) = True, 0, rsChallan.Rows(0)("Surcharge")))
            txtPenalty.Text = Val(IIf(IsDBNull(rsChallan.Rows(0)("Penalty")) = True, 0, rsChallan.Rows(0)("Penalty")))
            txtTotal.Text = Val(IIf(IsDBNull(rsChallan.Rows(0)("Total")) = True, 0, rsChallan.Rows(0)("Total")))

            txtChequeNo.Text = IIf(IsDBNull(rsChallan.Rows(0)("ChqNo")) = True, "", rsChallan.Rows(0)("ChqNo"))
            If IsDate(IIf(IsDBNull(rsChallan.Rows(0)("ChqDate")) = True, "", rsChallan.Rows(0)("ChqDate"))) = True Then
                mskChequeDate.Text = CDate(IIf(IsDBNull(rsChallan.Rows(0)("ChqDate")) = True, "", rsChallan.Rows(0)("ChqDate"))).ToString("dd/MM/yyyy")
            Else
                mskChequeDate.Text = "__/__/____"
            End If

            ' A blank bank name clears the selection instead of setting empty text, so the combo
            ' shows no stale entry.
            If IIf(IsDBNull(rsChallan.Rows(0)("DrawnOnBank")) = True, "", rsChallan.Rows(0)("DrawnOnBank")) <> "" Then
                cboBankName.Text = IIf(IsDBNull(rsChallan.Rows(0)("DrawnOnBank")) = True, "", rsChallan.Rows(0)("DrawnOnBank"))
            Else
                cboBankName.SelectedIndex = -1
            End If

            If IsDate(IIf(IsDBNull(rsChallan.Rows(0)("DateOfPayment")) = True, "", rsChallan.Rows(0)("DateOfPayment"))) = True Then
                mskPaymentDate.Text = CDate(IIf(IsDBNull(rsChallan.Rows(0)("DateOfPayment")) = True, "", rsChallan.Rows(0)("DateOfPayment"))).ToString("dd/MM/yyyy")
            Else
                mskPaymentDate.Text = "__/__/____"
            End If

            txtPaymentBank.Text = IIf(IsDBNull(rsChallan.Rows(0)("BankBranchName")) = True, "", rsChallan.Rows(0)("BankBranchName"))
            txtBSRCode.Text = IIf(IsDBNull(rsChallan.Rows(0)("BSRCode")) = True, "", rsChallan.Rows(0)("BSRCode"))

            txtChallanNo.Text = IIf(IsDBNull(rsChallan.Rows(0)("ChallanSrNo")) = True, "", rsChallan.Rows(0)("ChallanSrNo"))

            ' Only the two stored minor heads set a radio button. Any other value, or null, leaves
            ' both buttons as they already were.
            Select Case IIf(IsDBNull(rsChallan.Rows(0)("MinorHead")) = True, "", rsChallan.Rows(0)("MinorHead"))

                Case "111-Company"
                    radCompany.Checked = True

                Case "111-Other"
                    radOther.Checked = True

            End Select


        Else


            ' No matching row, so the form is reset for a new entry with today's date as the
            ' challan date.
            mskChallanDate.Text = Date.Today.ToString("dd/MM/yyyy")
            txtIncomeTax.Text = ""
            txtSurcharge.Text = ""
            txtPenalty.Text = ""
            txtTotal.Text = ""
            txtChequeNo.Text = ""
            mskChequeDate.Text = "__/__/____"
            cboBankName.SelectedIndex = -1
            mskPaymentDate.Text = "__/__/____"
            cboPaymentBank.SelectedIndex = -1
            txtPaymentBank.Text = ""
            txtBSRCode.Text = ""
            txtChallanNo.Text = ""

        End If
L0:
        Me.Cursor = Cursors.Default

        Exit Sub
' Any runtime error in the load shows its description, then resumes at L0 so the wait cursor is
' always restored.
L1:
        MsgBox("Error at frmChallan286 : LoadChallan " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies form values into the named text objects of the loaded ReportToView: file number,
    ''' minor-head marks, PAN and barcode, address, amounts, the total split into place-value words,
    ''' cheque details and the payer counterfoil.
    ''' </summary>
    Private Sub Populate286()

        ' With Resume Next, a failing SetCrText call, such as one for a text object missing from
        ' the layout, is skipped and the remaining fields are still filled.
        On Error Resume Next

        Dim Address As String
        Dim AmountPart As String

        Dim Ctr As Long
        Dim lRound As Integer
        Dim lAmount As Long

        Dim PayerInWords As String

        Me.Cursor = Cursors.WaitCursor

        ' The file number is read from frmAssesseeIndex, so that form must already be loaded.
        SetCrText(ReportToView, "txtFileNo", frmAssesseeIndex.txtFileNo.Text)

        ' The mark character goes into one of two pairs of report boxes, chosen by the company or
        ' other radio button.
        If radCompany.Checked = True Then
            SetCrText(ReportToView, "txtIncomeTax", "ü")
            SetCrText(ReportToView, "txtPayCompany", "ü")
        Else
            SetCrText(ReportToView, "txtPayerOnAccount", "ü")
            SetCrText(ReportToView, "txtOtherThanCompany", "ü")
        End If

        SetCrText(ReportToView, "txtPAN", txtPAN.Text)

        ' The barcode fields are filled only when the checkbox is unchecked. The PAN is
        ' upper-cased and wrapped in asterisks for the barcode text.
        If chkPANBarCode.Checked = False Then
            SetCrText(ReportToView, "txtPANBarCode", "*" & txtPAN.Text.ToUpper & "*")
            SetCrText(ReportToView, "txtBCPAN", txtPAN.Text.ToUpper)
        End If


        SetCrText(ReportToView, "txtAssYear", cboAY.Text)
        SetCrText(ReportToView, "txtName", txtName.Text)

        'Address1 includes address 1,2,3,4,5 and state
        Address = txtAddress1.Text

        ' Address parts 2 to 5 are added only when they are non-blank, joined by ", ". The state
        ' is added last after " - ". A blank leading part lets the next non-blank part start the
        ' text.
        If Address <> "" Then
            If txtAddress2.Text <> "" Then Address = Address & ", " & txtAddress2.Text
        Else
            Address = txtAddress2.Text
        End If

        If Address <> "" Then
            If txtAddress3.Text <> "" Then
                Address = Address & ", " & txtAddress3.Text
            End If
        Else
            Address = txtAddress3.Text
        End If

        If Address <> "" Then
            If txtAddress4.Text <> "" Then
                Address = Address & ", " & txtAddress4.Text
            End If
        Else
            Address = txtAddress4.Text
        End If

        If Address <> "" Then
            If txtAddress5.Text <> "" Then
                Address = Address & ", " & txtAddress5.Text
            End If
        Else
            Address = txtAddress5.Text
        End If


        ' The state is appended after " - " and not after ", ". For example, parts "A", "", "B"
        ' with state "S" give "A, B - S". If every part is blank, the state alone is used.
        If Address <> "" Then
            If cboState.Text <> "" Then
                Address = Address & " - " & cboState.Text
            End If
        Else
            Address = cboState.Text
        End If

        SetCrText(ReportToView, "txtAddress1", Address)
        SetCrText(ReportToView, "txtTelNo", txtPhone.Text)
        SetCrText(ReportToView, "txtPIN", txtPin.Text)

        If radCompany.Checked = True Then
            SetCrText(ReportToView, "txtPaymentMadeByCompany", "ü")
        End If

        If radOther.Checked = True Then
            SetCrText(ReportToView, "txtPaymentMadeByOtherThanCompany", "ü")
        End If


        SetCrText(ReportToView, "txtIT", txtIncomeTax.Text)
        SetCrText(ReportToView, "txtSC", txtSurcharge.Text)
        SetCrText(ReportToView, "txtPenalty", txtPenalty.Text)
        SetCrText(ReportToView, "txtTotal", txtTotal.Text)

        ' The whole-rupee total is split into Indian place values: crores, lakhs, thousands,
        ' hundreds, tens and units. Each place is put into words separately. Assigning Val to a
        ' Long rounds any fractional total to a whole number. A zero or blank total leaves every
        ' place box unset.
        If Val(txtTotal.Text) > 0 Then
            lAmount = Val(txtTotal.Text)
            lAmount = lAmount
            ' Subtracting the Mod remainder first makes the division exact. For example, 12345678
            ' gives a crores part of 1, then lakhs 23, thousands 45, hundreds 6, tens 7 and units
            ' 8.
            Ctr = (lAmount - (lAmount Mod 10000000)) / 10000000

            If Ctr > 0 Then
                AmountPart = AmtPartToWords(Ctr)
                ' A zero crores part writes nothing. The lower places write "--" when they are
                ' zero.
                SetCrText(ReportToView, "txtCrores1", AmountPart)
            End If

            ' Removing the counted crores leaves the amount below one crore for the lakhs step.
            ' Each later step subtracts its own place in the same way.
            lAmount = lAmount - (Ctr * 10000000)
            Ctr = (lAmount - (lAmount Mod 100000)) / 100000

            If Ctr > 0 Then
                AmountPart = AmtPartToWords(Ctr)


                ' The words for a two-digit place are split at the first space. The text before it
                ' goes to the first box and the rest to the second. Words with no space go whole
                ' into the first box.
                lRound = InStr(1, AmountPart, " ", CompareMethod.Text)
                If lRound <> 0 Then
                    SetCrText(ReportToView, "txtLacs1", Microsoft.VisualBasic.Left(AmountPart, lRound - 1))
                    SetCrText(ReportToView, "txtLacs2", Mid(AmountPart, lRound + 1))

                Else
                    SetCrText(ReportToView, "txtLacs1", AmountPart)
                End If


            Else
                SetCrText(ReportToView, "txtLacs1", "--")
            End If

            lAmount = lAmount - (Ctr * 100000)
            Ctr = (lAmount - (lAmount Mod 1000)) / 1000

            If Ctr > 0 Then
                AmountPart = AmtPartToWords(Ctr)

                lRound = InStr(1, AmountPart, " ", CompareMethod.Text)
                If lRound <> 0 Then
                    SetCrText(ReportToView, "txtThousand1", Microsoft.VisualBasic.Left(AmountPart, lRound - 1))
                    SetCrText(ReportToView, "txtThousand2", Mid(AmountPart, lRound + 1))

                Else
                    SetCrText(ReportToView, "txtThousand1", AmountPart)
                End If

            Else
                SetCrText(ReportToView, "txtThousand1", "--")
            End If

            lAmount = lAmount - (Ctr * 1000)
            Ctr = (lAmount - (lAmount Mod 100)) / 100

            If Ctr > 0 Then
                SetCrText(ReportToView, "txthundred", AmtPartToWords(Ctr))
            Else
                SetCrText(ReportToView, "txthundred", "--")
            End If

            lAmount = lAmount - (Ctr * 100)
            Ctr = (lAmount - (lAmount Mod 10)) / 10

            If Ctr > 0 Then
                SetCrText(ReportToView, "txtTen", AmtPartToWords(Ctr))
            Else
                SetCrText(ReportToView, "txtTen", "--")
            End If

            ' Whatever is left after removing tens is the units digit, from 0 to 9.
            lAmount = lAmount - (Ctr * 10)

            If lAmount > 0 Then
                SetCrText(ReportToView, "txtUnit", AmtPartToWords(lAmount))
            Else
                SetCrText(ReportToView, "txtUnit", "--")
            End If
        End If

        SetCrText(ReportToView, "txtChequeNo", txtChequeNo.Text)
        SetCrText(ReportToView, "txtChqDate", mskChequeDate.Text)
        SetCrText(ReportToView, "txtDrawnOn", cboBankName.Text)
        SetCrText(ReportToView, "txtChallanDate", mskChallanDate.Text)

        'Eighth part for Payer

        PayerInWords = ""

        ' The full amount in words for the counterfoil. If CLng fails on non-numeric text, Resume
        ' Next skips the line and the words stay blank.
        If txtTotal.Text <> "" Then
            PayerInWords = AmtToWords(CLng(txtTotal.Text)) & " only"
        End If

        SetCrText(ReportToView, "txtPayerPAN", txtPAN.Text)
        SetCrText(ReportToView, "txtPayerName", txtName.Text)
        SetCrText(ReportToView, "txtPayerChequeNo", txtChequeNo.Text)
        SetCrText(ReportToView, "txtPayerRs", txtTotal.Text)
        SetCrText(ReportToView, "txtPayerInWords", PayerInWords)
        SetCrText(ReportToView, "txtPayerBankName", cboBankName.Text)
        SetCrText(ReportToView, "txtPayerAY", cboAY.Text)

        ' Select Case True runs only the first radio button that is checked. These marks repeat
        ' ones already set near the top of the method.
        Select Case True

            Case radCompany.Checked
                SetCrText(ReportToView, "txtPayCompany", "ü")

            Case radOther.Checked
                SetCrText(ReportToView, "txtOtherThanCompany", "ü")

        End Select

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds a fresh report from the current form values and shows it in the preview window,
    ''' unless the licence gate stops it.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        On Error GoTo L1

        Me.Cursor = Cursors.WaitCursor

        Dim ASMargin As PageMargins

        ' A licensed Standard product without the blnETDSStandard flag is refused and the cursor
        ' is restored before leaving. Other licence types pass straight through.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select
        End If


        ' Margins typed since the last save are stored under the "Challan286" key once, and the
        ' flag is cleared so later runs skip the save.
        If blnMarginChange = True Then
            AddUpdateMargin("Challan286", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If

        ' The previous report is closed and disposed before it is replaced, which releases the
        ' document it held.
        If ReportToView IsNot Nothing Then
            ReportToView.Close()
            ReportToView.Dispose()
        End If
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ' The layout is read from the Reports folder beside the executable. If the file is
        ' missing, the error goes to L1.
        ReportToView.Load(Application.StartupPath & "\Reports\Challan286.rpt", OpenReportMethod.OpenReportByDefault)


        ' Population must come after Load, because it writes into the text objects of the report
        ' just loaded.
        Call Populate286()


        'A4 paer is 8.3 in width and 11.7 height
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        ' Margin entries are taken as millimetres and multiplied by 56.7 to get the twips that
        ' PageMargins expects. For example, 10 becomes 567. Right and bottom stay at their default
        ' of 0.
        ASMargin.leftMargin = Val(txtLeft.Text) * 56.7
        ASMargin.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(ASMargin)

        ' The preview form's viewer is pointed at the shared ReportToView before the form is
        ' shown.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView

        frmPreview.Show()
L0:
        Me.Cursor = Cursors.Default

        Exit Sub

L1:
        MsgBox("Error at btnPreview_Click : CheckTDSTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Same build sequence as preview, with the same licence gate and margin save, but it ends by
    ''' showing frmPrint instead of the viewer.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo L1

        Me.Cursor = Cursors.WaitCursor

        Dim ASMargin As PageMargins


        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select
        End If

        If blnMarginChange = True Then
            AddUpdateMargin("Challan286", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If

        ' A new ReportDocument replaces the shared reference here without the Close and Dispose
        ' calls that preview makes.
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Challan286.rpt", OpenReportMethod.OpenReportByDefault)

        Call Populate286()


        'A4 paer is 8.3 in width and 11.7 height
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        ASMargin.leftMargin = Val(txtLeft.Text) * 56.7
        ASMargin.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(ASMargin)


        frmPrint.Show()
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmChallan286 : btnPrint_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' The Delete key clears the combo selection, which lets a chosen bank be removed without
    ''' picking another.
    ''' </summary>
    Private Sub cboBankName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBankName.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboBankName.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboPaymentBank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPaymentBank.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboPaymentBank.SelectedIndex = -1

        End If
    End Sub


    Private Sub cboState_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboState.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboState.SelectedIndex = -1

        End If
    End Sub

    ''' <summary>
    ''' Every hover and leave pair swaps the button background between the Image and BackgroundImage
    ''' of frmAssesseeIndex.btnImage, so changing those two images reskins all of the buttons.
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

    Private Sub btnPrintCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintCheque.Click

    End Sub

    Private Sub btnPrintCheque_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintCheque.MouseHover
        btnPrintCheque.BackgroundImage = frmAssesseeIndex.btnImage.Image

    End Sub

    Private Sub btnPrintCheque_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintCheque.MouseLeave
        btnPrintCheque.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnEPayment_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPayment.MouseHover
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnEPayment_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPayment.MouseLeave
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover

        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' An expired demo licence only gets the notice. Every other licence type opens the payment
    ''' page.
    ''' </summary>
    Private Sub btnEPaymentWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEPaymentWeb.Click
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired.Challan will be completly filled with master data for e-Payment." & vbCrLf & "This feature available only with License Version" & vbCrLf & _
                   "Pleasse contact Sample Software Company " & vbCrLf & "PhNo. (0000) 0000000 Fax: (0000) 0000001", MsgBoxStyle.Exclamation)
        Else
            WebEPayment()
        End If

    End Sub

    ''' <summary>
    ''' Loads the online payment page in frmWeb's browser, runs the page's sendRequest function for
    ''' challan 286, and then shows the browser form. Resume Next means a failed step does not stop
    ''' the later ones.
    ''' </summary>
    Private Sub WebEPayment()

        On Error Resume Next

        Dim url As String

        Me.Cursor = Cursors.WaitCursor

        url = "https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp"
        ' Script error pop-ups from the page are hidden, so the automated steps are not
        ' interrupted by dialogs.
        frmWeb.WebBrowser1.ScriptErrorsSuppressed = True

        ' The challan number is written onto frmWeb before navigation starts.
        frmWeb.lblChallan.Text = "286"

        frmWeb.WebBrowser1.Navigate(url)

        ' DoEvents keeps the message loop running so the browser can finish loading. These loops
        ' have no time limit, so control returns only once the browser reports Complete.
        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While

        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        ' A javascript: URL runs sendRequest inside the loaded page. It must wait for the first
        ' page to finish, or the function may not exist yet.
        frmWeb.WebBrowser1.Navigate("javascript:sendRequest(286)")
        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While

        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While


        ' The browser form is shown only after both loads finish, so the user sees the page the
        ' script opened.
        frmWeb.Show()
        frmWeb.BringToFront()


        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnEPaymentWeb_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEPaymentWeb.MouseHover
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
End Class
