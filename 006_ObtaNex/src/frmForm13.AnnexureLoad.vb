' Fills the form's grid sheets from database tables keyed by assessee number and assessment year.
' Each loader calls DataGateway.CheckDatabaseConnection, then a table-check method, then clears
' its sheet. It then selects the rows matching the WHERE clause from AssesseeAYFilter and copies
' each row into the sheet, adding sheet rows when records outnumber them. Null text fields become
' empty cells, while null amounts go through Val and show as 0. A failure inside a loader is shown
' in a message box and ends that loader, so the sheet keeps whatever rows were filled before the
' failure.
Imports System.Data.SqlClient

Partial Public Class frmForm13
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Loads point VII rows: the assessment year as text and five amounts, one record per sheet row
	''' in the order the query returns them.
	''' </summary>
	Private Sub LoadForm13SprVIIDetails()
		On Error GoTo PROC_ERR

		Dim strQuery As String
		Dim rsProfile As New DataTable
		Dim i As Integer
		Dim rowData As DataRow

		DataGateway.CheckDatabaseConnection()
		' Runs before the select so the query does not fail when the table has never been created.
		checkForm13SprVIIDetailsTable()

		' Clears the whole sheet first so values from a previously shown assessee or year do not
		' remain; the row count is not reduced, so surplus rows stay blank.
		sprPointVII_Sheet1.ClearRange(0, 0, sprPointVII_Sheet1.RowCount, sprPointVII_Sheet1.ColumnCount, True)
		strQuery = "Select * From TDS_Form13SprVIIDetails Where " & AssesseeAYFilter()

		rsProfile = Connect.GetTable(strQuery)
		If rsProfile.Rows.Count > 0 Then
			For i = 0 To rsProfile.Rows.Count - 1
				rowData = rsProfile.Rows(i)

				' The index rises by one per record, so adding a single row is enough. A sheet of
				' 5 rows receiving 7 records gains rows at i = 5 and i = 6.
				If i >= sprPointVII_Sheet1.RowCount Then
					sprPointVII_Sheet1.RowCount += 1
				End If
				' The year label is copied as text, not through Val, so a null year leaves the
				' cell empty instead of showing 0.
				sprPointVII_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rowData.Item("AssementYear")), "", rowData.Item("AssementYear"))
				' A null amount becomes "" and Val turns that into 0, so blank amounts are shown
				' as 0 rather than left empty.
				sprPointVII_Sheet1.Cells(i, 1).Text = Val(IIf(IsDBNull(rowData.Item("TotalPayment")), "", rowData.Item("TotalPayment")))
				sprPointVII_Sheet1.Cells(i, 2).Text = Val(IIf(IsDBNull(rowData.Item("TotalPaidAdvTax")), "", rowData.Item("TotalPaidAdvTax")))
				sprPointVII_Sheet1.Cells(i, 3).Text = Val(IIf(IsDBNull(rowData.Item("CreditClaimTDS")), "", rowData.Item("CreditClaimTDS")))
				sprPointVII_Sheet1.Cells(i, 4).Text = Val(IIf(IsDBNull(rowData.Item("CreditClaimTCS")), "", rowData.Item("CreditClaimTCS")))
				sprPointVII_Sheet1.Cells(i, 5).Text = Val(IIf(IsDBNull(rowData.Item("TaxPaidSATax")), "", rowData.Item("TaxPaidSATax")))
				sprPointVII_Sheet1.Cells(i, 6).Text = Val(IIf(IsDBNull(rowData.Item("NoticeTaxPaid")), "", rowData.Item("NoticeTaxPaid")))
			Next i
		End If

PROC_EXIT:
		Exit Sub

