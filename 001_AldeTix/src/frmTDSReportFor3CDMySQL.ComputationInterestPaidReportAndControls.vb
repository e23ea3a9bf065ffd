' Builds the interest-paid summary for the audit report Form 3CD, switches the form between its
' three report views, and sends generate, print and export requests to the grid of the chosen
' view. The summary is gathered from computation challans and, if chkInclude26QB is ticked, from
' Form 26QB records. It is written back to TDS_TDSInterestPaidSummary_3CD and then reloaded into
' sprInterestPaidReport. Every query is keyed on lblAssesseeNo and lblFY. Choosing a report type
' sets cboGenerateFrom, and changing that selection clears both report grids, so generating has to
' come after both choices are made. GetReturnDueDate maps an FY, quarter and deductor type to a
' due-date string.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.FunctionInfo
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web

Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects the new summary rows in memory, deletes the stored rows for this assessee and FY,
    ''' inserts the collected rows through a command builder, then reads the saved rows back to fill
    ''' the grid. The order matters because every row is gathered before anything is deleted.
    ''' </summary>
    Private Sub GenerateInterestPaidReportFromComputation()
        ' Any runtime error jumps to the handler, shows a message and resumes at exit_Sub, so the
        ' method never raises to its caller.
        On Error GoTo err_ErrorHandler
        Dim mysqlCmd As New MySql.Data.MySqlClient.MySqlCommand
        ' Left unassigned until a query runs, so exit_Sub only closes it when at least one reader
        ' was opened.
        Dim mySqlReader As MySqlDataReader
        Dim MySqlAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim dtChallanSummary As New DataTable

        Dim strSql As String
        Dim strChallanNo As String
        Dim strBSRCode As String
        Dim strDateOfPayment As String
        Dim dateDateOfDeposit As Date
        Dim dblInterestPaid As Double

        CheckDatabaseConnection()

        ' The old rows are still saved at this point, so they are cleared from the table after the
        ' fill, which loads the table's schema into dtChallanSummary. This adapter's select is
        ' also what MySqlCommandBuilder uses to build the INSERT, so it must stay on
        ' TDS_TDSInterestPaidSummary_3CD.
        strSql = "Select * From TDS_TDSInterestPaidSummary_3CD Where AssesseeNo = @AssesseeNo And FY = @FY"
        MySqlAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(strSql, cnTPTDSMySql)
        MySqlAdapter.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        MySqlAdapter.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        MySqlAdapter.Fill(dtChallanSummary)
        ' After Clear the table keeps its columns but holds no rows, so every row added below is
        ' in the Added state and the later Update issues only INSERTs.
        dtChallanSummary.Clear()

        ' Rows 1 and 0 of sprStatus act as a Revised/Original choice, and Revised wins if both are
        ' ticked. If neither is ticked, str24Q1ReturnType keeps whatever value it already had.
        If sprStatus_Sheet1.Cells(1, 2).Value = True Then
            str24Q1ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 2).Value = True Then
            str24Q1ReturnType = "Original"
        End If

        If CheckTableExist("TDS_ComputationChallan") = True Then
            ' The challans are filtered by their FY column, so a later year's challans are not
            ' counted; a March deduction deposited in April stays in its year. Only
            ' Original-return rows that are not marked deleted and that have positive interest, a
            ' challan number and a deposit date are read. Distinct collapses identical
            ' interest/challan/BSR/date lines into one.
            strSql = "Select Distinct Interest,ChallanNo,BSRCode,DateOfDeposit From TDS_ComputationChallan Where AssesseeNo = @AssesseeNo And ReturnType='Original' And IfNull(UpdationMode,'') Not IN ('Delete')  And Interest > 0 And ChallanNo <> '' And DateOfDeposit <> '' And FY = @FY "
            CheckDatabaseConnection()
            mysqlCmd = New MySql.Data.MySqlClient.MySqlCommand(strSql, cnTPTDSMySql)
            mysqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            mysqlCmd.Parameters.AddWithValue("@FY", lblFY.Text)
            mySqlReader = mysqlCmd.ExecuteReader
            Do While mySqlReader.Read
                strDateOfPayment = mySqlReader("DateOfDeposit").ToString
                Dim dr As DataRow
                If strDateOfPayment <> "" Then
                    ' A DateOfDeposit that CDate cannot parse raises an error here, which sends
                    ' control to the handler before the delete step runs.
                    dateDateOfDeposit = CDate(strDateOfPayment)
                    ' Only a lower bound is applied: for FY "2023-2024" deposits on or after
                    ' "01/04/2023" are kept. CDate reads both
                    ' strings with the current culture, so "01/04/" means 1 April only under a
                    ' day-first date format.
                    If dateDateOfDeposit >= CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Then
                        strChallanNo = mySqlReader("ChallanNo").ToString
                        strBSRCode = mySqlReader("BSRCode").ToString
                        ' Val returns 0 for an empty or non-numeric value. The SQL has already
                        ' limited rows to Interest > 0.
                        dblInterestPaid = Val(mySqlReader("Interest").ToString)
                        dr = dtChallanSummary.NewRow
                        ' AssesseeNo is stored as the numeric value of the label, while the
                        ' queries pass the label text itself as the parameter.
                        dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr("TAN") = frmAssesseeIndex.txtTAN.Text
                        dr("FY") = lblFY.Text
                        ' Both payable and paid receive the same challan interest, so each row in
                        ' the report shows equal payable and paid amounts.
                        dr("AmountOfInterestPayable") = dblInterestPaid
                        dr("AmountOfInterestPaid") = dblInterestPaid
                        dr("DateOfPayment") = strDateOfPayment
                        dr("ChallanSrNo") = strChallanNo
                        dr("BSRCode") = strBSRCode
                        dtChallanSummary.Rows.Add(dr)
                    End If
                End If
            Loop
            mySqlReader.Close()
            mysqlCmd = Nothing
        End If

        If chkInclude26QB.Checked = True Then
            ' Unlike the challan query, this one has no Distinct and no deposit-date lower bound.
            ' A record is read only when it has an acknowledgement number and positive interest.
            strSql = "Select IfNull(Interest,0) as InterestPaid,DepositDate From `Form 26QB` Where AssesseeNo=@AssesseeNo And FY=@FY And AckNo <> '' And Interest > 0"
            mysqlCmd = New MySql.Data.MySqlClient.MySqlCommand(strSql, cnTPTDSMySql)
            mysqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            mysqlCmd.Parameters.AddWithValue("@FY", lblFY.Text)
            mySqlReader = mysqlCmd.ExecuteReader
            ' One 26QB row is added for each matching record.
            Do While mySqlReader.Read
                ' Repeats the Interest > 0 test on the IfNull-wrapped value, so a row whose
                ' interest reads as 0 after Val is skipped.
                If Val(mySqlReader("InterestPaid").ToString) > 0 Then
                    Dim dr As DataRow
                    dr = dtChallanSummary.NewRow
                    dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                    dr("TAN") = frmAssesseeIndex.txtTAN.Text
                    dr("FY") = lblFY.Text
                    dr("AmountOfInterestPayable") = Val(mySqlReader("InterestPaid").ToString)
                    dr("AmountOfInterestPaid") = Val(mySqlReader("InterestPaid").ToString)
                    ' DepositDate is copied as text without being parsed, so it is not checked
                    ' against the FY start the way challan dates are.
                    dr("DateOfPayment") = mySqlReader("DepositDate").ToString
                    ' 26QB rows carry no challan serial or BSR code, so both are stored as empty
                    ' strings.
                    dr("ChallanSrNo") = String.Empty
                    dr("BSRCode") = String.Empty
                    dtChallanSummary.Rows.Add(dr)
                End If
            Loop
            mySqlReader.Close()
            mysqlCmd = Nothing
        End If

        ' Existing rows for this assessee and FY are removed only after every new row has been
        ' gathered, so regenerating replaces the summary and an error in an earlier step leaves
        ' the saved summary as it was.
        strSql = "Delete From TDS_TDSInterestPaidSummary_3CD Where AssesseeNo = @AssesseeNo And FY = @FY"
        CheckDatabaseConnection()
        mysqlCmd = New MySql.Data.MySqlClient.MySqlCommand(strSql, cnTPTDSMySql)
        mysqlCmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        mysqlCmd.Parameters.AddWithValue("@FY", lblFY.Text)
        mysqlCmd.ExecuteNonQuery()
        mysqlCmd = Nothing

        ' The builder derives its INSERT from the first adapter's select on
        ' TDS_TDSInterestPaidSummary_3CD. That is why the first adapter is still passed here,
        ' before the variable is reassigned to a new adapter below.
        Dim cb As New MySql.Data.MySqlClient.MySqlCommandBuilder(MySqlAdapter)
        cb.DataAdapter.Update(dtChallanSummary)

        ' The reload selects only the four columns the grid shows, so the bound sheet displays
        ' just TAN, payable, paid and payment date.
        strSql = "Select TAN,AmountOfInterestPayable,AmountOfInterestPaid,DateOfPayment From TDS_TDSInterestPaidSummary_3CD Where AssesseeNo = @AssesseeNo And FY = @FY"
        MySqlAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(strSql, cnTPTDSMySql)
        MySqlAdapter.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        MySqlAdapter.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)

        dtChallanSummary.Clear()
        dtChallanSummary = New DataTable
        MySqlAdapter.Fill(dtChallanSummary)

        ' Clearing the rows before binding removes the five blank placeholder rows, or any earlier
        ' result, so only the fresh data source shapes the sheet.
        sprInterestPaidReport_Sheet1.RowCount = 0
        sprInterestPaidReport_Sheet1.DataSource = dtChallanSummary

        MySqlAdapter.Dispose()
        dtChallanSummary.Dispose()

' Reached both after a normal run and through Resume after an error. A reader left open by a
' failed query is closed here.
exit_Sub:
        If Not mySqlReader Is Nothing Then
            mysqlCmd = Nothing
            mySqlReader.Close()
        End If
        mysqlCmd = Nothing

        Exit Sub
err_ErrorHandler:
        MsgBox("Error at frmTDSReportFor3CD : GenerateInterestPaidReportFromComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exit_Sub
    End Sub

    ''' <summary>
    ''' Chooses the generator by the report type's display text. For the detail and interest
    ''' reports, cboGenerateFrom index 0 means return forms and index 1 means computation. With no
    ''' source chosen, only a message is shown.
    ''' </summary>
    Private Sub btnGenerateTDSSummaryReport_Click(sender As Object, e As EventArgs) Handles btnGenerateTDSSummaryReport.Click
        On Error GoTo err_ErrorHandler
        Select Case cboReportType.Text
            Case "TDS/TCS Detail Report"
                If cboGenerateFrom.SelectedIndex = 0 Then
                    GenerateTDSReportFromReturnForm()
                ElseIf cboGenerateFrom.SelectedIndex = 1 Then
                    GenerateTDSReportFromComputation()
                Else
                    MsgBox("Generate Report From not selected.")
                End If
            Case "Return Furnish Report"
                ' The Return Furnish report ignores cboGenerateFrom, which
                ' cboReportType_SelectedIndexChanged disables and clears for this report type.
                GenerateTDSReturnFileReport()
            Case "Interest Paid Report"
                If cboGenerateFrom.SelectedIndex = 0 Then
                    GenerateInterestPaidReportFromReturnForm()
                ElseIf cboGenerateFrom.SelectedIndex = 1 Then
                    GenerateInterestPaidReportFromComputation()
                Else
                    MsgBox("Generate Report From not selected.")
                End If
        End Select

