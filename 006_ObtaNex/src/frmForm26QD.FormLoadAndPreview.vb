' Loads a saved Form 26QD record and its payment rows into this form, prepares the form when it
' opens, and previews the filled report. Both loaders pick their data by lnAssesseeNo, lblFY.Text
' and cboMonth.Text, so the form load must set the year and month before either loader runs. The
' preview saves changed margins, replaces the shared ReportToView with a freshly loaded report,
' calls Populate26QD and applies the margins. Every routine here sends any runtime error to a
' message box and then exits, so controls that were filled before the error keep their new values.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb


Partial Public Class frmForm26QD
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Only the first matching row is used. If no row matches, nothing is cleared, so the controls
	''' keep whatever they showed before.
	''' </summary>
	Private Sub LoadForm26QD()
		'Purpose        :   Load Form26QD Details in TextBox
		'Am/Pm Called   :   None
		
		Dim objRsFm26 As DataTable
		Dim strSQL As String
		On Error GoTo ErrPart
		
		' Single quotes in the year and month text are doubled so they stay inside the SQL string
		' literals; the assessee number is inserted unquoted as a number.
		strSQL = "Select * From TDS_Form26QD Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY = '" & Replace(lblFY.Text, "'", "''") & "' And ForMonth ='" & Replace(Me.cboMonth.Text, "'", "''") & "'"
		objRsFm26 = Connect.GetTable(strSQL)
		If objRsFm26.Rows.Count > 0 Then
			txtPayerPAN.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayerPAN")), "", objRsFm26.Rows(0)("PayerPAN"))
			' A null or empty category clears the combo's selection with SelectedIndex -1, because
			' setting Text to "" may not deselect the item.
			If IIf(IsDBNull(objRsFm26.Rows(0)("PayerPANCatagory")), "", objRsFm26.Rows(0)("PayerPANCatagory")).ToString = "" Then
				cboPayerPANCategory.SelectedIndex = -1
			Else
				cboPayerPANCategory.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayerPANCatagory")), "", objRsFm26.Rows(0)("PayerPANCatagory"))
			End If
			txtPayerFullName.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayerName")), "", objRsFm26.Rows(0)("PayerName"))
			txtPayerPremises.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayerPremises")), "", objRsFm26.Rows(0)("PayerPremises"))
			txtPayerFlat.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayerFlat")), "", objRsFm26.Rows(0)("PayerFlat"))
			txtPayerRoad.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayerRoad")), "", objRsFm26.Rows(0)("PayerRoad"))
			txtPayerCity.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayerCity")), "", objRsFm26.Rows(0)("PayerCity"))
			If IIf(IsDBNull(objRsFm26.Rows(0)("PayerState")), "", objRsFm26.Rows(0)("PayerState")).ToString = "" Then
				cboPayerState.SelectedIndex = -1
			Else
				cboPayerState.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayerState")), "", objRsFm26.Rows(0)("PayerState"))
			End If
			txtPayerPIN.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayerPIN")), "", objRsFm26.Rows(0)("PayerPIN"))
			txtPayerEmail.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayerEmailID")), "", objRsFm26.Rows(0)("PayerEmailID"))
			txtPayerMobileNo.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayerMobileNo")), "", objRsFm26.Rows(0)("PayerMobileNo"))

			txtPayeePAN.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayeePAN")), "", objRsFm26.Rows(0)("PayeePAN"))
			If IIf(IsDBNull(objRsFm26.Rows(0)("PayeePANCatagory")), "", objRsFm26.Rows(0)("PayeePANCatagory")).ToString = "" Then
				cboPayeePANCategory.SelectedIndex = -1
			Else
				cboPayeePANCategory.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayeePANCatagory")), "", objRsFm26.Rows(0)("PayeePANCatagory"))
			End If
			txtPayeeFullName.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayeeName")), "", objRsFm26.Rows(0)("PayeeName"))
			txtPayeePremises.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayeePremises")), "", objRsFm26.Rows(0)("PayeePremises"))
			txtPayeeFlat.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayeeFlat")), "", objRsFm26.Rows(0)("PayeeFlat"))
			txtPayeeRoad.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayeeRoad")), "", objRsFm26.Rows(0)("PayeeRoad"))
			txtPayeeCity.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayeeCity")), "", objRsFm26.Rows(0)("PayeeCity"))
			If IIf(IsDBNull(objRsFm26.Rows(0)("PayeeState")), "", objRsFm26.Rows(0)("PayeeState")).ToString = "" Then
				cboPayeeState.SelectedIndex = -1
			Else
				cboPayeeState.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayeeState")), "", objRsFm26.Rows(0)("PayeeState"))
			End If
			txtPayeePIN.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayeePIN")), "", objRsFm26.Rows(0)("PayeePIN"))
			txtPayeeEmail.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayeeEmailID")), "", objRsFm26.Rows(0)("PayeeEmailID"))
			txtPayeeMobileNo.Text = IIf(IsDBNull(objRsFm26.Rows(0)("PayeeMobileNo")), "", objRsFm26.Rows(0)("PayeeMobileNo"))
			cboTypeofPayment.Text = IIf(IsDBNull(objRsFm26.Rows(0)("NatureOfPayment")), "", objRsFm26.Rows(0)("NatureOfPayment"))
			' Val turns a null amount, read as "", into 0, so numeric boxes show "0" rather than
			' blank. Val also stops at the first character that is not numeric.
			txtPaymentCreadit.Text = Val(IIf(IsDBNull(objRsFm26.Rows(0)("TotalAmtCreadit")), "", objRsFm26.Rows(0)("TotalAmtCreadit")))
			cbo197deduct.Text = IIf(IsDBNull(objRsFm26.Rows(0)("Deduction197")), "", objRsFm26.Rows(0)("Deduction197"))
			txtDeduction197.Text = Val(IIf(IsDBNull(objRsFm26.Rows(0)("Deduction197Amt")), "", objRsFm26.Rows(0)("Deduction197Amt")))
			' The agreement date is copied only when it parses as a date; otherwise txtContactDate
			' keeps its earlier text.
			If IsDate(IIf(IsDBNull(objRsFm26.Rows(0)("AgreementDate")), "", objRsFm26.Rows(0)("AgreementDate")).ToString) = True Then
				txtContactDate.Text = IIf(IsDBNull(objRsFm26.Rows(0)("AgreementDate")), "", objRsFm26.Rows(0)("AgreementDate"))
			End If
			txtTotalvalue.Text = Val(IIf(IsDBNull(objRsFm26.Rows(0)("TotalValueContract")), "", objRsFm26.Rows(0)("TotalValueContract")))
			txtTotalAmtPaid.Text = Val(IIf(IsDBNull(objRsFm26.Rows(0)("TotalAmtPaid")), "", objRsFm26.Rows(0)("TotalAmtPaid")))
			txtTDS.Text = Val(IIf(IsDBNull(objRsFm26.Rows(0)("TDS")), "", objRsFm26.Rows(0)("TDS")))
			txtTDSPer.Text = Val(IIf(IsDBNull(objRsFm26.Rows(0)("TDSRate")), "", objRsFm26.Rows(0)("TDSRate")))
			txtInterest.Text = Val(IIf(IsDBNull(objRsFm26.Rows(0)("Interest")), "", objRsFm26.Rows(0)("Interest")))
			txtFee.Text = Val(IIf(IsDBNull(objRsFm26.Rows(0)("Fee")), "", objRsFm26.Rows(0)("Fee")))
			txtTotalPayment.Text = Val(IIf(IsDBNull(objRsFm26.Rows(0)("TotalPayement")), "", objRsFm26.Rows(0)("TotalPayement")))
			txtAckNo.Text = IIf(IsDBNull(objRsFm26.Rows(0)("AckNo")), "", objRsFm26.Rows(0)("AckNo"))
			' The flag is compared with the strings "True"/"False" when blnIsMySql is False, and
			' with 1/0 otherwise. A null or any other value leaves both option buttons as they
			' were.
			If blnIsMySql = False Then
				If Not IsDBNull(objRsFm26.Rows(0)("TaxApplicableCode")) Then
					If objRsFm26.Rows(0)("TaxApplicableCode") = "True" Then
						optMajor1.Checked = True
					ElseIf objRsFm26.Rows(0)("TaxApplicableCode") = "False" Then
						optMajor2.Checked = True
					End If
				End If
			Else
				If Not IsDBNull(objRsFm26.Rows(0)("TaxApplicableCode")) Then
					If objRsFm26.Rows(0)("TaxApplicableCode") = 1 Then
						optMajor1.Checked = True
					ElseIf objRsFm26.Rows(0)("TaxApplicableCode") = 0 Then
						optMajor2.Checked = True
					End If
				End If
			End If
			' "True" selects simultaneous e-tax and "False" selects e-tax payment, and each case
			' unticks the other box. Null or other values leave both checkboxes unchanged.
			If Not IsDBNull(objRsFm26.Rows(0)("PaymentMode")) Then
				If objRsFm26.Rows(0)("PaymentMode") = "True" Then
					chkSimultaneousetax.Checked = True
					chketaxPayment.Checked = False
				ElseIf objRsFm26.Rows(0)("PaymentMode") = "False" Then
					chketaxPayment.Checked = True
					chkSimultaneousetax.Checked = False
				End If
			End If
		End If

