' Adds several pieces of behaviour to the non-salary TDS form: PAN-flag maintenance, hover styling
' for its buttons, reloading when the PAN-flag choice changes, clearing challan status for
' selected grid rows, opening the Form 131/16A screen, and print/export of the two spreadsheets.
' The database work builds SQL text against a per-tax-year transaction table and hands it to
' RunSql. TaxPro_TDS.blnIsMySql picks bracket or backtick quoting of the table name, and
' TaxPro_TDS.strTaxYear picks the table suffix. After changing rows, the handlers call
' LoadAllTransaction so the grids show the new state, and blnFormLoad keeps the PAN-flag handler
' from reloading while the form is still loading.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports System.Net.Mail
Imports FarPoint.Win.Spread
Imports System.Security.Cryptography

Partial Public Class frm140_NonSalaryTDS
	Inherits System.Windows.Forms.Form

#Region "To Rectify PAN Flag -430  def."

	''' <summary>
	''' Takes a caret-separated list of PANs and runs two complementary updates for the current
	''' assessee, quarter and return type. Qualifying rows whose PAN is outside the list get PANFlag
	''' 'Y', and rows whose PAN is inside it get 'N'. Rows with a placeholder or empty PAN are
	''' excluded from both statements and keep whatever flag they had. With an empty list, the IN
	''' clause becomes IN(''), which matches no qualifying row, so every qualifying row ends up 'Y'.
	''' </summary>
	Private Sub UpdatePANFlag(ByVal strInvalidPANList As String)
		Dim strTDSTransactionTable As String
		Dim strSql As String
		' SQL Server/Access-style brackets versus MySQL backticks; both statements below reuse
		' this quoted name, so it must match the engine in use.
		If TaxPro_TDS.blnIsMySql = False Then
			strTDSTransactionTable = "[TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "]"
		Else
			strTDSTransactionTable = "`TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "`"
		End If

		' Runs before any UPDATE is built or executed, so both statements target the transaction
		' table only after this check has been made.
		CheckTDSNonSalaryTDSTransactionTable("")

		Dim strQuarter As String = SqlText(cboQuarter.Text)
		Dim strReturnType As String = SqlText(cboReturnType.Text)
		' The caret is replaced after SqlText is applied, so the inserted quote-comma-quote
		' separators are not altered by it. For example, "AAAAA1111A^BBBBB2222B" becomes
		' AAAAA1111A','BBBBB2222B, which reads IN('AAAAA1111A','BBBBB2222B') inside the
		' surrounding quotes.
		Dim strPANList As String = SqlText(strInvalidPANList).Replace("^", "','")

		' For any return type other than Original, only rows whose UpdationMode is Add, PanUpdate
		' or Update are touched, so rows in other modes keep their existing flag.
		If cboReturnType.Text = "Original" Then
			' Str turns the assessee number into an unquoted numeric literal, with a leading space
			' for non-negative values, which SQL ignores.
			strSql = "Update " & strTDSTransactionTable & " Set PANFlag='Y' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & strQuarter & "' And ReturnType = '" & strReturnType & "' " _
					& " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " _
					& " And PAN Not IN( '" & strPANList & "')  "
		Else
			strSql = "Update " & strTDSTransactionTable & " Set PANFlag='Y' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & strQuarter & "' And ReturnType = '" & strReturnType & "'" _
					 & " And UpdationMode IN ('Add','PanUpdate','Update')" _
					 & " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " _
					 & " And PAN Not IN('" & strPANList & "')  "
		End If
		' The connection is checked once here; the second RunSql further down relies on this same
		' check.
		CheckDatabaseConnection()
		RunSql(strSql)

		' Second pass: the mirror of the first statement with IN instead of NOT IN. The two row
		' sets are disjoint, so together they give each qualifying row exactly one flag.
		If cboReturnType.Text = "Original" Then
			strSql = "Update " & strTDSTransactionTable & " Set PANFlag='N' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & strQuarter & "' And ReturnType = '" & strReturnType & "' " _
				   & " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " _
				   & " And PAN IN( '" & strPANList & "')  "
		Else
			strSql = "Update " & strTDSTransactionTable & " Set PANFlag='N' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & strQuarter & "' And ReturnType = '" & strReturnType & "'" _
					 & " And UpdationMode IN ('Add','PanUpdate','Update')" _
					 & " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " _
					 & " And PAN IN('" & strPANList & "')  "
		End If
		RunSql(strSql)

	End Sub

#End Region

#Region "Button Mouse Hover and Leave Events"
	''' <summary>
	''' Every hover/leave pair in this region follows the same pattern. The shared
	''' frmAssesseeIndex.btnImage supplies the picture: its Image is used while the pointer is over
	''' a button, and its BackgroundImage restores the normal look.
	''' </summary>
	Private Sub btnCancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseHover
		btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	''' <summary>
	''' Leave must restore the same BackgroundImage used elsewhere, or the button keeps its hover
	''' look after the pointer moves away.
	''' </summary>
	Private Sub btnCancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseLeave
		btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub


	Private Sub btnCancelDeductor_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelDeductor.MouseHover
		btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnCancelDeductor_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelDeductor.MouseLeave
		btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
		btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
		btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub


	Private Sub btnDownloadChallan_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDownloadChallan.MouseHover
		btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnDownloadChallan_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDownloadChallan.MouseLeave
		btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnF1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.MouseHover
		btnF1.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnF1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.MouseLeave
		btnF1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnF10_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF10.MouseHover
		btnF10.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnF10_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF10.MouseLeave
		btnF10.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnF11_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF11.MouseHover
		btnF11.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnF11_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF11.MouseLeave
		btnF11.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnF12_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.MouseHover
		btnF12.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnF12_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.MouseLeave
		btnF12.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnF2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF2.MouseHover
		btnF2.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnF2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF2.MouseLeave
		btnF2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnF3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.MouseHover
		btnF3.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnF3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.MouseLeave
		btnF3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnF4_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF4.MouseHover
		btnF4.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnF4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF4.MouseLeave
		btnF4.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnF5_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.MouseHover
		btnF5.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnF5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.MouseLeave
		btnF5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnF6_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF6.MouseHover
		btnF6.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnF6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF6.MouseLeave
		btnF6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnF7_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF7.MouseHover
		btnF7.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnF7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF7.MouseLeave
		btnF7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnF8_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF8.MouseHover
		btnF8.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnF8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF8.MouseLeave
		btnF8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnF9_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF9.MouseHover
		btnF9.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnF9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF9.MouseLeave
		btnF9.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnImportTextFile_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportTextFile.MouseHover
		btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnImportTextFile_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportTextFile.MouseLeave
		btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub


	Private Sub btnOk_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.MouseHover
		btnOk.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnOk_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.MouseLeave
		btnOk.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnOkDeductor_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOkDeductor.MouseHover
		btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnOkDeductor_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOkDeductor.MouseLeave
		btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

	Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
		btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
		btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub


	Private Sub btnVerifyChallan_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerifyChallan.MouseHover
		btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.Image
	End Sub

	Private Sub btnVerifyChallan_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerifyChallan.MouseLeave
		btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
	End Sub