PROC_ERR:
		MsgBox("Error at frmForm13: LoadForm13SprVIIDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		' Resume jumps to the exit label and ends the sub, so later records are not loaded after
		' an error.
		Resume PROC_EXIT

	End Sub

	''' <summary>
	''' Creates the point VII table if it does not exist yet. Its columns are the ones the loader
	''' reads, plus AssesseeNo and AY used by the filter.
	''' </summary>
	Private Sub checkForm13SprVIIDetailsTable()
		On Error GoTo PROC_ERR

		Dim strQuery As String
		Dim tableName As String
		Dim rsCheckTable As SqlClient.SqlDataReader

		tableName = "TDS_Form13SprVIIDetails"

		' On SQL Server the code looks the table up by name in sys.Tables and creates it only when
		' it is absent; on MySQL it relies on CREATE TABLE IF NOT EXISTS.
		If TaxPro_TDS.blnIsMySql = False Then
			strQuery = "Select * from sys.Tables where name ='" & tableName & "'"

			rsCheckTable = Connect.GetReader(strQuery)

			' The reader is closed on both paths before anything else runs, so it is not left open
			' when the method exits or issues the CREATE.
			If rsCheckTable.HasRows Then
				rsCheckTable.Close()
				Exit Sub
			End If
			rsCheckTable.Close()

			strQuery = "CREATE TABLE [dbo].[" & tableName & "](" & _
				"[AssesseeNo] [bigint] NOT NULL," & _
				"[AY] [nvarchar](50) NULL," & _
				"[AssementYear] [nvarchar](50) NULL," & _
				"[TotalPayment] [float] NULL," & _
				"[TotalPaidAdvTax] [float] NULL," & _
				"[CreditClaimTDS] [float] NULL," & _
				"[CreditClaimTCS] [float] NULL," & _
				"[TaxPaidSATax] [float] NULL," & _
				"[NoticeTaxPaid] [float] NULL" & _
				") ON [PRIMARY]"
			Connect.RunSqlResumeNext(strQuery)
		Else
			' MySQL skips creation itself when the table exists, so no separate lookup is needed;
			' Double takes the place of SQL Server's float for amounts.
			strQuery = "CREATE TABLE IF NOT EXISTS " & tableName & "(" & _
				"AssesseeNo bigint NOT NULL," & _
				"AY nvarchar(50) NULL," & _
				"AssementYear nvarchar(50) NULL," & _
				"TotalPayment Double NULL," & _
				"TotalPaidAdvTax Double NULL," & _
				"CreditClaimTDS Double NULL," & _
				"CreditClaimTCS Double NULL," & _
				"TaxPaidSATax Double NULL," & _
				"NoticeTaxPaid Double NULL" & _
				")"
			Connect.RunSqlResumeNext(strQuery)
		End If

PROC_EXIT:
		Exit Sub

PROC_ERR:
		MsgBox("Error at frmForm13: checkForm13SprVIIDetailsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume PROC_EXIT

	End Sub

	''' <summary>
	''' Loads point VIII rows. It follows the same steps as the point VII loader, with the
	''' previous-year label as text and five figures.
	''' </summary>
	Private Sub LoadForm13SprVIIIDetails()
		On Error GoTo PROC_ERR

		Dim strQuery As String
		Dim rsProfile As New DataTable
		Dim i As Integer
		Dim rowData As DataRow

		DataGateway.CheckDatabaseConnection()
		checkForm13SprVIIIDetailsTable()

		sprPointVIII_Sheet1.ClearRange(0, 0, sprPointVIII_Sheet1.RowCount, sprPointVIII_Sheet1.ColumnCount, True)
		strQuery = "Select * From TDS_Form13SprVIIIDetails Where " & AssesseeAYFilter()

		rsProfile = Connect.GetTable(strQuery)
		If rsProfile.Rows.Count > 0 Then
			For i = 0 To rsProfile.Rows.Count - 1
				rowData = rsProfile.Rows(i)

				If i >= sprPointVIII_Sheet1.RowCount Then
					sprPointVIII_Sheet1.RowCount += 1
				End If
				sprPointVIII_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rowData.Item("PreviousYear")), "", rowData.Item("PreviousYear"))
				sprPointVIII_Sheet1.Cells(i, 1).Text = Val(IIf(IsDBNull(rowData.Item("GrossSales")), "", rowData.Item("GrossSales")))
				sprPointVIII_Sheet1.Cells(i, 2).Text = Val(IIf(IsDBNull(rowData.Item("GPInRupees")), "", rowData.Item("GPInRupees")))
				' Percentage columns are also passed through Val, so a null percentage shows as 0.
				sprPointVIII_Sheet1.Cells(i, 3).Text = Val(IIf(IsDBNull(rowData.Item("GPInPercent")), "", rowData.Item("GPInPercent")))
				sprPointVIII_Sheet1.Cells(i, 4).Text = Val(IIf(IsDBNull(rowData.Item("NPInRupees")), "", rowData.Item("NPInRupees")))
				sprPointVIII_Sheet1.Cells(i, 5).Text = Val(IIf(IsDBNull(rowData.Item("NPInPercent")), "", rowData.Item("NPInPercent")))
			Next i
		End If

