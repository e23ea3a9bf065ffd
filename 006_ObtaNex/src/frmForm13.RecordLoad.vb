' Copies one assessee's saved form record for the chosen assessment year into the form's text
' boxes, option buttons and two grids, and creates a backing table when it is missing. Each loader
' checks the database connection and then makes sure its table exists. It then selects rows
' matching lblAssesseeNo and cboAssessmentYear through Connect.GetTable and writes the column
' values into controls, turning DBNull into empty text. LoadForm13 rewrites cboAssessmentYear from
' the loaded row, and the grid loaders read that combo for their own queries. Any error shows a
' message box and jumps to the exit label, so controls already filled keep their values.
Imports System.Data.SqlClient

Partial Public Class frmForm13
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Fills the header and detail controls from the first TDS_Form13 row for the current assessee
	''' and year. When no row matches, every control keeps its current contents.
	''' </summary>
	Private Sub LoadForm13()
		On Error GoTo err_LoadForm13
		Dim dt As New DataTable
		Call DataGateway.CheckDatabaseConnection()

		' Runs before the query so that a missing table does not make the Select fail.
		Call checkForm13Table()
		Dim sqlText As String
		' Val and CLng turn the label into a number, so a blank or non-numeric label queries
		' assessee 0. Quotes in the year are doubled: a year text A'B is sent as 'A''B'.
		sqlText = "Select * From TDS_Form13 Where " & _
				"AssesseeNo = " & CLng(Val(lblAssesseeNo.Text)) & _
				" And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'"
		dt = Connect.GetTable(sqlText)

		' Only row 0 is read, even if several rows match the same assessee and year.
		If dt.Rows.Count > 0 Then
			cboAssessmentYear.Text = IIf(IsDBNull(dt.Rows(0).Item("AY")), "", dt.Rows(0).Item("AY"))
			mskAYPayment.Text = IIf(IsDBNull(dt.Rows(0).Item("AY")), "", dt.Rows(0).Item("AY"))
			txtAssessingOfficer.Text = IIf(IsDBNull(dt.Rows(0).Item("AssessingOfficer")), "", dt.Rows(0).Item("AssessingOfficer"))
			txtITOffice.Text = IIf(IsDBNull(dt.Rows(0).Item("ITOffice")), "", dt.Rows(0).Item("ITOffice"))
			txtName.Text = IIf(IsDBNull(dt.Rows(0).Item("Name")), "", dt.Rows(0).Item("Name"))
			txtAddress.Text = IIf(IsDBNull(dt.Rows(0).Item("Address")), "", dt.Rows(0).Item("Address"))

			' An empty or null source clears the combo's selection with index -1 rather than
			' leaving earlier text in place.
			If IIf(IsDBNull(dt.Rows(0).Item("IncomeSource")), "", dt.Rows(0).Item("IncomeSource")) <> "" Then
				cboIncomeSource.Text = dt.Rows(0).Item("IncomeSource")
			Else
				cboIncomeSource.SelectedIndex = -1
			End If

			txtRate.Text = IIf(IsDBNull(dt.Rows(0).Item("ITRate")), "", dt.Rows(0).Item("ITRate"))
			txtSellerName.Text = IIf(IsDBNull(dt.Rows(0).Item("SellerName")), "", dt.Rows(0).Item("SellerName"))
			txtSellerAddress.Text = IIf(IsDBNull(dt.Rows(0).Item("SellerAddress")), "", dt.Rows(0).Item("SellerAddress"))

			txtGoodsRate.Text = IIf(IsDBNull(dt.Rows(0).Item("GoodsRate")), "", dt.Rows(0).Item("GoodsRate"))
			txtStatus.Text = IIf(IsDBNull(dt.Rows(0).Item("Status")), "", dt.Rows(0).Item("Status"))

			txtResidentialStatus.Text = IIf(IsDBNull(dt.Rows(0).Item("RStatus")), "", dt.Rows(0).Item("RStatus"))
			txtPAN.Text = IIf(IsDBNull(dt.Rows(0).Item("PAN")), "", dt.Rows(0).Item("PAN"))
			txtTAN.Text = IIf(IsDBNull(dt.Rows(0).Item("TAN")), "", dt.Rows(0).Item("TAN"))

			' Val turns a null, mapped to "", into 0, so the box shows "0" and not blank. A stored
			' 1500.5 shows as 1500.5.
			txtTotalIncome.Text = Val(IIf(IsDBNull(dt.Rows(0).Item("TotalIncome")), "", dt.Rows(0).Item("TotalIncome")))
			txtTotalTax.Text = Val(IIf(IsDBNull(dt.Rows(0).Item("TotalTax")), "", dt.Rows(0).Item("TotalTax")))
			txtTaxToBePaid.Text = IIf(IsDBNull(dt.Rows(0).Item("TaxToBePaid")), "", dt.Rows(0).Item("TaxToBePaid"))


			txtExemptIncomeDetails.Text = IIf(IsDBNull(dt.Rows(0).Item("ExemptIncomeDetails")), "", dt.Rows(0).Item("ExemptIncomeDetails"))

            mskAdvanceTaxDate.Text = IIf(IsDBNull(dt.Rows(0).Item("AdvanceTaxDate")), "", dt.Rows(0).Item("AdvanceTaxDate"))
            mskTCSDate.Text = IIf(IsDBNull(dt.Rows(0).Item("TCSDate")), "", dt.Rows(0).Item("TCSDate"))
            mskTDSDate.Text = IIf(IsDBNull(dt.Rows(0).Item("TDSDate")), "", dt.Rows(0).Item("TDSDate"))

            txtVerificationTrustee.Text = IIf(IsDBNull(dt.Rows(0).Item("VerificationTrustee")), "", dt.Rows(0).Item("VerificationTrustee"))
            txtVerificationTrust.Text = IIf(IsDBNull(dt.Rows(0).Item("VerificationTrust")), 0, dt.Rows(0).Item("VerificationTrust"))
            txtplace.Text = IIf(IsDBNull(dt.Rows(0).Item("Place")), "", dt.Rows(0).Item("Place"))
            txtDate.Text = IIf(IsDBNull(dt.Rows(0).Item("Date")), "", dt.Rows(0).Item("Date"))

            txtAddress1.Text = IIf(IsDBNull(dt.Rows(0).Item("Address1")), "", dt.Rows(0).Item("Address1"))
            txtAddress2.Text = IIf(IsDBNull(dt.Rows(0).Item("Address2")), "", dt.Rows(0).Item("Address2"))

            mskAnn1Date.Text = IIf(IsDBNull(dt.Rows(0).Item("AnnexIDate")), "", dt.Rows(0).Item("AnnexIDate"))
            txtAnn1Place.Text = IIf(IsDBNull(dt.Rows(0).Item("AnnexIPlace")), "", dt.Rows(0).Item("AnnexIPlace"))
            txtAnnIAddI.Text = IIf(IsDBNull(dt.Rows(0).Item("AnnexIAddr1")), 0, dt.Rows(0).Item("AnnexIAddr1"))
            txtAnnIAddII.Text = IIf(IsDBNull(dt.Rows(0).Item("AnnexIAddr2")), "", dt.Rows(0).Item("AnnexIAddr2"))

            txtAnnexIIDate.Text = IIf(IsDBNull(dt.Rows(0).Item("AnnexIIDate")), "", dt.Rows(0).Item("AnnexIIDate"))
            txtAnnexIIFullName.Text = IIf(IsDBNull(dt.Rows(0).Item("AnnexIIFullName")), "", dt.Rows(0).Item("AnnexIIFullName"))
            txtAnnexIIDesignation.Text = IIf(IsDBNull(dt.Rows(0).Item("AnnexIIDesignation")), 0, dt.Rows(0).Item("AnnexIIDesignation"))

			' This overwrites the AY value that was put in mskAYPayment at the top, so the
			' payment-year column is what finally shows.
			mskAYPayment.Text = IIf(IsDBNull(dt.Rows(0).Item("AssessmentYearToWhichPaymentRelate")), "", dt.Rows(0).Item("AssessmentYearToWhichPaymentRelate"))


			' A bit column reads back as a Boolean whose text is "True". Val("True") is 0, so the
			' string test is needed to catch it, and a numeric 1 is handled by the Val test. Any
			' other non-numeric text gives Val 0 and selects optNoITDeduction. A null leaves both
			' buttons as they were.
			If Not IsDBNull(dt.Rows(0).Item("optITDeduction")) Then
				If dt.Rows(0).Item("optITDeduction").ToString() = "True" Or Val(dt.Rows(0).Item("optITDeduction").ToString()) = 1 Then
					optITDeduction.Checked = True
				ElseIf dt.Rows(0).Item("optITDeduction").ToString() = "False" Or Val(dt.Rows(0).Item("optITDeduction").ToString()) = 0 Then
					optNoITDeduction.Checked = True
				End If
			End If

			' The buyer and lessee flags are read one after the other. A false buyer flag clears
			' optLessee, and a false lessee flag afterwards clears optBuyer. The goods combo is
			' filled only when the buyer flag is set.
			If Not IsDBNull(dt.Rows(0).Item("optBuyer")) Then
				If dt.Rows(0).Item("optBuyer").ToString() = "True" Or Val(dt.Rows(0).Item("optBuyer").ToString()) = 1 Then
                    optBuyer.Checked = True
						If IIf(IsDBNull(dt.Rows(0).Item("NatureOfGoods")), "", dt.Rows(0).Item("NatureOfGoods").ToString()) <> "" Then
							cboGoods.Text = dt.Rows(0).Item("NatureOfGoods")
						Else
							cboGoods.SelectedIndex = -1
						End If
					Else
                        optLessee.Checked = False
                End If
            End If

            ' The contract-nature combo is filled only when the lessee flag is true, and its
            ' selection is cleared when the stored nature is empty.
            If Not IsDBNull(dt.Rows(0).Item("optLessee")) Then
                If dt.Rows(0).Item("optLessee").ToString() = "True" Or Val(dt.Rows(0).Item("optLessee").ToString()) = 1 Then
                    optLessee.Checked = True
                    If IIf(IsDBNull(dt.Rows(0).Item("NatureOfContract")), "", dt.Rows(0).Item("NatureOfContract")) <> "" Then
                        cboNatureOfContract.Text = dt.Rows(0).Item("NatureOfContract")
                    Else
                        cboNatureOfContract.SelectedIndex = -1
                    End If
                Else
                    optBuyer.Checked = False
                End If
            End If

            End If