#End Region

#Region "SelectedIndex changes for CboPanFlag"
	''' <summary>
	''' Ignored while blnFormLoad is set. Otherwise it works out whether the period boxes still hold
	''' the default range for the selected quarter and passes that result to LoadAllTransaction.
	''' </summary>
	Private Sub cboPANFlag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPANFlag.SelectedIndexChanged
		If blnFormLoad = True Then Exit Sub
		Dim blnIsChangedDefaultDate As Boolean
		' Index 0 spans the whole year, from 01/04 of the start year (first four characters of
		' lblFY) to 31/03 of the end year (last four characters). Indexes 1 to 3 are the first
		' three quarters of the start year. Index 4 is 01/01 to 31/03 of the end year. Any other
		' index, such as -1, matches no Case and leaves the flag False.
		Select Case cboQuarter.SelectedIndex()
			Case 0
				If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Strings.Right(lblFY.Text, 4) Then
					blnIsChangedDefaultDate = False
				Else
					blnIsChangedDefaultDate = True
				End If
			Case 1
				If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Strings.Left(lblFY.Text, 4) Then
					blnIsChangedDefaultDate = False
				Else
					blnIsChangedDefaultDate = True
				End If
			Case 2
				If mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Strings.Left(lblFY.Text, 4) Then
					blnIsChangedDefaultDate = False
				Else
					blnIsChangedDefaultDate = True
				End If
			Case 3
				If mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Strings.Left(lblFY.Text, 4) Then
					blnIsChangedDefaultDate = False
				Else
					blnIsChangedDefaultDate = True
				End If
			Case 4
				If mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Strings.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Strings.Right(lblFY.Text, 4) Then
					blnIsChangedDefaultDate = False
				Else
					blnIsChangedDefaultDate = True
				End If
		End Select
		LoadAllTransaction(blnIsChangedDefaultDate)
	End Sub