PROC_EXIT:
		Exit Sub

PROC_ERR:
		MsgBox("Error at frmForm13: LoadForm13SprVIIIDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume PROC_EXIT

	End Sub

	''' <summary>
	''' Loads point IX rows: a year or period label as text and five payable or paid amounts.
	''' </summary>
	Private Sub LoadForm13SprIXDetails()
		On Error GoTo PROC_ERR

		Dim strQuery As String
		Dim rsProfile As New DataTable
		Dim i As Integer
		Dim rowData As DataRow

		DataGateway.CheckDatabaseConnection()
		checkForm13SprIXDetailsTable()

		sprPointIX_Sheet1.ClearRange(0, 0, sprPointIX_Sheet1.RowCount, sprPointIX_Sheet1.ColumnCount, True)
		strQuery = "Select * From TDS_Form13SprIXDetails Where " & AssesseeAYFilter()

		rsProfile = Connect.GetTable(strQuery)
		If rsProfile.Rows.Count > 0 Then
			For i = 0 To rsProfile.Rows.Count - 1
				rowData = rsProfile.Rows(i)

				If i >= sprPointIX_Sheet1.RowCount Then
					sprPointIX_Sheet1.RowCount += 1
				End If
				sprPointIX_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rowData.Item("AssementYearPeriod")), "", rowData.Item("AssementYearPeriod"))
				sprPointIX_Sheet1.Cells(i, 1).Text = Val(IIf(IsDBNull(rowData.Item("AmtPayableAdvTax")), "", rowData.Item("AmtPayableAdvTax")))
				sprPointIX_Sheet1.Cells(i, 2).Text = Val(IIf(IsDBNull(rowData.Item("AmtPayableSATax")), "", rowData.Item("AmtPayableSATax")))
				sprPointIX_Sheet1.Cells(i, 3).Text = Val(IIf(IsDBNull(rowData.Item("AmtFOrNotice")), "", rowData.Item("AmtFOrNotice")))
				sprPointIX_Sheet1.Cells(i, 4).Text = Val(IIf(IsDBNull(rowData.Item("DeductorAmtPaid")), "", rowData.Item("DeductorAmtPaid")))
				sprPointIX_Sheet1.Cells(i, 5).Text = Val(IIf(IsDBNull(rowData.Item("AmtPayableWealthTax")), "", rowData.Item("AmtPayableWealthTax")))
			Next i
		End If

PROC_EXIT:
		Exit Sub

PROC_ERR:
		MsgBox("Error at frmForm13: LoadForm13SprIXDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume PROC_EXIT

	End Sub

	''' <summary>
	''' Loads annexure IA rows, where each row has a payment nature as text and an estimated amount.
	''' </summary>
	Private Sub LoadForm13Annexure1A()
		On Error GoTo PROC_ERR

		Dim strQuery As String
		Dim rsProfile As New DataTable
		Dim i As Integer
		Dim rowData As DataRow

		DataGateway.CheckDatabaseConnection()
		checkForm13Annexure1ATable()

		sprAnnIA_Sheet1.ClearRange(0, 0, sprAnnIA_Sheet1.RowCount, sprAnnIA_Sheet1.ColumnCount, True)
		strQuery = "Select * From TDS_Form13Annexure1A Where " & AssesseeAYFilter()

		rsProfile = Connect.GetTable(strQuery)
		If rsProfile.Rows.Count > 0 Then
			For i = 0 To rsProfile.Rows.Count - 1
				rowData = rsProfile.Rows(i)

				If i >= sprAnnIA_Sheet1.RowCount Then
					sprAnnIA_Sheet1.RowCount += 1
				End If
				sprAnnIA_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rowData.Item("NatureOfPayment")), "", rowData.Item("NatureOfPayment"))
				sprAnnIA_Sheet1.Cells(i, 1).Text = Val(IIf(IsDBNull(rowData.Item("EstimitedAmount")), "", rowData.Item("EstimitedAmount")))
			Next i
		End If

