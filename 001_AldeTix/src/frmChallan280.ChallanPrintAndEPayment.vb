' Fills and prints the tax payment challan, and starts its online payment, for the form's partial
' class. Preview and Print each build a fresh Crystal ReportDocument from Challan280.rpt, and
' Populate280 copies the form's fields into its text objects. A4 paper and the saved margins are
' then applied before the report goes to the viewer or the print form. Two e-payment paths share a
' radio-button-to-code mapping. btnEPaymentWeb hands an eight-item challan array to clsITD, while
' EpaymentByChrome drives a browser through DriverForAutomation to fill the online challan page.
' The remaining handlers clear combos on Delete, swap button images on hover, track margin edits
' and keep the bank and cess fields in step with the selections.
#Region "Imports"
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.Conversion
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.VisualBasic.FileIO
Imports System.Web.Mail.SmtpMail
Imports System.Web.UI.Page
Imports HtmlAgilityPack
Imports RestSharp
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.PhantomJS
Imports OpenQA.Selenium.Support
Imports OpenQA.Selenium.Edge
Imports OpenQA.Selenium.IE
Imports OpenQA.Selenium.Firefox

#End Region

Partial Public Class frmChallan280
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Writes every challan field into ReportToView, so it must run after the report is loaded and
	''' before margins or the viewer are set. It reads the form's own controls and
	''' frmAssesseeIndex's file number, and returns nothing.
	''' </summary>
	Private Sub Populate280()
		' Any SetCrText failure is skipped and the next field is still written, so a missing text
		' object in the .rpt leaves only that field blank and the cursor is still restored at the
		' end.
		On Error Resume Next
		
		' Declaration
		Dim strWords As String
		Dim intPos As Integer
		Dim curValue As Long
		Dim strAmtWords As String
		
		Me.Cursor = Cursors.WaitCursor

		' The file number is read from frmAssesseeIndex, so that form must already be loaded.
		Call SetCrText(ReportToView, "txtFileNo", frmAssesseeIndex.txtFileNo.Text)

		If radCorporationTax.Checked = True Then
			' The same marker character is written into whichever box matches each checked option,
			' and the boxes for unchecked options stay untouched.
			Call SetCrText(ReportToView, "txtCorporationTax", "ü")
			Call SetCrText(ReportToView, "txtPayerOnAccount", "Income Tax on Companies")
		End If
		
		If radIncomeTax.Checked = True Then
			Call SetCrText(ReportToView, "txtIncomeTax", "ü")
			Call SetCrText(ReportToView, "txtPayerOnAccount", "Income Tax on Other than Companies")
		End If

		Call SetCrText(ReportToView, "txtPAN", txtPAN.Text)

		' This is a plain string comparison, so it only orders correctly for years typed in the
		' same "yyyy-yyyy" shape. For example, "2020-2021" passes and "2018-2019" does not.
		If cboAY.Text >= "2019-2020" Then
			Call SetCrText(ReportToView, "txtCess", "Health & Education Cess")
        End If
        ' The PAN is written in starred form and in plain form only when the checkbox is cleared.
        ' When it is ticked, both bar-code fields keep the report's own contents.
        If chkPANBarCode.Checked = False Then
            Call SetCrText(ReportToView, "txtPANBarCode", "*" & txtPAN.Text.ToUpper & "*")
            Call SetCrText(ReportToView, "txtBCPAN", txtPAN.Text.ToUpper)

        End If
			Call SetCrText(ReportToView, "txtAssYear", cboAY.Text)
			Call SetCrText(ReportToView, "txtName", txtName.Text)

			' strAmtWords is reused here to build one address line: each non-empty part joins with
			' ", " and the state joins with " - ". For example, Address1 "A", an empty Address2,
			' Address3 "C" and state "X" give "A, C - X".
			strAmtWords = txtAddress1.Text
			If strAmtWords <> "" Then
				If txtAddress2.Text <> "" Then
					strAmtWords = strAmtWords & ", " & txtAddress2.Text
				End If
			Else
				strAmtWords = txtAddress2.Text
			End If

			If strAmtWords <> "" Then
				If txtAddress3.Text <> "" Then
					strAmtWords = strAmtWords & ", " & txtAddress3.Text
				End If
			Else
				strAmtWords = txtAddress3.Text
			End If

			If strAmtWords <> "" Then
				If txtAddress4.Text <> "" Then
					strAmtWords = strAmtWords & ", " & txtAddress4.Text
				End If
			Else
				strAmtWords = txtAddress4.Text
			End If

			If strAmtWords <> "" Then
				If txtAddress5.Text <> "" Then
					strAmtWords = strAmtWords & ", " & txtAddress5.Text
				End If
			Else
				strAmtWords = txtAddress5.Text
			End If

			If strAmtWords <> "" Then
				If cboState.Text <> "" Then
					strAmtWords = strAmtWords & " - " & cboState.Text
				End If
			Else
				strAmtWords = cboState.Text
			End If

			Call SetCrText(ReportToView, "txtAddress1", strAmtWords)
			Call SetCrText(ReportToView, "txtTelNo", txtPhone.Text)


			If radAdvTax.Checked = True Then
				SetCrText(ReportToView, "txtAdvTax", "ü")
			End If

			If radSATax.Checked = True Then
				SetCrText(ReportToView, "txtSATax", "ü")
			End If

			If radRegularAssmtTax.Checked = True Then
				SetCrText(ReportToView, "txtRegTax", "ü")
			End If
			If radSurtax.Checked = True Then
				SetCrText(ReportToView, "txtSurtax", "ü")
			End If
			If radDomesticCompTax.Checked = True Then
				SetCrText(ReportToView, "txtDomesticTax", "ü")
        End If
        If radUnitHoldersTax.Checked = True Then
            SetCrText(ReportToView, "txtUnitTax", "ü")
        End If

        If rdoSecAdjTax.Checked = True Then
            SetCrText(ReportToView, "txtSAT", "ü")
        End If
        If rdoOthRec.Checked = True Then
            SetCrText(ReportToView, "txtOR", "ü")
        End If
        If rdoAccTax.Checked = True Then
            SetCrText(ReportToView, "txtAt111", "ü")
        End If
        ' The amounts are copied exactly as typed, so the report shows what the user entered,
        ' including any formatting.
        Call SetCrText(ReportToView, "txtIT", txtIncomeTax.Text)
			Call SetCrText(ReportToView, "txtSC", txtSurcharge.Text)
			Call SetCrText(ReportToView, "txtEduCess", txtEduCess.Text)
			Call SetCrText(ReportToView, "txtInterest", txtInterest.Text)
			Call SetCrText(ReportToView, "txtPenalty", txtPenalty.Text)
			Call SetCrText(ReportToView, "txtOthers", txtOther.Text)
			Call SetCrText(ReportToView, "txtTotal", txtTotal.Text)

			' Splits the whole-rupee total into Indian place groups for the boxed amount fields.
			' Val's result is stored in a Long, so a fractional part is rounded to a whole number
			' before the split.
			If Val(txtTotal.Text) > 0 Then

				curValue = Val(txtTotal.Text)

				Dim Num1 As Long
				Dim Num2 As Long

				'Crores

				Num1 = curValue
				' Subtracting the remainder before dividing makes the Double division exact.
				' Tracing 1234567 gives 0 crores, which leaves txtCrores1 unset rather than "--".
				Num2 = (Num1 - Num1 Mod 10000000) / 10000000

				If Num2 > 0 Then
					strWords = AmtPartToWords(CByte(Num2))
					Call SetCrText(ReportToView, "txtCrores1", strWords)
				End If

				'Lacs
				Num1 = Num1 - (Num2 * 10000000)
				' With 1234567 still in Num1, this gives 12 lakhs. If the words for 12 contain a
				' space, the text before the first space goes to txtLacs1 and the rest goes to
				' txtLacs2.
				Num2 = (Num1 - Num1 Mod 100000) / 100000

				If Num2 > 0 Then
					strWords = AmtPartToWords(CByte(Num2))
					intPos = InStr(1, strWords, " ", CompareMethod.Text)
					If intPos Then
						Call SetCrText(ReportToView, "txtLacs1", Strings.Left(strWords, intPos - 1))
						Call SetCrText(ReportToView, "txtLacs2", Mid(strWords, intPos + 1))
					Else
						Call SetCrText(ReportToView, "txtLacs1", strWords)
					End If
				Else
					Call SetCrText(ReportToView, "txtLacs1", "--")
				End If

				'Thousands

				Num1 = Num1 - (Num2 * 100000)
				' Num1 is now 34567, which gives 34 thousands, split across the two thousand
				' fields in the same way as the lakhs.
				Num2 = (Num1 - Num1 Mod 1000) / 1000

				If Num2 > 0 Then
					strWords = AmtPartToWords(CByte(Num2))
					intPos = InStr(1, strWords, " ", CompareMethod.Text)
					If intPos Then
						Call SetCrText(ReportToView, "txtThousand1", Strings.Left(strWords, intPos - 1))
						Call SetCrText(ReportToView, "txtThousand2", Mid(strWords, intPos + 1))
					Else
						Call SetCrText(ReportToView, "txtThousand1", strWords)
					End If
				Else
					Call SetCrText(ReportToView, "txtThousand1", "--")
				End If

				'Hundereds

				Num1 = Num1 - (Num2 * 1000)
				' Num1 is now 567, which gives 5 hundreds. The tens and units below then get 6 and
				' 7, and a zero group prints "--".
				Num2 = (Num1 - Num1 Mod 100) / 100

				If Num2 > 0 Then
					Call SetCrText(ReportToView, "txthundred", AmtPartToWords(CByte(Num2)))
				Else
					Call SetCrText(ReportToView, "txthundred", "--")
				End If


				'Ten

				Num1 = Num1 - (Num2 * 100)
				Num2 = (Num1 - Num1 Mod 10) / 10

				If Num2 > 0 Then
					Call SetCrText(ReportToView, "txtTen", AmtPartToWords(CByte(Num2)))
				Else
					Call SetCrText(ReportToView, "txtTen", "--")
				End If


				'Unit
				Num1 = Num1 - (Num2 * 10)

				' What is left in Num1 after removing the tens is the units digit, so no further
				' division is needed.
				If Num1 > 0 Then
					Call SetCrText(ReportToView, "txtUnit", AmtPartToWords(CByte(Num1)))
				Else
					Call SetCrText(ReportToView, "txtUnit", "--")
				End If
			End If

			Call SetCrText(ReportToView, "txtChequeNo", txtChequeNo.Text)
			Call SetCrText(ReportToView, "txtChqDate", mskChequeDate.Text)
			Call SetCrText(ReportToView, "txtDrawnOn", cboBankName.Text)
			Call SetCrText(ReportToView, "txtChallanDate", mskChallanDate.Text)

			' The amount in words is built only when the total box is not empty, and " only" is
			' appended. Otherwise the payer copy gets an empty string.
			strWords = ""
			If txtTotal.Text <> "" Then
				strWords = AmtToWords(txtTotal.Text) & " only"
        End If

        ' These fields fill the payer's counterfoil section and repeat the PAN, name, cheque,
        ' amount, bank and year written above.
        Call SetCrText(ReportToView, "txtPayerPAN", txtPAN.Text)
        Call SetCrText(ReportToView, "txtPayerName", txtName.Text)
        Call SetCrText(ReportToView, "txtPayerChequeNo", txtChequeNo.Text)
        Call SetCrText(ReportToView, "txtPayerRs", txtTotal.Text)
        Call SetCrText(ReportToView, "txtPayerInWords", strWords)
        Call SetCrText(ReportToView, "txtPayerBankName", cboBankName.Text)
        Call SetCrText(ReportToView, "txtPayerAY", cboAY.Text)

        ' Select Case True takes the first checked option in the listed order. Options not listed
        ' here leave txtPayerTypeofPayment as the report has it.
        Select Case True
            Case radAdvTax.Checked
                Call SetCrText(ReportToView, "txtPayerTypeofPayment", "Advance Tax")
            Case radSATax.Checked
                Call SetCrText(ReportToView, "txtPayerTypeofPayment", "Self Assessment Tax")
            Case radRegularAssmtTax.Checked
                Call SetCrText(ReportToView, "txtPayerTypeofPayment", "Tax on Regular Assessment")
            Case radSurtax.Checked
                Call SetCrText(ReportToView, "txtPayerTypeofPayment", "Surtax")
            Case radDomesticCompTax.Checked
                Call SetCrText(ReportToView, "txtPayerTypeofPayment", "Tax on Distributed Profits of Domestic Companies")
            Case radUnitHoldersTax.Checked
                Call SetCrText(ReportToView, "txtPayerTypeofPayment", "Tax on Distributed Income to Unit Holders")
        End Select

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds a new report, fills it and shows it in frmPreview. Errors jump to the handler, which
    ''' reports Err.Description and still restores the cursor through the exit label.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPreview.Click
        On Error GoTo Err_btnPreview

        Dim rptMargin As PageMargins

        Me.Cursor = Cursors.WaitCursor

        ' The licence gate blocks preview only when blnETDSStandard is False, the licence type is
        ' LIC_VERSION and the product is ETDS_STANDARD. The cursor is reset here because Exit Sub
        ' skips the exit label.
        If blnETDSStandard = False Then
            If LicenseType = License_Type.LIC_VERSION Then
                Select Case LicenseProduct
                    Case License_Product.ETDS_STANDARD
                        MsgBox("Your License Product is " & SetProductName(License_Product.ETDS_STANDARD) & ". Preview / Print available in " & SetProductName(License_Product.ETDS_PROFESSIONAL) & " and " & SetProductName(License_Product.ETDS_CORPORATE) & " Version", MsgBoxStyle.Information)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                End Select
            End If
        End If

        ' The margins are saved under the key "Challan280" only when the text-changed handlers
        ' have flagged an edit. Clearing the flag afterwards stops repeated saves on later
        ' previews.
        If blnMarginChange = True Then
            AddUpdateMargin("Challan280", CInt(Val(txtLeft.Text)), CInt(Val(txtTop.Text)))
            blnMarginChange = False
        End If

        ' The previous report is closed and disposed before it is replaced, so each preview starts
        ' from a freshly loaded template with no values left over from the last run.
        If ReportToView IsNot Nothing Then
            ReportToView.Close()
            ReportToView.Dispose()
        End If
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        ReportToView.Load(System.Windows.Forms.Application.StartupPath & "\Reports\Challan280.rpt")

        ' Must follow Load, because Populate280 writes into text objects of the loaded report.
        Call Populate280()

        'Making Paper Size = A4
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

        'Apply Margin
        rptMargin.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        ' Both margin values are scaled by 56.7 and rounded by CInt, so 10 in the box becomes 567.
        ' The right and bottom margins stay at their structure defaults.
        rptMargin.topMargin = CInt(Val(txtTop.Text) * 56.7)
        Call ReportToView.PrintOptions.ApplyPageMargins(rptMargin)

        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