' The error handler resumes here, so a failure partway through the copy leaves the controls that
' were already set.
L0:
        Exit Sub

err_LoadForm13:
		MsgBox("Error at frmForm13: LoadForm13" & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume L0

	End Sub
    'Form 13
    Private Sub LoadForm13SprVDetails()
        On Error GoTo err_LoadForm13SprVDetails
        Call DataGateway.CheckDatabaseConnection()

        Call checkForm13SprVDetailsTable()

        Dim sqlText As String
        Dim dt As New DataTable

        With sprPointV_Sheet1
            ' Clearing starts at row 0 and column 1, so no earlier entries remain and the section
            ' names the designer puts in column 0 stay. The loop below writes from row 0.
            .ClearRange(0, 1, .RowCount, .ColumnCount - 1, True)
        End With

        sqlText = "Select * From TDS_Form13SprVDetails Where " & _
                "AssesseeNo = " & CLng(Val(lblAssesseeNo.Text)) & _
                " And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'"

        dt = Connect.GetTable(sqlText)

        If dt.Rows.Count > 0 Then
            Dim iRow As Integer, RowNo As DataRow
            ' Data row n goes to grid row n, starting at 0.
            For iRow = 0 To dt.Rows.Count - 1
                RowNo = dt.Rows(iRow)
                ' Rows are added one at a time only when the records outnumber the grid rows.
                ' Extra existing rows are left cleared, not removed.
                If iRow >= sprPointV_Sheet1.RowCount Then
                    sprPointV_Sheet1.RowCount += 1
                End If
                ' Columns 1 to 3 get quarter, due date and reason. Column 0 is not written.
                sprPointV_Sheet1.Cells(iRow, 1).Text = IIf(IsDBNull(RowNo.Item("AYQuarter")), "", RowNo.Item("AYQuarter"))
                sprPointV_Sheet1.Cells(iRow, 2).Text = IIf(IsDBNull(RowNo.Item("DueDate")), "", RowNo.Item("DueDate"))
                sprPointV_Sheet1.Cells(iRow, 3).Text = IIf(IsDBNull(RowNo.Item("reason")), "", RowNo.Item("reason"))
            Next iRow
        End If

L0:
        Exit Sub

err_LoadForm13SprVDetails:
        MsgBox("Error at frmForm13: LoadForm13SprVDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' Loads the point VI grid with per-year income and tax figures for the current assessee and
    ''' year.
    ''' </summary>
    Private Sub LoadForm13SprVIDetails()
        On Error GoTo err_LoadForm13SprVIDetails
        Call DataGateway.CheckDatabaseConnection()

        Call checkForm13SprVIDetailsTable()

        Dim sqlText As String
        Dim dt As New DataTable

        With sprPointVI_Sheet1
            ' Unlike the point V grid, the clear starts at column 0 and spans every column,
            ' because this loader writes column 0 too.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
        End With

        sqlText = "Select * From TDS_Form13SprVIDetails Where " & _
                "AssesseeNo = " & CLng(Val(lblAssesseeNo.Text)) & _
                " And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'"

        dt = Connect.GetTable(sqlText)

        If dt.Rows.Count > 0 Then
            Dim iRow As Integer, RowNo As DataRow
            For iRow = 0 To dt.Rows.Count - 1
                RowNo = dt.Rows(iRow)
                If iRow >= sprPointVI_Sheet1.RowCount Then
                    sprPointVI_Sheet1.RowCount += 1
                End If
                sprPointVI_Sheet1.Cells(iRow, 0).Text = IIf(IsDBNull(RowNo.Item("AssementYear")), "", RowNo.Item("AssementYear"))
                ' Each amount goes through Val, so a null amount shows as 0 and not as an empty
                ' cell.
                sprPointVI_Sheet1.Cells(iRow, 1).Text = Val(IIf(IsDBNull(RowNo.Item("TotalIncomeAsPerReturn")), "", RowNo.Item("TotalIncomeAsPerReturn")))
                sprPointVI_Sheet1.Cells(iRow, 2).Text = Val(IIf(IsDBNull(RowNo.Item("TotalIncomeAsPerAssessment")), "", RowNo.Item("TotalIncomeAsPerAssessment")))
                sprPointVI_Sheet1.Cells(iRow, 3).Text = Val(IIf(IsDBNull(RowNo.Item("TotalTaxReturnIncome")), "", RowNo.Item("TotalTaxReturnIncome")))
                sprPointVI_Sheet1.Cells(iRow, 4).Text = Val(IIf(IsDBNull(RowNo.Item("TotalTaxAssessIncome")), "", RowNo.Item("TotalTaxAssessIncome")))
            Next iRow
        End If

L0:
        Exit Sub

err_LoadForm13SprVIDetails:
        MsgBox("Error at frmForm13: LoadForm13SprVIDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    ''' <summary>
    ''' Creates TDS_Form13SprVIDetails if it is missing, in the SQL dialect chosen by blnIsMySql.
    ''' The column names match those that LoadForm13SprVIDetails reads.
    ''' </summary>
    Private Sub checkForm13SprVIDetailsTable()
        On Error GoTo err_checkForm13SprVIDetailsTable

        Dim sqlStr As String, tblName As String
        tblName = "TDS_Form13SprVIDetails"

        If blnIsMySql = False Then
            ' On SQL Server, a row in sys.Tables with this name means the table exists.
            sqlStr = "Select * from sys.Tables where name ='" & tblName & "'"
            Dim sqlReader As SqlDataReader = Connect.GetReader(sqlStr)
            ' The reader is closed on both paths, both when the table exists and exit follows and
            ' before the create statement runs.
            If sqlReader.HasRows Then
                sqlReader.Close()
                Exit Sub
            End If
            sqlReader.Close()

            ' The SQL Server create runs only after the sys.Tables lookup finds nothing. Its
            ' outcome is not checked here.
            sqlStr = "CREATE TABLE [dbo].[" & tblName & "]([AssesseeNo] [bigint] NOT NULL,[AY] [nvarchar](50) NULL,[AssementYear] [nvarchar](50) NULL,[TotalIncomeAsPerReturn] [float] NULL,[TotalIncomeAsPerAssessment] [float] NULL,[TotalTaxReturnIncome] [float] NULL,[TotalTaxAssessIncome] [float] NULL) ON [PRIMARY]"
            Call Connect.RunSqlResumeNext(sqlStr)
        Else
            ' The MySQL branch skips the lookup and relies on IF NOT EXISTS, so it runs on every
            ' call without failing when the table is present.
            sqlStr = "CREATE TABLE IF NOT EXISTS  " & tblName & "(AssesseeNo bigint NOT NULL,AY nvarchar(50) NULL,AssementYear nvarchar(50) NULL,TotalIncomeAsPerReturn Double NULL" & _
                ",TotalIncomeAsPerAssessment Double NULL,TotalTaxReturnIncome Double NULL,TotalTaxAssessIncome Double NULL)"
            Call Connect.RunSqlResumeNext(sqlStr)
        End If

L0:
        Exit Sub

' Errors here show a message and return normally, so the caller still goes on to run its Select.
err_checkForm13SprVIDetailsTable:
        MsgBox("Error at frmForm13: checkForm13SprVIDetailsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

End Class