PROC_EXIT:
		Exit Sub

PROC_ERR:
		MsgBox("Error at frmForm13: LoadForm13Annexure1A " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume PROC_EXIT

	End Sub

	''' <summary>
	''' Loads interest-on-securities rows into their sheet using the same clear, select and copy
	''' steps as the other loaders.
	''' </summary>
	Private Sub LoadForm13IntOnSecurities()
		On Error GoTo PROC_ERR

		Dim strQuery As String
		Dim i As Integer
		Dim rowData As DataRow
		Dim ds As DataSet
		Dim rsInt As DataTable

		DataGateway.CheckDatabaseConnection()
		checkForm13IntOnSecuritiesTable()

		ds = New DataSet
		rsInt = New DataTable

		sprIntOnSecurities_Sheet1.ClearRange(0, 0, sprIntOnSecurities_Sheet1.RowCount, sprIntOnSecurities_Sheet1.ColumnCount, True)
		strQuery = "Select * From TDS_Form13IntOnSecurities Where " & AssesseeAYFilter()

		rsInt = Connect.GetTable(strQuery)
		If rsInt.Rows.Count > 0 Then
			For i = 0 To rsInt.Rows.Count - 1
				rowData = rsInt.Rows(i)

				If i >= sprIntOnSecurities_Sheet1.RowCount Then
					sprIntOnSecurities_Sheet1.RowCount += 1
				End If
				sprIntOnSecurities_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rowData.Item("Description")), "", rowData.Item("Description"))
				' The count and the date are copied without Val, so a null count or date leaves
				' the cell empty rather than 0.
				sprIntOnSecurities_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rowData.Item("NoOfSecurities")), "", rowData.Item("NoOfSecurities"))
				sprIntOnSecurities_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rowData.Item("Date")), "", rowData.Item("Date"))
				' Only the two amount columns go through Val.
				sprIntOnSecurities_Sheet1.Cells(i, 3).Text = Val(IIf(IsDBNull(rowData.Item("Amount")), "", rowData.Item("Amount")))
				sprIntOnSecurities_Sheet1.Cells(i, 4).Text = Val(IIf(IsDBNull(rowData.Item("EstimatedAmount")), "", rowData.Item("EstimatedAmount")))
			Next i
		End If

PROC_EXIT:
		Exit Sub