exit_Sub:
        Exit Sub
err_ErrorHandler:
        MsgBox("Error at frmTDSReportFor3CD : btnGenerateTDSSummaryReport_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exit_Sub
    End Sub

    ''' <summary>
    ''' Index 1 (computation) hides the form-detail panel, and any other index, including -1, shows
    ''' it. Each change also resets both report grids to five empty rows, so a previously generated
    ''' report is discarded.
    ''' </summary>
    Private Sub cboGenerateFrom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGenerateFrom.SelectedIndexChanged
        If cboGenerateFrom.SelectedIndex = 1 Then
            pnlFormDetails.Visible = False
        Else
            pnlFormDetails.Visible = True
        End If

        ' Setting RowCount to 0 before 5 drops every existing row, so the five rows that follow
        ' start blank.
        sprTDSReport_Sheet1.RowCount = 0
        sprTDSReport_Sheet1.RowCount = 5

        sprInterestPaidReport_Sheet1.RowCount = 0
        sprInterestPaidReport_Sheet1.RowCount = 5
    End Sub

    ''' <summary>
    ''' Views are chosen by index: 0 is the TDS/TCS detail report, 1 is return furnish and 2 is
    ''' interest paid. Each case shows one group box and its matching notes label, docks them to
    ''' fill, and hides the other two.
    ''' </summary>
    Private Sub cboReportType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReportType.SelectedIndexChanged
        On Error GoTo err_ErrorHandler
        Select Case cboReportType.SelectedIndex
            Case 0
                grpTDSReport.Dock = DockStyle.Fill
                sprTDSReport.Dock = DockStyle.Fill
                sprTDSReport.Width = MDIParent1.Width - 30
                grpTDSReport.Visible = True
                grpReturnFileReport.Visible = False
                grpInterestPaidReport.Visible = False

                grpTDSReport.BringToFront()

                lblTDSReportNotes.Visible = True
                lblTDSReportNotes.Dock = DockStyle.Fill
                lblReturnFurnishNotes.Visible = False
                lblNotesInterestPaid.Visible = False
                chkInclude26QB.Visible = True

                ' Setting SelectedIndex to 0 fires cboGenerateFrom_SelectedIndexChanged when the
                ' index actually changes, which clears the grids. If neither edition flag is set,
                ' the source combo keeps its current state.
                If blnETDSProfessional = True Then
                    cboGenerateFrom.SelectedIndex = 0
                    cboGenerateFrom.Enabled = False
                    pnlFormDetails.Visible = True
                ElseIf blnETDSCorporate = True Then
                    cboGenerateFrom.Enabled = True
                    pnlFormDetails.Visible = False
                End If

            Case 1
                lblTDSReportNotes.Visible = False
                lblNotesInterestPaid.Visible = False
                lblReturnFurnishNotes.Visible = True
                lblReturnFurnishNotes.Dock = DockStyle.Fill
                grpTDSReport.Visible = False
                grpInterestPaidReport.Visible = False
                grpReturnFileReport.Visible = True
                grpReturnFileReport.BringToFront()
                grpReturnFileReport.Dock = DockStyle.Fill
                sprReturnFileReport.Dock = DockStyle.Fill
                sprReturnFileReport.Width = MDIParent1.Width - 30
                cboGenerateFrom.Enabled = False
                ' Setting the index to -1 fires the change handler, which makes pnlFormDetails
                ' visible. The next line hides it again, so these two lines must stay in this
                ' order.
                cboGenerateFrom.SelectedIndex = -1
                pnlFormDetails.Visible = False
                chkInclude26QB.Visible = False

            Case 2
                lblTDSReportNotes.Visible = False
                lblReturnFurnishNotes.Visible = False
                lblNotesInterestPaid.Visible = True
                lblNotesInterestPaid.Dock = DockStyle.Fill
                grpTDSReport.Visible = False
                grpReturnFileReport.Visible = False
                grpInterestPaidReport.Visible = True
                grpInterestPaidReport.BringToFront()
                grpInterestPaidReport.Dock = DockStyle.Fill
                sprInterestPaidReport.Dock = DockStyle.Fill
                If blnETDSProfessional = True Then
                    cboGenerateFrom.SelectedIndex = 0
                    cboGenerateFrom.Enabled = False
                    pnlFormDetails.Visible = True
                ElseIf blnETDSCorporate = True Then
                    cboGenerateFrom.Enabled = True
                    pnlFormDetails.Visible = False
                End If
                ' The 26QB option is shown for both the detail and interest reports and hidden
                ' only for the return furnish report.
                chkInclude26QB.Visible = True
        End Select
exit_Sub:
        Exit Sub
err_ErrorHandler:
        MsgBox("Error at frmTDSReportFor3CD : cboReportType_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exit_Sub
    End Sub

    Private Sub sprTDSReport_CellClick(sender As Object, e As CellClickEventArgs) Handles sprTDSReport.CellClick

    End Sub

    ''' <summary>
    ''' Returns a dd/MM/yyyy string, or "" when the quarter is not Q1 to Q4 or an error occurs. FY
    ''' comparisons such as strFY &gt;= "2016-2017" are string comparisons, which order "YYYY-YYYY"
    ''' values by their start year. Q1 and Q2 dates use the first year of the FY, and Q3 and Q4 use
    ''' the second.
    ''' </summary>
    Private Function GetReturnDueDate(strFY As String, strQuarter As String, strDeductorType As String, Optional strStateCode As String = "", Optional strReturnForm As String = "") As String
        On Error GoTo Err_ErrorHandler
        GetReturnDueDate = ""

        ' Only Q1 assigns to the function name instead of returning at once, so that the 2023-2024
        ' override below can still replace the value.
        Select Case strQuarter
            Case "Q1"
                'REM - Q1-Due Date For 26Q is 31-Jul-FY
                'FY2013-2014 is an exception - 31-Mar-2014 is due date for 26Q -Q1
                If strDeductorType = "A" Or strDeductorType = "S" Then
                    If strFY = "2013-2014" Then
                        GetReturnDueDate = "31/03/2014"
                    Else
                        GetReturnDueDate = "31/07/" & strFY.Substring(0, 4)
                    End If
                ElseIf strFY < "2016-2017" Then
                    GetReturnDueDate = "15/07/" & strFY.Substring(0, 4)
                ElseIf strReturnForm = "27EQ" Then
                    GetReturnDueDate = "15/07/" & strFY.Substring(0, 4)
                Else
                    GetReturnDueDate = "31/07/" & strFY.Substring(0, 4)
                End If
                'Due Dates for FY 2023-24 for Q1
                If strFY = "2023-2024" Then
                    If strReturnForm = "26Q" Or strReturnForm = "27Q" Or strReturnForm = "27EQ" Then
                        Return "30/09/" & strFY.Substring(0, 4)
                    End If
                End If
            Case "Q2"
                'REM - Q2-Due Date For 26Q is 31-Oct-FY
                If strDeductorType = "A" Or strDeductorType = "S" Then
                    If strFY = "2013-2014" Or strFY = "2012-2013" Then
                        Return "31/03/2014"
                    ElseIf strFY = "2014-2015" And (strStateCode = "02" Or strStateCode = "14" Or strStateCode = "24" Or strStateCode = "36") Then
                        Return "07/11/" & strFY.Substring(0, 4)
                    Else
                        Return "31/10/" & strFY.Substring(0, 4)
                    End If
                ElseIf strFY = "2014-2015" And (strStateCode = "02" Or strStateCode = "14" Or strStateCode = "24" Or strStateCode = "36") Then
                    Return "31/10/" & strFY.Substring(0, 4)
                ElseIf strFY >= "2016-2017" Then
                    If strReturnForm = "27EQ" Then
                        Return "15/10/" & strFY.Substring(0, 4)
                    Else
                        Return "31/10/" & strFY.Substring(0, 4)
                    End If
                Else
                    Return "15/10/" & strFY.Substring(0, 4)
                End If
            Case "Q3"
                'REM - Q3-Due Date For 26Q is 31-Jan-FY+1
                If strDeductorType = "A" Or strDeductorType = "S" Then
                    If strFY = "2013-2014" Or strFY = "2012-2013" Then
                        Return "31/03/2014"
                    Else
                        Return "31/01/" & Strings.Right(strFY, 4)
                    End If
                ElseIf strFY >= "2016-2017" Then
                    If strReturnForm = "27EQ" Then
                        Return "15/01/" & Strings.Right(strFY, 4)
                    Else
                        Return "31/01/" & Strings.Right(strFY, 4)
                    End If
                Else
                    Return "15/01/" & Strings.Right(strFY, 4)
                End If
            Case "Q4"
                If strDeductorType = "A" Or strDeductorType = "S" Then
                    ' For "A"/"S" deductors only FY 2012-2013 is special-cased in Q4, so 2013-2014
                    ' follows the normal 15 May rule.
                    If strFY = "2012-2013" Then
                        Return "31/03/2014"
                    ElseIf strFY >= "2016-2017" Then
                        If strReturnForm = "27EQ" Then
                            Return "15/05/" & Strings.Right(strFY, 4)
                        Else
                            Return "31/05/" & Strings.Right(strFY, 4)
                        End If
                    Else
                        Return "15/05/" & Strings.Right(strFY, 4)
                    End If
                Else
                    If strFY >= "2016-2017" Then
                        If strReturnForm = "27EQ" Then
                            Return "15/05/" & Strings.Right(strFY, 4)
                        Else
                            Return "31/05/" & Strings.Right(strFY, 4)
                        End If
                    Else
                        Return "15/05/" & Strings.Right(strFY, 4)
                    End If
                End If
        End Select
exit_Function:
        Exit Function
Err_ErrorHandler:
        MsgBox("Error at GetReturnDueDate : " & Err.Description)
        Resume exit_Function
    End Function

    ''' <summary>
    ''' Prints the grid of the selected report with a header of assessee name, FY and report title,
    ''' and a footer holding the generation time. With no report type selected, nothing is printed.
    ''' </summary>
    Private Sub btnPreviewPrint_Click(sender As Object, e As EventArgs) Handles btnPreviewPrint.Click
        On Error GoTo Err_ErrorHandler
        Select Case Me.cboReportType.SelectedIndex
            Case 0
                PrintSpreadSheet(Me.sprTDSReport, strAssesseeName & Environment.NewLine & "F.Y. " & lblFY.Text & Environment.NewLine & "TDS/TCS Summary For Audit Report Form 3CD" & Environment.NewLine & Environment.NewLine, "Report Generated On :" & Date.Now.ToString("dd/MM/yyyy hh:mm:ss"))
            Case 1
                PrintSpreadSheet(Me.sprReturnFileReport, strAssesseeName & Environment.NewLine & "F.Y. " & lblFY.Text & Environment.NewLine & "Details of Return furnish For Audit Report Form 3CD" & Environment.NewLine & Environment.NewLine, "Report Generated On :" & Date.Now.ToString("dd/MM/yyyy hh:mm:ss"))
            Case 2
                PrintSpreadSheet(Me.sprInterestPaidReport, strAssesseeName & Environment.NewLine & "F.Y. " & lblFY.Text & Environment.NewLine & "Details of Interest Paid under section 201(1A) or section 206C(7) For Audit Report Form 3CD" & Environment.NewLine & Environment.NewLine, "Report Generated On :" & Date.Now.ToString("dd/MM/yyyy hh:mm:ss"))
        End Select
exit_Sub:
        Exit Sub
Err_ErrorHandler:
        MsgBox("Error at btnPreviewPrint_Click : " & Err.Description)
        Resume exit_Sub
    End Sub

    ''' <summary>
    ''' Exports the grid that matches the selected report type. An index outside 0 to 2 exports
    ''' nothing.
    ''' </summary>
    Private Sub btnExportToExcel_Click(sender As Object, e As EventArgs) Handles btnExportToExcel.Click
        On Error GoTo Err_ErrorHandler
        Select Case Me.cboReportType.SelectedIndex
            Case 0
                ExportSpreadsheetToExcel(sprTDSReport)
            Case 1
                ExportSpreadsheetToExcel(sprReturnFileReport)
            Case 2
                ExportSpreadsheetToExcel(sprInterestPaidReport)
        End Select
exit_Sub:
        Exit Sub
Err_ErrorHandler:
        MsgBox("Error at btnPreviewPrint_Click : " & Err.Description)
        Resume exit_Sub
    End Sub
End Class
