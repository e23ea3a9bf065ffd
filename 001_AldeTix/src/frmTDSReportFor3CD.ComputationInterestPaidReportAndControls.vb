' Builds the three Form 3CD report views on this form and handles their print and export. The
' interest-paid builder works in four steps. It clears the stored summary rows for the assessee
' and FY, loads the table's empty schema through an adapter, appends rows from computation
' challans and optionally Form 26QB, then saves them through a command builder and re-reads a
' narrower column set for the sheet. cboReportType decides which group box, notes label and sheet
' are active. The generate button matches on its Text, while print and export match on its
' SelectedIndex (0 TDS/TCS detail, 1 return furnish, 2 interest paid). GetReturnDueDate maps FY,
' quarter, deductor type, state code and return form to a due-date string.
Imports System.Data.SqlClient
Partial Public Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the interest-paid summary for the assessee number and FY shown in lblAssesseeNo and
    ''' lblFY, then binds the refreshed rows to sprInterestPaidReport. All queries filter on those
    ''' two label values.
    ''' </summary>
    Private Sub GenerateInterestPaidReportFromComputation()
        ' Any runtime error below shows a message and resumes at CleanUp, so the remaining steps
        ' are skipped.
        On Error GoTo ErrorHandler
        Dim cmdSCASearch As New SqlCommand
        Dim drSCASearch As SqlDataReader
        Dim cmdOut As SqlCommandBuilder
        Dim sdaSearch As New SqlDataAdapter
        Dim dtSearch As New DataTable
        Dim dr As DataRow
        Dim strSql As String
        Dim strChallanNo As String = String.Empty
        Dim strBSRCode As String = String.Empty
        Dim dblAmount As Double
        Dim dtChallanDate As Date
        Dim strChallanDate As String = String.Empty
        Call CheckDatabaseConnection()
        ' Deleting first means that regenerating for the same assessee and FY replaces the earlier
        ' rows instead of adding a second copy of them.
        strSql = "Delete From [TDS_TDSInterestPaidSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY"
        Call CheckDatabaseConnection()
        cmdSCASearch = New SqlCommand(strSql, cnTPTDS)
        cmdSCASearch.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        cmdSCASearch.Parameters.AddWithValue("@FY", lblFY.Text)
        cmdSCASearch.ExecuteNonQuery()
        cmdSCASearch = Nothing

        ' After the delete this select matches no rows. Fill is still needed so dtSearch gets the
        ' table's columns for NewRow below, and so this adapter's select can later give the
        ' command builder its insert command.
        strSql = "Select * From [TDS_TDSInterestPaidSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY"
        sdaSearch = New SqlDataAdapter(strSql, cnTPTDS)
        sdaSearch.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        sdaSearch.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        sdaSearch.Fill(dtSearch)
        ' Cell (1,2) is tested first, so when both status cells are true the type is "Revised".
        ' When neither is true, str24Q1ReturnType keeps whatever value it already had. The challan
        ' query below still reads only 'Original' rows whatever this is set to.
        If sprStatus_Sheet1.Cells(1, 2).Value = True Then
            str24Q1ReturnType = "Revised"
        ElseIf sprStatus_Sheet1.Cells(0, 2).Value = True Then
            str24Q1ReturnType = "Original"
        End If
        'Generate Computation from Computaion
        If CheckTableExist("TDS_ComputationChallan") = True Then
            ' The challans are filtered by their FY column, and the deposit date is also compared
            ' with 1 April of the FY's first year. Distinct collapses rows that
            ' repeat the same interest, challan, BSR code and date. Only rows with ReturnType
            ' 'Original' are read.
            strSql = "Select Distinct Interest,ChallanNo,BSRCode,DateOfDeposit From [TDS_ComputationChallan] Where AssesseeNo = @AssesseeNo And ReturnType='Original' And Isnull(UpdationMode,'') Not IN ('Delete') " &
                      " And Interest > 0 And ChallanNo <> '' And DateOfDeposit <> '' And FY = @FY "
            Call CheckDatabaseConnection()
            cmdSCASearch = New SqlCommand(strSql, cnTPTDS)
            cmdSCASearch.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmdSCASearch.Parameters.AddWithValue("@FY", lblFY.Text)
            drSCASearch = cmdSCASearch.ExecuteReader

            Do While drSCASearch.Read
                ' DateOfDeposit is read as text and parsed with CDate, which follows the current
                ' culture's date order.
                strChallanDate = drSCASearch("DateOfDeposit").ToString
                ' Rows whose date text is empty are skipped before CDate is reached.
                If Not String.IsNullOrEmpty(strChallanDate) Then
                    dtChallanDate = CDate(strChallanDate)
                    ' The cutoff uses the first four characters of the FY label. For "2019-2020"
                    ' the string is "01/04/2019", and deposits before it are left out.
                    If dtChallanDate >= CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        strChallanNo = drSCASearch("ChallanNo").ToString
                        strBSRCode = drSCASearch("BSRCode").ToString
                        ' Val reads the leading numeric part of the text, so non-numeric text
                        ' gives 0.
                        dblAmount = Val(drSCASearch("Interest").ToString)
                        dr = dtSearch.NewRow
                        ' AssesseeNo is stored as the numeric Val of the label, while the queries
                        ' pass the label text itself as the parameter.
                        dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        ' The TAN comes from the text box on frmAssesseeIndex, so that form's
                        ' value must belong to the same assessee when this runs.
                        dr.Item("TAN") = frmAssesseeIndex.txtTAN.Text
                        dr.Item("FY") = lblFY.Text
                        ' Payable and paid both receive the challan's interest, so each generated
                        ' row shows the two amounts as equal.
                        dr.Item("AmountOfInterestPayable") = dblAmount
                        dr.Item("AmountOfInterestPaid") = dblAmount
                        ' DateOfPayment keeps the original deposit text rather than the parsed
                        ' Date value.
                        dr.Item("DateOfPayment") = strChallanDate
                        dr.Item("ChallanSrNo") = strChallanNo
                        dr.Item("BSRCode") = strBSRCode
                        dtSearch.Rows.Add(dr)
                    End If
                End If
            Loop
            drSCASearch.Close()
            cmdSCASearch = Nothing
        End If
        ' 26QB rows are appended to the same dtSearch as the challan rows, so both sources are
        ' written in the single Update further down.
        If chkInclude26QB.Checked = True Then
            ' Only 26QB rows with a non-empty AckNo and positive interest are read. Isnull turns a
            ' null interest into 0.
            strSql = "Select Isnull(Interest,0) as InterestPaid,DepositDate From [Form 26QB] Where AssesseeNo = @AssesseeNo And FY = @FY And AckNo <> '' And Interest > 0"
            cmdSCASearch = New SqlCommand(strSql, cnTPTDS)
            cmdSCASearch.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmdSCASearch.Parameters.AddWithValue("@FY", lblFY.Text)
            drSCASearch = cmdSCASearch.ExecuteReader
            ' Each matching Form 26QB row is read. It gets no challan serial number or BSR code.
            Do While drSCASearch.Read
                ' The text is parsed with Val, and a row is added only if the result is above
                ' zero.
                If Val(drSCASearch("InterestPaid").ToString) > 0 Then
                    dr = dtSearch.NewRow
                    dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    dr.Item("TAN") = frmAssesseeIndex.txtTAN.Text
                    dr.Item("FY") = lblFY.Text
                    dr.Item("AmountOfInterestPayable") = Val(drSCASearch("InterestPaid").ToString)
                    dr.Item("AmountOfInterestPaid") = Val(drSCASearch("InterestPaid").ToString)
                    dr.Item("DateOfPayment") = drSCASearch("DepositDate").ToString
                    dr.Item("ChallanSrNo") = String.Empty
                    dr.Item("BSRCode") = String.Empty
                    dtSearch.Rows.Add(dr)
                End If
            Loop
            drSCASearch.Close()
            cmdSCASearch = Nothing
        End If
        ' Every row in dtSearch was added after Fill, so Update issues only INSERT statements. The
        ' builder derives them from the adapter's single-table select.
        cmdOut = New SqlCommandBuilder(sdaSearch)
        cmdOut.DataAdapter.Update(dtSearch)

        ' Only four columns are re-read for display. The challan serial number and BSR code are
        ' stored but are not shown on the sheet.
        strSql = "Select TAN,AmountOfInterestPayable,AmountOfInterestPaid,DateOfPayment From [TDS_TDSInterestPaidSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY"
        sdaSearch = New SqlDataAdapter(strSql, cnTPTDS)
        sdaSearch.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        sdaSearch.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        ' A new DataTable is created so the sheet binds to a table holding just these four
        ' columns, not the wider schema used for inserting.
        dtSearch.Clear()
        dtSearch = New DataTable
        sdaSearch.Fill(dtSearch)

        ' Setting RowCount to 0 removes the old rows before the new DataSource is bound.
        sprInterestPaidReport_Sheet1.RowCount = 0
        sprInterestPaidReport_Sheet1.DataSource = dtSearch
        sdaSearch.Dispose()
        dtSearch.Dispose()

' Control reaches CleanUp both after success and after an error. The reader is closed only if one
' was assigned.
CleanUp:
        If Not drSCASearch Is Nothing Then
            cmdSCASearch = Nothing
            drSCASearch.Close()
        End If
        cmdSCASearch = Nothing
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmTDSReportFor3CD : GenerateInterestPaidReportFromComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume CleanUp
    End Sub

    ''' <summary>
    ''' Chooses the report builder by the Text of cboReportType. A text matching none of the three
    ''' cases does nothing. For the detail and interest-paid reports, cboGenerateFrom index 0 means
    ''' the return form and 1 means computation. Any other index, including -1, only shows a
    ''' message.
    ''' </summary>
    Private Sub btnGenerateTDSSummaryReport_Click(sender As Object, e As EventArgs) Handles btnGenerateTDSSummaryReport.Click
        On Error GoTo ErrorHandler
        Select Case cboReportType.Text
            Case "TDS/TCS Detail Report"
                If cboGenerateFrom.SelectedIndex = 0 Then
                    Call GenerateTDSReportFromReturnForm()
                ElseIf cboGenerateFrom.SelectedIndex = 1 Then
                    Call GenerateTDSReportFromComputation()
                Else
                    MsgBox("Generate Report From not selected.")
                End If
            Case "Return Furnish Report"
                Call GenerateTDSReturnFileReport()
            Case "Interest Paid Report"
                If cboGenerateFrom.SelectedIndex = 0 Then
                    Call GenerateInterestPaidReportFromReturnForm()
                ElseIf cboGenerateFrom.SelectedIndex = 1 Then
                    Call GenerateInterestPaidReportFromComputation()
                Else
                    MsgBox("Generate Report From not selected.")
                End If
        End Select
ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmTDSReportFor3CD : btnGenerateTDSSummaryReport_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Index 1 (computation) hides pnlFormDetails. Every other index, including -1, shows it. Both
    ''' result sheets are then reset to five blank rows, so results from the previous source do not
    ''' stay on screen.
    ''' </summary>
    Private Sub cboGenerateFrom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGenerateFrom.SelectedIndexChanged
        If cboGenerateFrom.SelectedIndex = 1 Then
            pnlFormDetails.Visible = False
        Else
            pnlFormDetails.Visible = True
        End If
        sprTDSReport_Sheet1.RowCount = 0
        sprTDSReport_Sheet1.RowCount = 5

        sprInterestPaidReport_Sheet1.RowCount = 0
        sprInterestPaidReport_Sheet1.RowCount = 5

    End Sub

    ''' <summary>
    ''' Each index shows one group box and its notes label and hides the others. Index 0 is the TDS
    ''' report, 1 the return-furnish report and 2 the interest-paid report.
    ''' </summary>
    Private Sub cboReportType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReportType.SelectedIndexChanged
        On Error GoTo ErrorHandler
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

                ' A professional setup is forced to source 0 with the combo locked, and a
                ' corporate setup may choose either source. If neither flag is set, the combo is
                ' left as it was. When the index changes, cboGenerateFrom_SelectedIndexChanged
                ' also runs and clears the sheets.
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
                ' Setting the index to -1 fires cboGenerateFrom_SelectedIndexChanged, which shows
                ' pnlFormDetails. The next line must come after it to hide the panel again.
                cboGenerateFrom.Enabled = False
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
                chkInclude26QB.Visible = True

        End Select
ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmTDSReportFor3CD : cboReportType_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    Private Sub sprTDSReport_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprTDSReport.CellClick

    End Sub

    ''' <summary>
    ''' Returns the due date as a "dd/MM/yyyy" string. Q1 and Q2 take the year from the first four
    ''' characters of strFY and Q3 and Q4 from the last four. Q1 only assigns dtDate and falls
    ''' through to ExitHandler, while Q2 to Q4 return directly. An unknown quarter returns "".
    ''' </summary>
    Private Function GetReturnDueDate(ByVal strFY As String, ByVal strQuarter As String, ByVal strDeductorType As String, Optional ByVal strStateCode As String = "", Optional ByVal strReturnForm As String = "") As String
        On Error GoTo ErrorHandler
        Dim dtDate As String = ""
        Select Case strQuarter
            Case "Q1"
                ' Deductor types "A" and "S" share one set of rules, and every other type uses the
                ' Else branch.
                If strDeductorType = "A" Or strDeductorType = "S" Then
                    If strFY = "2020-2021" Then
                        dtDate = "31/03/2021"
                    ElseIf strFY = "2013-2014" Then
                        dtDate = "31/03/2014"
                    Else
                        dtDate = "31/07/" & strFY.Substring(0, 4)
                    End If
                Else
                    If strFY = "2020-2021" Then
                        dtDate = "31/03/2021"
                    ElseIf strFY >= "2016-2017" Then
                        If strReturnForm = "27EQ" Then
                            dtDate = "15/07/" & strFY.Substring(0, 4)
                        Else
                            dtDate = "31/07/" & strFY.Substring(0, 4)
                        End If
                    Else
                        dtDate = "15/07/" & strFY.Substring(0, 4)
                    End If
                End If
                ' This override runs after the branches above. For FY "2023-2024" and forms 26Q,
                ' 27Q or 27EQ it returns "30/09/2023" for any deductor type. Form 24Q keeps the
                ' value already set.
                If strFY = "2023-2024" Then
                    If strReturnForm = "26Q" Or strReturnForm = "27Q" Or strReturnForm = "27EQ" Then
                        Return "30/09/" & strFY.Substring(0, 4)
                    End If
                End If

            Case "Q2"
                If strDeductorType = "A" Or strDeductorType = "S" Then
                    If strFY = "2020-2021" Then
                        Return "31/03/2021"
                    ElseIf strFY = "2013-2014" Or strFY = "2012-2013" Then
                        Return "31/03/2014"
                    ElseIf strFY = "2014-2015" And (strStateCode = "02" Or strStateCode = "14" Or strStateCode = "24" Or strStateCode = "36") Then
                        Return "07/11/" & strFY.Substring(0, 4)
                    Else
                        Return "31/10/" & strFY.Substring(0, 4)
                    End If
                Else
                    If strFY = "2020-2021" Then
                        Return "31/03/2021"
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
                End If
            ' Example for Q3: FY "2015-2016", type "C", form "26Q". The FY is below "2016-2017",
            ' so the result is "15/01/2016".
            Case "Q3"
                If strDeductorType = "A" Or strDeductorType = "S" Then
                    If strFY = "2013-2014" Or strFY = "2012-2013" Then
                        Return "31/03/2014"
                    Else
                        Return "31/01/" & Microsoft.VisualBasic.Right(strFY, 4)
                    End If
                Else
                    If strFY >= "2016-2017" Then
                        If strReturnForm = "27EQ" Then
                            Return "15/01/" & Microsoft.VisualBasic.Right(strFY, 4)
                        Else
                            Return "31/01/" & Microsoft.VisualBasic.Right(strFY, 4)
                        End If
                    Else
                        Return "15/01/" & Microsoft.VisualBasic.Right(strFY, 4)
                    End If
                End If
            Case "Q4"
                ' Order matters here. For FY "2020-2021" with form 27EQ, the first test fails and
                ' the FY falls to the ">= 2016-2017" branch, which returns "15/05/2021".
                If strDeductorType = "A" Or strDeductorType = "S" Then
                    If strFY = "2012-2013" Then
                        Return "31/03/2014"
                    ElseIf strFY = "2020-2021" And strReturnForm <> "27EQ" Then
                        Return "15/07/" & Microsoft.VisualBasic.Right(strFY, 4)
                    ElseIf strFY = "2019-2020" Then
                        Return "15/07/" & Microsoft.VisualBasic.Right(strFY, 4)
                    ElseIf strFY = "2018-2019" Then
                        ' For "2018-2019", state code "24" gives "30/06/2019" for every form
                        ' except 27EQ. Other codes give that date only for 24Q, so for example 26Q
                        ' gets "31/05/2019".
                        If strStateCode = "24" Then
                            If strReturnForm = "27EQ" Then
                                Return "15/05/" & Microsoft.VisualBasic.Right(strFY, 4)
                            Else
                                Return "30/06/" & Microsoft.VisualBasic.Right(strFY, 4)
                            End If
                        Else
                            If strReturnForm = "27EQ" Then
                                Return "15/05/" & Microsoft.VisualBasic.Right(strFY, 4)
                            ElseIf strReturnForm = "24Q" Then
                                Return "30/06/" & Microsoft.VisualBasic.Right(strFY, 4)
                            Else
                                Return "31/05/" & Microsoft.VisualBasic.Right(strFY, 4)
                            End If
                        End If
                    ElseIf strFY >= "2016-2017" Then
                        If strReturnForm = "27EQ" Then
                            Return "15/05/" & Microsoft.VisualBasic.Right(strFY, 4)
                        Else
                            Return "31/05/" & Microsoft.VisualBasic.Right(strFY, 4)
                        End If
                    Else
                        Return "15/05/" & Microsoft.VisualBasic.Right(strFY, 4)
                    End If
                Else
                    If strFY = "2020-2021" And strReturnForm <> "27EQ" Then
                        Return "15/07/" & Microsoft.VisualBasic.Right(strFY, 4)
                    ElseIf strFY = "2019-2020" Then
                        Return "31/07/" & Microsoft.VisualBasic.Right(strFY, 4)
                    ElseIf strFY = "2018-2019" Then
                        If strStateCode = "24" Then
                            If strReturnForm = "27EQ" Then
                                Return "15/05/" & Microsoft.VisualBasic.Right(strFY, 4)
                            Else
                                Return "30/06/" & Microsoft.VisualBasic.Right(strFY, 4)
                            End If
                        Else
                            If strReturnForm = "27EQ" Then
                                Return "15/05/" & Microsoft.VisualBasic.Right(strFY, 4)
                            ElseIf strReturnForm = "24Q" Then
                                Return "30/06/" & Microsoft.VisualBasic.Right(strFY, 4)
                            Else
                                Return "31/05/" & Microsoft.VisualBasic.Right(strFY, 4)
                            End If
                        End If
                    ElseIf strFY >= "2016-2017" Then
                        If strReturnForm = "27EQ" Then
                            Return "15/05/" & Microsoft.VisualBasic.Right(strFY, 4)
                        Else
                            Return "31/05/" & Microsoft.VisualBasic.Right(strFY, 4)
                        End If
                    Else
                        Return "15/05/" & Microsoft.VisualBasic.Right(strFY, 4)
                    End If
                End If
        End Select
' dtDate is set only in the Q1 branches. After an error it is returned as it stood when the error
' happened, which may be "".
ExitHandler:
        Return dtDate
ErrorHandler:
        MsgBox("Error at GetReturnDueDate : " & Err.Description, MsgBoxStyle.OkOnly)
        Resume ExitHandler
    End Function

    ''' <summary>
    ''' The sheet is chosen by the SelectedIndex of cboReportType, so -1 prints nothing. The header
    ''' has four parts: assessee name, FY, report title and a blank line. The footer carries the
    ''' generation timestamp.
    ''' </summary>
    Private Sub btnPreviewPrint_Click(sender As Object, e As EventArgs) Handles btnPreviewPrint.Click
        On Error GoTo ErrorHandler
        Select Case cboReportType.SelectedIndex
            Case 0
                Call PrintSpreadSheet(sprTDSReport, strAssesseeName & Environment.NewLine & "F.Y. " & lblFY.Text & Environment.NewLine & "TDS/TCS Summary For Audit Report Form 3CD" & Environment.NewLine & Environment.NewLine, "Report Generated On :" & DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss"))
            Case 1
                Call PrintSpreadSheet(sprReturnFileReport, strAssesseeName & Environment.NewLine & "F.Y. " & lblFY.Text & Environment.NewLine & "Details of Return furnish For Audit Report Form 3CD" & Environment.NewLine & Environment.NewLine, "Report Generated On :" & DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss"))
            Case 2
                Call PrintSpreadSheet(sprInterestPaidReport, strAssesseeName & Environment.NewLine & "F.Y. " & lblFY.Text & Environment.NewLine & "Details of Interest Paid under section 201(1A) or section 206C(7) For Audit Report Form 3CD" & Environment.NewLine & Environment.NewLine, "Report Generated On :" & DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss"))
        End Select
ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at btnPreviewPrint_Click : " & Err.Description, MsgBoxStyle.OkOnly)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Uses the same index-to-sheet mapping as the print handler. An index of -1 exports nothing.
    ''' </summary>
    Private Sub btnExportToExcel_Click(sender As Object, e As EventArgs) Handles btnExportToExcel.Click
        On Error GoTo ErrorHandler
        Select Case cboReportType.SelectedIndex
            Case 0
                Call ExportSpreadsheetToExcel(sprTDSReport)
            Case 1
                Call ExportSpreadsheetToExcel(sprReturnFileReport)
            Case 2
                Call ExportSpreadsheetToExcel(sprInterestPaidReport)
        End Select
ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at btnPreviewPrint_Click : " & Err.Description, MsgBoxStyle.OkOnly)
        Resume ExitHandler
    End Sub

End Class