ExitPart:
		Exit Sub
ErrPart:
		MsgBox("Error at frmForm26QD: LoadForm26QD" & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume ExitPart
		
		
	End Sub
	
	''' <summary>
	''' The grid is emptied and then given two blank rows, so it always shows at least two rows. It
	''' grows by one row whenever the index reaches RowCount. For example, three detail rows fill
	''' rows 0 and 1, then i=2 is not less than 2, so RowCount becomes 3.
	''' </summary>
	Private Sub LoadForm26QDDetails()
		'Purpose        : Fill Grid with Challan Details for Selected Assessee
		'Arguments      : None
		'Am/Pm Called   : None
		
		Dim objRsFm26Det As DataTable
		' The loop counter is a Short, so a row count above 32767 overflows and goes to ErrPart.
		Dim i As Short
		Dim strSQL As String
		
		On Error GoTo ErrPart
		
		sprPaymentDetails_Sheet1.RowCount = 0
		sprPaymentDetails_Sheet1.RowCount = 2
		strSQL = "Select * From TDS_Form26QDDetails Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' And ForMonth='" & Replace(Me.cboMonth.Text, "'", "''") & "' "
		objRsFm26Det = Connect.GetTable(strSQL)
		For i = 0 To objRsFm26Det.Rows.Count - 1
			If CShort(i) >= sprPaymentDetails_Sheet1.RowCount Then
				sprPaymentDetails_Sheet1.RowCount = (sprPaymentDetails_Sheet1.RowCount + 1)
			End If
			' Columns 0, 2 and 3 pass through Val, so null amounts and rates show 0. The date
			' columns 1 and 4 take the raw text, so a null date shows blank.
			sprPaymentDetails_Sheet1.Cells.Item(i, 0).Text = Val(objRsFm26Det.Rows(i).Item("AmtPaid").ToString)
			sprPaymentDetails_Sheet1.Cells.Item(i, 1).Text = objRsFm26Det.Rows(i).Item("DateOfPayment").ToString
			sprPaymentDetails_Sheet1.Cells.Item(i, 2).Text = Val(objRsFm26Det.Rows(i).Item("Rate").ToString)
			sprPaymentDetails_Sheet1.Cells.Item(i, 3).Text = Val(objRsFm26Det.Rows(i).Item("AmountOfTaxDeducted").ToString)
			sprPaymentDetails_Sheet1.Cells.Item(i, 4).Text = objRsFm26Det.Rows(i).Item("DateOfDeduction").ToString
		Next i
		
ExitPart:
		Exit Sub
ErrPart:
		MsgBox("Error at frmForm26QD: LoadForm26QDDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume ExitPart
	End Sub
	
	Private Sub frmForm26QD_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		'Purpose        :   Set Form Size, Backcolor and Margins
		On Error GoTo ErrPart
		Dim sngLeft As Short
		Dim sngTop As Short
		Dim mInputMap As FarPoint.Win.Spread.InputMap
		
		MdiParent = MDIParent1
		' Both table checks run before any query on TDS_Form26QD or TDS_Form26QDDetails.
		Call CheckForm26QDDetailsTable()
		Call CheckForm26QDTable()
		
		mInputMap = New FarPoint.Win.Spread.InputMap
		' The InputMap created on the line above is replaced by the grid's own focused-mode map.
		' Because of this, the F2 binding changes the live map and F2 starts cell editing while
		' the grid has focus.
		mInputMap = sprPaymentDetails.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
		mInputMap.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
		
		' The tab control is sized to the MDI parent's width minus 30 at load time only; later
		' resizes do not change it.
		tab26QC.Width = MDIParent1.Width - 30
		txtDepositDate.Text = Date.Today.ToString("dd/MM/yyyy")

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
		btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
		btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
		btnEPaymentSubSequent.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
		btnDemandPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
		cmdFill1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
		cmdFill2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
		tab26QC.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
		tab26QC.BackgroundImageLayout = ImageLayout.Stretch
		' The year comes from the assessee index and the month is set to the abbreviated name of
		' today's month (for example "Jul" in an English culture). These two values are the keys
		' the loaders use in their WHERE clauses.
		lblFY.Text = frmAssesseeIndex.cboFY.Text
		cboMonth.Text = MonthName(Date.Today.Month, True)
		' The margin boxes show the values sngLeft and sngTop hold after GetMargin runs for
		' "Form26QD".
		Call GetMargin("Form26QD", sngLeft, sngTop)
		txtLeft.Text = CStr(sngLeft)
		txtTop.Text = CStr(sngTop)

		' The assessee name is appended to the caption each time Load runs.
		Me.Text = Me.Text & "- " & strAssesseeName

ExitPart:
		Exit Sub
ErrPart:
		MsgBox("Error at frmForm26QD_Load :  " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume ExitPart
	End Sub

	Private Sub btnPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPreview.Click
		'Purpose        :   Preview the form26 in Crystal Report Viewer.
		
		Dim margin As CrystalDecisions.Shared.PageMargins
		On Error GoTo ErrPart
		
		' Margins are written back only when blnMarginChange is set. Clearing the flag stops the
		' next preview from saving the same values again.
		If blnMarginChange = True Then
			Call AddUpdateMargin("Form26QD", Val(txtLeft.Text), Val(txtTop.Text))
			blnMarginChange = False
		End If
		
		' The previous report is disposed before a new one is created, so the shared ReportToView
		' never holds two documents.
		If ReportToView IsNot Nothing Then ReportToView.Dispose()
		ReportToView = Nothing
		ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
		' The template is read from the Reports folder under the startup path. Populate26QD is
		' called after the load and before the paper size and margins are set.
		ReportToView.Load(Application.StartupPath & "\Reports\Form26QD.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
		Call Populate26QD()

		ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
		' 56.7 is about 1440/25.4 twips per millimetre, so the boxes hold millimetres. For
		' example, 10 becomes 567 twips. The right and bottom margins are left at the structure's
		' default of zero.
		margin.leftMargin = Val(txtLeft.Text) * 56.7
		margin.topMargin = Val(txtTop.Text) * 56.7
		ReportToView.PrintOptions.ApplyPageMargins(margin)
		' frmPreview's viewer displays the same ReportToView object. The next preview disposes
		' that object and replaces it.
		frmPreview.CrystalReportViewer1.ReportSource = ReportToView
		frmPreview.Show()
		
ExitPart:
		Exit Sub
ErrPart:
		MsgBox("Error at frmForm26QD : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume ExitPart
		
	End Sub
End Class
