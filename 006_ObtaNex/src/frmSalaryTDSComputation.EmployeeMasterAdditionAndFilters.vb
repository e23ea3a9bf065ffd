' Adds salary employees from the year's annual salary TDS transaction table to the deductee
' master, and reacts to filter changes on the computation form. AddDeducteeToDeducteeMasterSal
' reads distinct employees for the current assessee and return type and appends the ones not yet
' in TDS_DeducteeDetails for form 24Q. It saves them, copies the master names back onto the
' transaction rows by PAN, and reloads the master. Every query has a SQL Server branch and a MySQL
' branch chosen by blnIsMySql, and SqlText escapes text for whichever one is active. The quarter,
' branch, challan and PAN-flag handlers do nothing while blnFormLoad is set; otherwise they set or
' compare the period dates and call LoadAllTransaction.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient

Partial Public Class frmSalaryTDSComputation
	Inherits System.Windows.Forms.Form

#Region "-- Member Variables--"

#End Region

#Region "-- Subs --"

	''' <summary>
	''' Works in two passes: employees with a usable PAN, then employees whose PAN is blank or one
	''' of the placeholder values. After that it renames transaction rows to match the master and
	''' reloads the master list.
	''' </summary>
	Private Sub AddDeducteeToDeducteeMasterSal()
		Dim ds As New DataSet
		Dim dt As New DataTable
		Dim strSelect As String
		Dim dr As DataRow
		Dim strTableName As String
		Dim strPanOld As String = ""
		Dim strPan As String

		DataGateway.CheckDatabaseConnection()

		' Filters on AssesseeNo -1 to get the column layout of TDS_DeducteeDetails; the rows added
		' below are saved through the same select text.
		strSelect = "Select * From TDS_DeducteeDetails Where AssesseeNo=-1"
		dt = GetTable(strSelect)

		' This is a string comparison, so "2019-2020" picks the ...New_ table and "2017-2018"
		' picks the older one. The year text becomes part of the table name, quoted with brackets
		' for SQL Server or backticks for MySQL.
		If lblFY.Text >= "2018-2019" Then
			If blnIsMySql = False Then
				strTableName = "[TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text & "]"
			Else
				strTableName = "`TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text & "`"
			End If
		Else
			If blnIsMySql = False Then
				strTableName = "[TDS_AnnualSalaryTDSTransaction_" & lblFY.Text & "]"
			Else
				strTableName = "`TDS_AnnualSalaryTDSTransaction_" & lblFY.Text & "`"
			End If
		End If

		' Selects PAN holders for this assessee and return type whose PAN is not already on a 24Q
		' deductee of the same assessee. Placeholder PANs are excluded on both sides.
		If blnIsMySql = False Then
			strSelect = "Select Distinct PAN, EmployeeName,PANFlag From " & strTableName & _
						"Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType='" & SqlText(cboReturnType.Text) & "' " & _
						"And PAN NOT IN( " & _
						" Select Distinct PAN From TDS_DeducteeDetails " & _
						"Where AssesseeNo = " & lblAssesseeNo.Text & " " & _
						"And FormNo='24Q' " & _
						"And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & _
						") " & _
						"And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & _
						"Order By PAN "
			' DISTINCT covers the whole PAN, EmployeeName, PANFlag triple, so one PAN can come
			' back on several rows. Because the rows are ordered by PAN, comparing with strPanOld
			' keeps only the first row of each PAN.
			Dim dr11 As SqlDataReader = GetReader(strSelect)
			While dr11.Read
				strPan = dr11.Item("PAN")
				If strPan <> strPanOld Then
					dr = dt.NewRow
					' Val turns a non-numeric label into 0 rather than raising an error.
					dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
					dr.Item("DeducteeName") = dr11.Item("EmployeeName")
					dr.Item("PAN") = strPan
					dr.Item("Address1") = ""
					dr.Item("Address2") = ""
					dr.Item("Address3") = ""
					dr.Item("FormNo") = "24Q"
					dr.Item("Pin") = ""
					dr.Item("DeducteeID") = ""

					' The status label is chosen from the fourth character of the PAN; letters not
					' listed, and "G", leave Status empty. For example, ABCPX1234Y gives
					' "Individual".
					Select Case Mid(strPan, 4, 1)
						Case "A"
							dr.Item("Status") = "AOP"
						Case "B"
							dr.Item("Status") = "BOI"
						Case "C"
							dr.Item("Status") = "Private Company"
						Case "F"
							dr.Item("Status") = "Firm"
						Case "G"
							dr.Item("Status") = ""
						Case "H"
							dr.Item("Status") = "HUF"
						Case "L"
							dr.Item("Status") = "Local Authority"
						Case "J"
							dr.Item("Status") = "Artificial Juridical Person"
						Case "P"
							dr.Item("Status") = "Individual"
						Case "T"
							dr.Item("Status") = "AOP (Trusts)"
						Case Else
							dr.Item("Status") = ""
					End Select

					dr.Item("Sex") = ""
					dr.Item("DOB") = ""
					dr.Item("Designation") = ""
					dr.Item("JoiningDate") = ""
					dr.Item("LeavingDate") = ""
					dr.Item("Branch") = ""
					dr.Item("ResStatus") = "Resident"

					' A null PANFlag is treated as "", so only an explicit "Y" marks the new
					' deductee as PAN-verified.
					If IIf(IsDBNull(dr11.Item("PANFlag")) = True, "", dr11.Item("PANFlag")) = "Y" Then
						dr.Item("PANVerified") = 1
					Else
						dr.Item("PANVerified") = 0
					End If

					dt.Rows.Add(dr)
				End If
				strPanOld = strPan
			End While
			dr11.Close()
		Else
			' Same selection as the SQL Server branch, using IFNULL in place of ISNULL.
			strSelect = "Select Distinct PAN, EmployeeName,PANFlag From " & strTableName & _
						"Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType='" & SqlText(cboReturnType.Text) & "' " & _
						"And PAN NOT IN( " & _
						" Select Distinct PAN From TDS_DeducteeDetails " & _
						"Where AssesseeNo = " & lblAssesseeNo.Text & " " & _
						"And FormNo='24Q' " & _
						"And IFNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & _
						") " & _
						"And IFNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & _
						"Order By PAN "
			Dim dr12 As MySqlDataReader = GetReaderMysql(strSelect)
			While dr12.Read
				strPan = dr12.Item("PAN")
				' Keeps the first row for each PAN, in the same way as the SQL Server loop.
				If strPan <> strPanOld Then
					dr = dt.NewRow
					dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
					dr.Item("DeducteeName") = dr12.Item("EmployeeName")
					dr.Item("PAN") = strPan
					dr.Item("Address1") = ""
					dr.Item("Address2") = ""
					dr.Item("Address3") = ""
					dr.Item("FormNo") = "24Q"
					dr.Item("Pin") = ""
					dr.Item("DeducteeID") = ""

					Select Case Mid(strPan, 4, 1)
						Case "A"
							dr.Item("Status") = "AOP"
						Case "B"
							dr.Item("Status") = "BOI"
						Case "C"
							dr.Item("Status") = "Private Company"
						Case "F"
							dr.Item("Status") = "Firm"
						Case "G"
							dr.Item("Status") = ""
						Case "H"
							dr.Item("Status") = "HUF"
						Case "L"
							dr.Item("Status") = "Local Authority"
						Case "J"
							dr.Item("Status") = "Artificial Juridical Person"
						Case "P"
							dr.Item("Status") = "Individual"
						Case "T"
							dr.Item("Status") = "AOP (Trusts)"
						Case Else
							dr.Item("Status") = ""
					End Select

					dr.Item("Sex") = ""
					dr.Item("DOB") = ""
					dr.Item("Designation") = ""
					dr.Item("JoiningDate") = ""
					dr.Item("LeavingDate") = ""
					dr.Item("Branch") = ""
					dr.Item("ResStatus") = "Resident"

					If IIf(IsDBNull(dr12.Item("PANFlag")) = True, "", dr12.Item("PANFlag")) = "Y" Then
						dr.Item("PANVerified") = 1
					Else
						dr.Item("PANVerified") = 0
					End If

					dt.Rows.Add(dr)
				End If
				strPanOld = strPan
			End While
			dr12.Close()
		End If
		strSelect = "Select * From TDS_DeducteeDetails Where AssesseeNo=-1"
		' Writes the PAN-holder rows before the second pass, so the no-PAN query's subquery
		' already sees them.
		UpdateDataSet(strSelect, dt)
		' Marks the saved rows as unchanged so that the second UpdateDataSet call on the same
		' table does not insert them again.
		dt.AcceptChanges()

		Dim strDeducteeNameNotPan As String = ""
		Dim strDeducteeNamePreviousNotPan As String = ""
		' Second pass: employees whose PAN is empty, null or a placeholder. They are matched
		' against existing 24Q deductees by name, because there is no usable PAN to match on.
		If blnIsMySql = False Then
			strSelect = "Select Distinct EmployeeName,PAN From " & strTableName & " " & _
						"Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType='" & SqlText(cboReturnType.Text) & "' " & _
						"And EmployeeName NOT IN( " & _
						" Select Distinct DeducteeName From TDS_DeducteeDetails " & _
						"Where AssesseeNo = " & lblAssesseeNo.Text & " " & _
						"And FormNo='24Q' " & _
						"And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & _
						") " & _
						"And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & _
						"Order By EmployeeName "
			Dim dr11 As SqlDataReader = GetReader(strSelect)
			While dr11.Read
				strDeducteeNameNotPan = IIf(IsDBNull(dr11.Item("EmployeeName")) = True, "", dr11.Item("EmployeeName"))
				' Rows are ordered by EmployeeName, so a name listed with several placeholder PANs
				' is added once, with the PAN from its first row. A null name becomes "" and is
				' compared like any other name.
				If strDeducteeNameNotPan <> strDeducteeNamePreviousNotPan Then
					dr = dt.NewRow
					dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
					dr.Item("DeducteeName") = strDeducteeNameNotPan
					' The placeholder PAN is stored as read; these deductees are never marked
					' verified, and their Status stays empty.
					dr.Item("PAN") = IIf(IsDBNull(dr11.Item("PAN")) = True, "", dr11.Item("PAN"))
					dr.Item("Address1") = ""
					dr.Item("Address2") = ""
					dr.Item("Address3") = ""
					dr.Item("FormNo") = "24Q"
					dr.Item("Pin") = ""
					dr.Item("DeducteeID") = ""
					dr.Item("Status") = ""
					dr.Item("Sex") = ""
					dr.Item("DOB") = ""
					dr.Item("Designation") = ""
					dr.Item("JoiningDate") = ""
					dr.Item("LeavingDate") = ""
					dr.Item("Branch") = ""
					dr.Item("ResStatus") = "Resident"
					dr.Item("PANVerified") = 0
					dt.Rows.Add(dr)
				End If
				strDeducteeNamePreviousNotPan = strDeducteeNameNotPan
			End While
			dr11.Close()
		Else
			strSelect = "Select Distinct EmployeeName,PAN From " & strTableName & " " & _
						"Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType='" & SqlText(cboReturnType.Text) & "' " & _
						"And EmployeeName NOT IN( " & _
						" Select Distinct DeducteeName From TDS_DeducteeDetails " & _
						"Where AssesseeNo = " & lblAssesseeNo.Text & " " & _
						"And FormNo='24Q' " & _
						"And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & _
						") " & _
						"And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & _
						"Order By EmployeeName "
			Dim dr12 As MySqlDataReader = GetReaderMysql(strSelect)
			While dr12.Read
				strDeducteeNameNotPan = IIf(IsDBNull(dr12.Item("EmployeeName")) = True, "", dr12.Item("EmployeeName"))
				' Deduplicates by name, as in the SQL Server loop.
				If strDeducteeNameNotPan <> strDeducteeNamePreviousNotPan Then
					dr = dt.NewRow
					dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
					dr.Item("DeducteeName") = strDeducteeNameNotPan
					dr.Item("PAN") = IIf(IsDBNull(dr12.Item("PAN")) = True, "", dr12.Item("PAN"))
					dr.Item("Address1") = ""
					dr.Item("Address2") = ""
					dr.Item("Address3") = ""
					dr.Item("FormNo") = "24Q"
					dr.Item("Pin") = ""
					dr.Item("DeducteeID") = ""
					dr.Item("Status") = ""
					dr.Item("Sex") = ""
					dr.Item("DOB") = ""
					dr.Item("Designation") = ""
					dr.Item("JoiningDate") = ""
					dr.Item("LeavingDate") = ""
					dr.Item("Branch") = ""
					dr.Item("ResStatus") = "Resident"
					dr.Item("PANVerified") = 0
					dt.Rows.Add(dr)
				End If
				strDeducteeNamePreviousNotPan = strDeducteeNameNotPan
			End While
			dr12.Close()
		End If
		strSelect = "Select * From TDS_DeducteeDetails Where AssesseeNo=-1"
		' Saves the no-PAN deductees. AcceptChanges then leaves dt with no pending changes.
		UpdateDataSet(strSelect, dt)
		dt.AcceptChanges()

		Dim strSource2 As String

		strSource2 = "TDS_DeducteeDetails"
		' Copies DeducteeName from the 24Q master onto every transaction row of this assessee
		' whose real PAN matches and whose name differs. Edits made to master names therefore
		' reach the salary rows.
		If blnIsMySql = False Then
			strSelect = "UPDATE " & strTableName & " " & _
						"SET " & strTableName & ".EmployeeName = " & strSource2 & ".DeducteeName " & _
						"FROM " & strTableName & " " & _
						"INNER JOIN " & strSource2 & " " & _
						"ON " & "ISNULL(" & strTableName & ".PAN,'') = ISNULL(" & strSource2 & ".PAN,'')" & _
						" AND " & strTableName & ".AssesseeNo = " & strSource2 & ".AssesseeNo " & _
						"WHERE " & strTableName & ".AssesseeNo = " & lblAssesseeNo.Text & " " & _
						"AND " & strSource2 & ".AssesseeNo = " & lblAssesseeNo.Text & " " & _
						"AND ISNULL(" & strTableName & ".PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & _
						"AND ISNULL(" & strSource2 & ".PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & _
						"AND ISNULL(" & strTableName & ".EmployeeName,'') <> ISNULL(" & strSource2 & ".DeducteeName,'') " & _
						"AND " & strSource2 & ".FormNo = '24Q'"
			RunSql(strSelect)
		Else
			' MySQL multi-table UPDATE form. The assessee filters sit in the JOIN condition
			' instead of the WHERE clause, but the rows updated are the same.
			strSelect = "UPDATE " & strTableName & " A " & _
						"JOIN " & strSource2 & " B ON IFNULL(A.PAN,'') = IFNULL(B.PAN,'') " & _
						"AND A.AssesseeNo = B.AssesseeNo AND A.AssesseeNo = " & lblAssesseeNo.Text & " AND B.AssesseeNo = " & lblAssesseeNo.Text & " " & _
						"SET A.EmployeeName = B.DeducteeName " & _
						"WHERE IFNULL(A.PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & _
						"AND IFNULL(B.PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & _
						"AND IFNULL(A.EmployeeName,'') <> IFNULL(B.DeducteeName,'') " & _
						"AND B.FormNo = '24Q'"
			RunSql(strSelect)
		End If

		' Refreshes the deductee master view so that it shows the rows just added.
		LoadDeducteeMaster()
	End Sub

	''' <summary>
	''' Escapes text before it is spliced into SQL: for SQL Server it doubles each single quote
	''' (O'Neil becomes O''Neil), for MySQL it uses MySqlHelper.EscapeString. Nothing gives "".
	''' </summary>
	Private Function SqlText(ByVal strValue As String) As String
		If strValue Is Nothing Then Return ""
		If blnIsMySql = False Then Return strValue.Replace("'", "''")
		Return MySqlHelper.EscapeString(strValue)
	End Function

	Private Sub cboChallanID_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboChallanID.SelectedIndexChanged
		' Any runtime error jumps to ErrHandler, which shows the message and leaves through
		' ExitSub.
		On Error GoTo ErrHandler
		' Skips reloading while the form is still filling its controls.
		If blnFormLoad = True Then Exit Sub

		Dim Flag As Boolean
		' Flag becomes True when the period dates differ from the standard range of the selected
		' quarter. With FY "2019-2020" and index 0, the standard range is 01/04/2019 to
		' 31/03/2020; anything else sets Flag.
		Select Case cboQuarter.SelectedIndex
			Case 0
				If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And _
				mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
					Flag = False
				Else
					Flag = True
				End If
			Case 1
				If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And _
				mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
					Flag = False
				Else
					Flag = True
				End If
			Case 2
				If mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And _
				mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
					Flag = False
				Else
					Flag = True
				End If
			Case 3

				If mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And _
				mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
					Flag = False
				Else
					Flag = True
				End If
			' The last quarter takes its year from the right of the FY text: 01/01/2020 to
			' 31/03/2020 for "2019-2020".
			Case 4
				If mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) And _
				mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
					Flag = False
				Else
					Flag = True
				End If
		End Select

		' An index outside 0-4 matches no case, so Flag keeps its default of False.
		LoadAllTransaction(Flag)

ExitSub:
		Exit Sub
ErrHandler:
		MsgBox("Error at frmSalaryTDSComputation : cboChallanID_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume ExitSub
	End Sub

	Private Sub cboPANFlag_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPANFlag.SelectedIndexChanged
		On Error GoTo ErrHandler
		If blnFormLoad = True Then Exit Sub

		Dim Flag As Boolean

		' Same period check as the challan handler, run again after the PAN flag filter changes.
		Select Case cboQuarter.SelectedIndex
			Case 0
				If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And _
				mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
					Flag = False
				Else
					Flag = True
				End If
			Case 1
				If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And _
				mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
					Flag = False
				Else
					Flag = True
				End If
			Case 2
				If mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And _
				mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
					Flag = False
				Else
					Flag = True
				End If
			Case 3
				If mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And _
				mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
					Flag = False
				Else
					Flag = True
				End If
			Case 4
				If mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) And _
				mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
					Flag = False
				Else
					Flag = True
				End If
		End Select

		' Reloads the grid with the PAN filter applied, still honouring any custom period range.
		LoadAllTransaction(Flag)

ExitSub:
		Exit Sub
ErrHandler:
		MsgBox("Error at frmSalaryTDSComputation : cboPANFlag_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume ExitSub
	End Sub

	''' <summary>
	''' Resets the period fields to the standard dates of the chosen quarter, then reloads
	''' everything that depends on the period.
	''' </summary>
	Private Sub cboQuarter_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboQuarter.SelectedIndexChanged
		On Error GoTo ErrHandler

		If blnFormLoad = True Then Exit Sub
		Select Case cboQuarter.SelectedIndex
			Case 0
				mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
				mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
			Case 1
				' The import button is shown for quarters 1-4; index 0 leaves its visibility
				' unchanged.
				btnImportTextFile.Visible = True
				mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
				mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
			Case 2
				btnImportTextFile.Visible = True
				mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
				mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
			Case 3
				btnImportTextFile.Visible = True
				mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
				mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
			Case 4
				btnImportTextFile.Visible = True
				mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
				mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
		End Select
		' Clears the previous acknowledgement number, which belongs to a single return period.
		txtPreviousAckNo.Text = ""
		LoadDeductorInfo()
		LoadChallanDetails()
		' Passes False because the dates now match the quarter's standard range exactly.
		LoadAllTransaction(False)

ExitSub:
		Exit Sub
ErrHandler:
		MsgBox("Error at frmSalaryTDSComputation : cboQuarter_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume ExitSub
	End Sub

	''' <summary>
	''' A branch change reloads the challans and transactions but leaves the period dates as they
	''' are.
	''' </summary>
	Private Sub cboBranch_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
		On Error GoTo ErrHandler
		If blnFormLoad = True Then Exit Sub

		' Challans are reloaded before transactions, in the same order the quarter handler uses.
		LoadChallanDetails()
		LoadAllTransaction(False)

ExitSub:
		Exit Sub
ErrHandler:
		MsgBox("Error at frmSalaryTDSComputation : cboBranch_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume ExitSub
	End Sub

#End Region

End Class