Exit_btnPreview:

        Me.Cursor = Cursors.Default
        Exit Sub

Err_btnPreview:
        MsgBox("Error at btnPreview_Click : CheckTDSTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_btnPreview

    End Sub

    ''' <summary>
    ''' Prepares ReportToView exactly as Preview does, with the same licence gate, margin save,
    ''' load, populate, paper size and margins, and then shows frmPrint instead of the viewer.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrint.Click
        On Error GoTo Err_btnPrint

        Dim rptMargin As PageMargins

        Me.Cursor = Cursors.WaitCursor

        If blnETDSStandard = False Then
            If LicenseType = License_Type.LIC_VERSION Then
                Select Case LicenseProduct
                    Case License_Product.ETDS_STANDARD
                        MsgBox("Your License Product is " & SetProductName(License_Product.ETDS_STANDARD) & ". Preview / Print available in " & SetProductName(License_Product.ETDS_PROFESSIONAL) & " and " & SetProductName(License_Product.ETDS_CORPORATE) & " Version", MsgBoxStyle.Information)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                End Select
            End If
        End If

        If blnMarginChange = True Then
            AddUpdateMargin("Challan280", CInt(Val(txtLeft.Text)), CInt(Val(txtTop.Text)))
            blnMarginChange = False
        End If

        ' Unlike Preview, the old document is only dropped and not closed first. A new one is then
        ' loaded from the same template.
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        ReportToView.Load(System.Windows.Forms.Application.StartupPath & "\Reports\Challan280.rpt")

        Call Populate280()

        'Making Paper Size = A4
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

        'Apply Margin
        rptMargin.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        rptMargin.topMargin = CInt(Val(txtTop.Text) * 56.7)
        Call ReportToView.PrintOptions.ApplyPageMargins(rptMargin)

        ' ReportToView is fully populated and has its margins before frmPrint is shown.
        frmPrint.Show()

Exit_btnPrint:
        Me.Cursor = Cursors.Default
        Exit Sub

Err_btnPrint:
        MsgBox("Error at frmChallan280 : btnPrint_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_btnPrint

    End Sub

    '____ NAVIGATOR KEY DEFINITION ____

    Private Sub cboBankName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboBankName.KeyDown
        ' Pressing Delete clears the selection, letting the user blank an optional combo that has
        ' no empty item.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Delete Then
            cboBankName.SelectedIndex = -1
        End If

    End Sub

    Private Sub cboPaymentBank_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboPaymentBank.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Delete Then
            cboPaymentBank.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboState_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboState.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Delete Then
            cboState.SelectedIndex = -1
        End If
    End Sub


    ''' <summary>
    ''' Each hover and leave pair swaps the button background between the Image and BackgroundImage
    ''' of frmAssesseeIndex.btnImage, so all buttons share one highlight look.
    ''' </summary>
    Private Sub btnNew_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnNew.MouseHover
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnNew_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnNew.MouseLeave
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDelete_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDelete.MouseHover
        btnDelete.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDelete_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDelete.MouseLeave
        btnDelete.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    Private Sub btnPrintCheque_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrintCheque.Click
    End Sub


    Private Sub btnPrintCheque_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrintCheque.MouseHover
        btnPrintCheque.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrintCheque_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrintCheque.MouseLeave
        btnPrintCheque.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnEPayment_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnEPayment.MouseHover
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnEPayment_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnEPayment.MouseLeave
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    ''' <summary>
    ''' Sends the challan to clsITD for online payment. It is blocked when the demo has expired and
    ''' otherwise uses the PAN and e-filing password from frmAssesseeIndex.
    ''' </summary>
    Private Sub btnEPaymentWeb_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnEPaymentWeb.Click
        Dim myChallan() As String
        Dim TypeOfPayment As String = ""

        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired." & "Challan will be completly filled with master data for e-Payment." & vbCrLf & "This feature available only with License Version" & vbCrLf & "Pleasse contact Example Softworks Inc. " & vbCrLf & "PhNo. (0000) 5550100 Fax: (0000) 5550199", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The first checked option in this order sets the payment code. If none of these options
        ' is checked, TypeOfPayment stays an empty string.
        If radAdvTax.Checked = True Then
            TypeOfPayment = "100"
    

        ElseIf radSATax.Checked = True Then
            TypeOfPayment = "300"

        ElseIf radRegularAssmtTax.Checked = True Then
            TypeOfPayment = "400"
        ElseIf rdoSecAdjTax.Checked = True Then
            TypeOfPayment = "110"

        ElseIf radSurtax.Checked = True Then
            TypeOfPayment = "102"

        ElseIf radDomesticCompTax.Checked = True Then
            TypeOfPayment = "106"
        ElseIf radUnitHoldersTax.Checked = True Then
            TypeOfPayment = "107"
        ElseIf rdoOthRec.Checked = True Then
            TypeOfPayment = "500"
        End If

        ' The array has eight items: the payment code, then Val of tax, surcharge, cess, interest,
        ' penalty and other, then the total. Each number is converted to a string, so an empty box
        ' becomes "0".
        myChallan = {TypeOfPayment, Val(txtIncomeTax.Text), Val(txtSurcharge.Text), Val(txtEduCess.Text), Val(txtInterest.Text), Val(txtPenalty.Text), Val(txtOther.Text), Val(txtTotal.Text)}
        Dim objITD As New clsITD
        ' The string "280" is passed as the challan type together with the assessee's PAN,
        ' password and the selected year.
        objITD.loginITD("280", frmAssesseeIndex.txtPAN.Text, frmAssesseeIndex.txtITEfilingPassword.Text, cboAY.Text, myChallan)

    End Sub


    Private Sub btnEPaymentWeb_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnEPaymentWeb.MouseHover
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnEPaymentWeb_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnEPaymentWeb.MouseLeave
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    ''' <summary>
    ''' The guards skip work when the selection was cleared (for example by Delete), while
    ''' blnFillCombo is set during filling, and while the combo still shows the DataRowView type
    ''' name instead of a bank.
    ''' </summary>
    Private Sub cboPaymentBank_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPaymentBank.SelectedIndexChanged
        If cboPaymentBank.SelectedIndex = -1 Then Exit Sub

        If blnFillCombo = True Then Exit Sub

        If cboPaymentBank.Text = "System.Data.DataRowView" Then Exit Sub


        If cboPaymentBank.Text <> "" Then
            ' The first column of the selected bound row is copied as the BSR code, and the
            ' displayed text is copied as the bank name.
            txtBSRCode.Text = cboPaymentBank.Items(cboPaymentBank.SelectedIndex)(0).ToString
            txtPaymentBank.Text = cboPaymentBank.Text

        End If
    End Sub

    ''' <summary>
    ''' Reloads the combos through FillCombo, so banks added in frmBankMaster appear without
    ''' reopening the form.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRefresh.Click
        Call FillCombo()

    End Sub

    Private Sub btnBankMaster_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBankMaster.Click
        frmBankMaster.Show()
        frmBankMaster.BringToFront()
    End Sub

    Private Sub btnBankMaster_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBankMaster.MouseHover
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnBankMaster_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBankMaster.MouseLeave
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    Private Sub btnRefresh_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRefresh.MouseHover
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnRefresh_MouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRefresh.MouseLeave
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Any edit to either margin box flags the margins to be saved on the next preview or print.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub btnChromeEPayment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnChromeEPayment.Click
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Version Expired." & "Challan will be completly filled with master data for e-Payment." & vbCrLf & "This feature available only with License Version" & vbCrLf & "Pleasse contact Example Softworks Inc. " & vbCrLf & "PhNo. (0000) 5550100 Fax: (0000) 5550199", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        EpaymentByChrome()

    End Sub

    ''' <summary>
    ''' Opens a browser, loads the online challan page, runs its sendRequest(280) script and fills
    ''' the fields from the form. Because of On Error Resume Next, a missing page element skips only
    ''' that step, and the rest of the form is still filled.
    ''' </summary>
    Public Sub EpaymentByChrome()
       
        On Error Resume Next
        Dim DAuto As DriverForAutomation
        Dim url As String
        Dim valueofMinorHead As String = ""
        Dim lstElmntsForAY As IList(Of IWebElement)
        ' Chrome is used when no browser has been chosen, and the same name is passed to
        ' DisposeForDriver at the end.
        If strWebbrowser = Nothing Then strWebbrowser = "Chrome"
        DAuto = New DriverForAutomation(strWebbrowser)
        url = "https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp"
        DAuto.Navigate(url)
        DAuto.PerformScript("sendRequest(280)")

        ' This mapping matches btnEPaymentWeb's, but it also covers rdoAccTax with "111" and uses
        ' a different order of checks.
        If radAdvTax.Checked = True Then
            valueofMinorHead = "100"
        ElseIf radSurtax.Checked = True Then
            valueofMinorHead = "102"
        ElseIf radSATax.Checked = True Then
            valueofMinorHead = "300"
        ElseIf radDomesticCompTax.Checked = True Then
            valueofMinorHead = "106"
        ElseIf rdoSecAdjTax.Checked = True Then

            valueofMinorHead = "110"
        ElseIf rdoAccTax.Checked = True Then

            valueofMinorHead = "111"
        ElseIf radRegularAssmtTax.Checked = True Then
            valueofMinorHead = "400"
        ElseIf radUnitHoldersTax.Checked = True Then
            valueofMinorHead = "107"
        ElseIf rdoOthRec.Checked = True Then
            valueofMinorHead = "500"
        End If


        ' The major head radio is chosen by its value: one value for corporation tax and the other
        ' for every other case.
        If radCorporationTax.Checked = True Then
            DAuto.PerformXPath("//input[@name='MajorHead_1'][@value='0020']")
        Else
            DAuto.PerformXPath("//input[@name='MajorHead_1'][@value='0021']")
        End If
        DAuto.ClickElementFromMultiContains("MinorHead_1", valueofMinorHead)


        DAuto.PerformsendKeysByName("Add_Line1", txtAddress1.Text)
        DAuto.PerformsendKeysByName("Add_Line2", txtAddress2.Text)
        DAuto.PerformsendKeysByName("Add_Line3", txtAddress3.Text)
        DAuto.PerformsendKeysByName("Add_Line4", txtAddress4.Text)
        DAuto.PerformsendKeysByName("Add_Line5", txtAddress5.Text)
        DAuto.PerformsendKeysByName("Add_PIN", txtPin.Text)
        ' The state is matched by visible text in upper case, so the combo text must match the
        ' page's option text apart from case.
        DAuto.PerformDropdownselectByTextByXPath("//*[@id='div_state_error']/div/select", cboState.Text.ToUpper)

        lstElmntsForAY = DAuto.getListofElementsbyIdOrName("AssessYear_1")
        For Each e As IWebElement In lstElmntsForAY
            ' The page lists years in short form, so "-20" is replaced with "-". For example,
            ' "2019-2020" becomes "2019-20". Every element returned for AssessYear_1 gets the same
            ' selection.
            DAuto.PerformDropdownUsingWebElement(e, cboAY.Text.Replace("-20", "-"), "Text")
        Next
        DAuto.PerformsendKeysByName("PAN", txtPAN.Text)
        DAuto.PerformsendKeysByName("Add_EMAIL", txtEmail.Text)
        DAuto.PerformsendKeysByName("Add_MOBILE", txtMobile.Text)

        
        ' The minor head is clicked again by value alone for six of the codes. Codes 110, 111 and
        ' 500 have no case here.
        Select Case valueofMinorHead
            Case "100"
                DAuto.PerformXPath("//input[@value='100']")
            Case "102"
                DAuto.PerformXPath("//input[@value='102']")
            Case "300"
                DAuto.PerformXPath("//input[@value='300']")
            Case "106"
                DAuto.PerformXPath("//input[@value='106']")
            Case "400"
                DAuto.PerformXPath("//input[@value='400']")
            Case "107"
                DAuto.PerformXPath("//input[@value='107']")
        End Select

        ' The major head is clicked a second time, and this XPath compares the value without
        ' quotes.
        If radCorporationTax.Checked = True Then
            DAuto.PerformXPath("//input[@value=0020]")
        Else
            DAuto.PerformXPath("//input[@value=0021]")
        End If

        DAuto.DisposeForDriver(strWebbrowser)

    End Sub

    ''' <summary>
    ''' For the later years the list is reloaded and the label shows the health cess wording. The
    ''' doubled ampersand makes the Label display a single "&amp;" instead of treating it as a
    ''' mnemonic.
    ''' </summary>
    Private Sub cboAY_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboAY.SelectedIndexChanged
        If cboAY.Text >= "2019-2020" Then
            Call LoadList()
            lblCess.Text = "Health && Education Cess"
        Else
            lblCess.Text = "Education Cess"
        End If
    End Sub


    ''' <summary>
    ''' Sets the shared strTypeOFPayment code, then disables and clears the installment number
    ''' field. rdoAccTax below does the same with its own code.
    ''' </summary>
    Private Sub rdoSecAdjTax_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdoSecAdjTax.CheckedChanged
        strTypeOFPayment = "110"
        txtInstallmentNo.Enabled = False
        txtInstallmentNo.Text = ""
    End Sub

    Private Sub rdoAccTax_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdoAccTax.CheckedChanged
        strTypeOFPayment = "111"
        txtInstallmentNo.Enabled = False
        txtInstallmentNo.Text = ""
    End Sub

End Class