PROC_ERR:
		MsgBox("Error at frmForm13: LoadForm13IntOnSecurities " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume PROC_EXIT

	End Sub

	''' <summary>
	''' Loads only the TCS schedule grid that is visible. If the first grid is visible, the second
	''' is not loaded; if neither is visible, nothing is queried or cleared.
	''' </summary>
	Private Sub LoadForm13AnnexureII()
		On Error GoTo PROC_ERR

		Dim strQuery As String
		Dim rsProfile As DataTable
		Dim i As Integer
		Dim rowData As DataRow

		' The first grid reads TDS_Form13AnnexureII and the second reads TDS_Form13AnnexureII2,
		' with the same four columns in each.
		If sprTCSScheduleI.Visible = True Then
			DataGateway.CheckDatabaseConnection()
			checkForm13AnnexureIITable()

			rsProfile = New DataTable
			sprTCSScheduleI_Sheet1.ClearRange(0, 0, sprTCSScheduleI_Sheet1.RowCount, sprTCSScheduleI_Sheet1.ColumnCount, True)
			strQuery = "Select * From TDS_Form13AnnexureII Where " & AssesseeAYFilter()

			rsProfile = Connect.GetTable(strQuery)
			If rsProfile.Rows.Count > 0 Then
				For i = 0 To rsProfile.Rows.Count - 1
					rowData = rsProfile.Rows(i)

					If i >= sprTCSScheduleI_Sheet1.RowCount Then
						sprTCSScheduleI_Sheet1.RowCount += 1
					End If
					sprTCSScheduleI_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rowData.Item("Name")), "", rowData.Item("Name"))
					sprTCSScheduleI_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rowData.Item("Date")), "", rowData.Item("Date"))
					sprTCSScheduleI_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rowData.Item("Nature")), "", rowData.Item("Nature"))
					sprTCSScheduleI_Sheet1.Cells(i, 3).Text = Val(IIf(IsDBNull(rowData.Item("Amount")), "", rowData.Item("Amount")))
				Next i
			End If

		ElseIf sprTCSScheduleII.Visible = True Then
			Dim rsTCSScheduleII As DataTable
			DataGateway.CheckDatabaseConnection()
			' Both branches call the same table-check method before selecting.
			checkForm13AnnexureIITable()

			rsTCSScheduleII = New DataTable
			sprTCSScheduleII_Sheet1.ClearRange(0, 0, sprTCSScheduleII_Sheet1.RowCount, sprTCSScheduleII_Sheet1.ColumnCount, True)
			strQuery = "Select * From TDS_Form13AnnexureII2 Where " & AssesseeAYFilter()

			rsTCSScheduleII = Connect.GetTable(strQuery)
			If rsTCSScheduleII.Rows.Count > 0 Then
				For i = 0 To rsTCSScheduleII.Rows.Count - 1
					rowData = rsTCSScheduleII.Rows(i)

					If i >= sprTCSScheduleII_Sheet1.RowCount Then
						sprTCSScheduleII_Sheet1.RowCount += 1
					End If
					sprTCSScheduleII_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rowData.Item("Name")), "", rowData.Item("Name"))
					sprTCSScheduleII_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rowData.Item("Date")), "", rowData.Item("Date"))
					sprTCSScheduleII_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rowData.Item("Nature")), "", rowData.Item("Nature"))
					sprTCSScheduleII_Sheet1.Cells(i, 3).Text = Val(IIf(IsDBNull(rowData.Item("Amount")), "", rowData.Item("Amount")))
				Next i
			End If

		End If

PROC_EXIT:
		Exit Sub

PROC_ERR:
		MsgBox("Error at frmForm13: LoadForm13AnnexureII " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume PROC_EXIT

	End Sub

	''' <summary>
	''' Builds the WHERE clause that restricts every loader to the current assessee and assessment
	''' year. For assessee "15" and year "2020-21" it returns "AssesseeNo = 15 And AY ='2020-21'".
	''' </summary>
	Private Function AssesseeAYFilter() As String
		' CLng raises an error when the label text is not numeric. This function has no handler of
		' its own, so the calling loader's handler shows the message and exits before any query
		' runs.
		Dim assesseeNo As Long = CLng(lblAssesseeNo.Text)
		Dim ay As String = cboAssessmentYear.Text
		If TaxPro_TDS.blnIsMySql = True Then
			' MySQL string literals treat a backslash as an escape character by default, so each
			' backslash is doubled to be matched literally.
			ay = ay.Replace("\", "\\")
		End If
		' Doubling single quotes keeps a quote in the year text inside the literal: O'X becomes
		' O''X. This step runs for both database types and comes after the backslash step, so the
		' added quotes are not changed again.
		ay = ay.Replace("'", "''")
		' The number is formatted with the invariant culture so its text does not depend on the
		' user's regional settings.
		Return "AssesseeNo = " & assesseeNo.ToString(System.Globalization.CultureInfo.InvariantCulture) & " And AY ='" & ay & "'"
	End Function

End Class