#End Region

#Region "To Clear the Challan Status for the selected transactio"
	''' <summary>
	''' Resets challan linkage for the selected grid rows. It needs both a quarter and a return type
	''' to be chosen. It reads IDs from column 0 of the rows that are selected and visible through
	''' the filter, sets TagedChallanID to 0 and ChallanStatus to 'NotPrepared', and then reloads
	''' the transactions.
	''' </summary>
	Private Sub ClearChallanStatusForSelectedTransactionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearChallanStatusForSelectedTransactionToolStripMenuItem.Click
		Dim lnSelectedRow As Integer
		Dim strSql As String

		If cboQuarter.SelectedIndex() = -1 Or cboReturnType.SelectedIndex = -1 Then
			MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
			Exit Sub
		End If
		Dim FilterView As HideRowFilter = CType(sprTransDetails_Sheet1.RowFilter, HideRowFilter)
		Dim filteredInRows As Integer()
		' GetIntersectedFilteredInRows gives the row indexes that pass the current column filters.
		' When it returns Nothing, the loop below falls back to scanning every non-empty row.
		filteredInRows = CType(FilterView, DefaultRowFilter).GetIntersectedFilteredInRows
		If MsgBox("Do you want to Clear the Challan Status for the Selected Records. This may create the Balance amount in the Challan to which it relates.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
			If cboReturnType.Text = "Revised" Then
				MsgBox("In case of Revised Return Challan status will be change only for the Newly Added Records only", MsgBoxStyle.Information)
			End If
			Dim strChallanIDs As String = ""
			Dim strIDList As String = ""
			' If nothing at all is selected, the handler exits without updating or reloading.
			If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
				If filteredInRows Is Nothing Then
					For lnSelectedRow = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
						If sprTransDetails_Sheet1.IsAnyCellInRowSelected(lnSelectedRow) = True Then
							If cboReturnType.Text = "Revised" Then
								' For Revised returns, only rows whose column 1 reads "Add" are
								' collected; all other selected rows are skipped, as the message
								' above tells the user.
								If sprTransDetails_Sheet1.Cells.Item(lnSelectedRow, 1).Text = "Add" Then
									If strIDList = "" Then
										strIDList = sprTransDetails_Sheet1.Cells.Item(lnSelectedRow, 0).Text
									Else
										strIDList = strIDList & ", " & sprTransDetails_Sheet1.Cells.Item(lnSelectedRow, 0).Text
									End If
								End If
							Else
								If strIDList = "" Then
									strIDList = sprTransDetails_Sheet1.Cells.Item(lnSelectedRow, 0).Text
								Else
									strIDList = strIDList & ", " & sprTransDetails_Sheet1.Cells.Item(lnSelectedRow, 0).Text
								End If
							End If
						End If
					Next lnSelectedRow
				Else
					' Walks only the filtered-in row indexes, so rows hidden by the filter are not
					' cleared even if they are inside a selected block.
					For i = 0 To filteredInRows.Length - 1
						If sprTransDetails_Sheet1.IsAnyCellInRowSelected(filteredInRows(i)) = True Then
							If cboReturnType.Text = "Revised" Then
								If sprTransDetails_Sheet1.Cells.Item(filteredInRows(i), 1).Text = "Add" Then
									If strIDList = "" Then
										strIDList = sprTransDetails_Sheet1.Cells.Item(filteredInRows(i), 0).Text
									Else
										strIDList = strIDList & ", " & sprTransDetails_Sheet1.Cells.Item(filteredInRows(i), 0).Text
									End If
								End If
							Else
								If strIDList = "" Then
									strIDList = sprTransDetails_Sheet1.Cells.Item(filteredInRows(i), 0).Text
								Else
									strIDList = strIDList & ", " & sprTransDetails_Sheet1.Cells.Item(filteredInRows(i), 0).Text
								End If
							End If
						End If
					Next
				End If

				If strIDList <> "" Then
					Dim lstIDs As New System.Collections.Generic.List(Of String)
					' Rebuilds the list from values that parse as Long, so the IN clause holds
					' only integer literals. For example, "12, 15, x" becomes "12, 15". If no
					' value parses, no UPDATE is run.
					For Each strID As String In strIDList.Split(","c)
						Dim lnID As Long
						If Long.TryParse(strID.Trim(), lnID) Then lstIDs.Add(lnID.ToString())
					Next
					strIDList = String.Join(", ", lstIDs)
					If strIDList <> "" Then
						If TaxPro_TDS.blnIsMySql = False Then
							' TagedChallanID 0 detaches the row from its challan, which is why the
							' confirmation warns that the challan may be left with a balance.
							strSql = "Update [TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "] Set TagedChallanID=0 , ChallanStatus='NotPrepared' Where ID IN(" & strIDList & ")"
							RunSql(strSql)
						Else
							strSql = "Update `TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "` Set TagedChallanID=0 , ChallanStatus='NotPrepared' Where ID IN(" & strIDList & ")"
							RunSql(strSql)
						End If
					End If
				End If
				' Runs whenever some rows were selected, even if no ID qualified, so the grid
				' refreshes and the message appears either way.
				Call LoadAllTransaction(False)
				MsgBox("Challan Status Updated for the selected records.")
			Else
				Exit Sub
			End If
		Else
			Exit Sub
		End If

	End Sub

#Region "Goto Form-131_16A"
	''' <summary>
	''' Opens Form 131/16A as a child of the same MDI parent, set to the current assessee. The
	''' corporate option is set after Show. The quarter is copied across unless it is empty or
	''' "All".
	''' </summary>
	Private Sub btnF11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF11.Click
		Dim frm = New frmForm131_16A()
		frm.MdiParent = Me.MdiParent
		frm.lblAssesseeNo.Text = TaxPro_TDS.lnAssesseeNo
		frm.Show()
		frm.BringToFront()
		frm.radCorporate.Checked = True
		If cboQuarter.Text <> "" And cboQuarter.Text <> "All" Then
			frm.cboQuarter.Text = cboQuarter.Text
		End If
	End Sub
#End Region

#End Region

#Region "Spread Events"
	Private Sub sprChallan_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprChallan.Advance
		' Moving forward past the last cell adds a blank row, so the challan sheet grows as the
		' user tabs through it.
		If e.AdvanceNext = True Then sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
	End Sub
	Private Sub PreviewPrintTableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewPrintTableToolStripMenuItem.Click
		' The print title combines deductor, financial year, quarter and return type from the
		' form's current values, so it reflects whatever is selected at the time of printing.
		PrintSpreadSheet(sprTransDetails, "TDS Transaction - Deductor : " & lblDeductorName.Text & " - F.Y. " & lblFY.Text & " - Quarter : " & cboQuarter.Text & " - " & cboReturnType.Text, "TaxPro e-TDS")
	End Sub
	Private Sub PreviewPrintTableToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewPrintTableToolStripMenuItem1.Click
		PrintSpreadSheet(sprChallan, "Challan Details - Deductor : " & lblDeductorName.Text & " - F.Y. " & lblFY.Text & " - Quarter : " & cboQuarter.Text & " - " & cboReturnType.Text, "TaxPro e-TDS")
	End Sub
	Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
		' Exports the transaction grid; the handler below does the same for the challan grid.
		ExportSpreadsheetToExcel(sprTransDetails)
	End Sub
	Private Sub ExportToExcelToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem1.Click
		ExportSpreadsheetToExcel(sprChallan)
	End Sub
#End Region

	Private Sub txtPRMobileNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
	End Sub
	Private Sub DownloadChallanFileExternallyWithIEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		DownLoadCINFileIE()
	End Sub
End Class
