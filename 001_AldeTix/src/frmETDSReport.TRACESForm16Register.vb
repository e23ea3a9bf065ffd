' Fills the TRACES Form 16 register grid and handles the events that switch between report panels.
' LoadTRACESForm16Report runs a totals query and a certificate query for the year taken from
' frmAssesseeIndex.cboFY. It binds the certificate rows to the grid, then copies each row's paid
' and deducted totals into two trailing columns. The usual path is that checking
' radTRACESForm16FY1819Register sets the buttons, lays out the panel and calls Load16List. After
' that, a change in cbo16 reloads the register. Other handlers toggle grid columns, choose between
' two return-filed grids and delete flagged assessees.
Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Summary rows are fetched first so each bound certificate row can later be matched to them by
    ''' assessee, year and certificate number. Any error is logged and reported, then Resume L0
    ''' restores the cursor.
    ''' </summary>
    Private Sub LoadTRACESForm16Report()
       On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        Dim SQL As String
        Dim FormType As String
        ' The same FormType value filters both queries, so the totals and the certificate rows
        ' come from the same form type.
        If radTRACESForm16Register.Checked = True Then FormType = "16" Else FormType = "16NewFromFY1819"

        ' AY is the last four characters of the year combo text, so a text ending in "2019" gives
        ' AY '2019'. Grouping yields one total row per assessee, year and certificate.
        SQL = "Select AssesseeNo,AY,CertificateNo,Sum(AmtPaid) as TotalPaid,Sum(TaxAmtDeducted) as TDSDeducted From TDS_TRACES_Form16_Payment_Summary " & _
                " Where AY ='" & Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4) & "' And FormType='" & FormType & "' " & _
                " Group By AssesseeNo,AY,CertificateNo"
        Dim dtSummary As DataTable = Connect.GetTable(SQL)

        ' Index 0, or no selection at all (-1), lists every deductor. Any other index restricts
        ' the rows to the chosen deductor name, with its apostrophes doubled for the SQL literal.
        If cbo16.SelectedIndex = 0 Or cbo16.SelectedIndex = -1 Then
            ' The two empty literals at the end become grid columns 15 and 16, which the loop
            ' below fills with totals. Column 1 carries the full year text, which the loop trims
            ' back to four characters.
            SQL = "Select A.AssesseeNo,'" & frmAssesseeIndex.cboFY.Text & "' , A.DeductorName,A.DeductorTAN,A.PeriodFrom,A.PeriodTo,A.LastUudatedOn, " & _
            "B.CertificateNo,B.DeducteeName,B.DeducteePAN,B.Address1,B.Address2,B.Address3,B.Address4,B.Address5,'',''  " & _
            "From TDS_TRACES_Certificate_FileHeader_16 A  " & _
            "Right Join TDS_TRACES_Certificate_Info_16 B on A.AssesseeNo=B.AssesseeNo And A.AY=B.AY And A.FormType = B.FormType  " & _
            "Where A.AY ='" & Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4) & "' And A.FormType ='" & FormType & "'  " & _
            "Order BY  A.DeductorName,B.DeducteeName,B.DeducteePAN "
        Else
            SQL = "Select A.AssesseeNo,'" & frmAssesseeIndex.cboFY.Text & "' , A.DeductorName,A.DeductorTAN,A.PeriodFrom,A.PeriodTo,A.LastUudatedOn, " & _
            "B.CertificateNo,B.DeducteeName,B.DeducteePAN,B.Address1,B.Address2,B.Address3,B.Address4,B.Address5,'',''  " & _
            "From TDS_TRACES_Certificate_FileHeader_16 A  " & _
            "Right Join TDS_TRACES_Certificate_Info_16 B on A.AssesseeNo=B.AssesseeNo And A.AY=B.AY And A.FormType = B.FormType  " & _
            "Where A.AY ='" & Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4) & "' And A.FormType ='" & FormType & "'  " & _
            "And  A.DeductorName='" & Replace(cbo16.Text, "'", "''") & "'" & _
            " Order BY  A.DeductorName,B.DeducteeName,B.DeducteePAN "
        End If

        Dim dtCertificate As DataTable = Connect.GetTable(SQL)
        ' The row count is reset before rebinding, so no rows from a previous load remain.
        sprTRACES16Register_Sheet1.RowCount = 0
        sprTRACES16Register_Sheet1.DataSource = dtCertificate

        Dim i As Integer
        ' Each column is widened or narrowed to fit the contents just bound.
        For i = 0 To sprTRACES16Register_Sheet1.Columns.Count - 1
            sprTRACES16Register_Sheet1.Columns(i).Width = sprTRACES16Register_Sheet1.Columns(i).GetPreferredWidth
        Next

        Dim AssesseeNo As String = ""
        Dim AY As String = ""
        Dim CertificateNo As String = ""
        Dim SearchString As String = ""

        ' Column positions follow the select list: 0 is AssesseeNo, 1 is the year text and 7 is
        ' CertificateNo. Val turns "0012" into "12", so the key compares as a number in the
        ' filter.
        For i = 0 To sprTRACES16Register_Sheet1.NonEmptyRowCount - 1
            AssesseeNo = Val(sprTRACES16Register_Sheet1.Cells(i, 0).Value).ToString
            AY = Microsoft.VisualBasic.Right(sprTRACES16Register_Sheet1.Cells(i, 1).Text, 4)
            CertificateNo = sprTRACES16Register_Sheet1.Cells(i, 7).Text

            ' For example, AssesseeNo=12 And AY='2019' And CertificateNo='C1'. Only the first
            ' matching summary row is used. Rows with no match keep columns 15 and 16 blank.
            SearchString = "AssesseeNo=" & AssesseeNo & " And AY='" & AY & "' And CertificateNo='" & CertificateNo & "'"
            If dtSummary.Select(SearchString).Length > 0 Then
                sprTRACES16Register_Sheet1.Cells(i, 15).Text = dtSummary.Select(SearchString)(0).Item("TotalPaid").ToString
                sprTRACES16Register_Sheet1.Cells(i, 16).Text = dtSummary.Select(SearchString)(0).Item("TDSDeducted").ToString
            End If
        Next
L0:     Me.Cursor = Cursors.Default
        Exit Sub
L1:     ClsError.LogError("Error at frmETDReport : LoadTRACESForm16Report ")
        ClsError.ReportErrors()
        Resume L0
    End Sub
    ''' <summary>
    ''' Any change of deductor in the 16A list reloads the 16A register. A failure is shown in a
    ''' message box.
    ''' </summary>
    Private Sub cbo16A_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo16A.SelectedIndexChanged
        On Error GoTo L1
        LoadTRACESForm16AReport()
L0:     Exit Sub
L1:     MsgBox("Error at frmETDReport : cbo16A_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Any change of deductor in cbo16 rebuilds the Form 16 register for the current form type and
    ''' year.
    ''' </summary>
    Private Sub cbo16_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo16.SelectedIndexChanged
        On Error GoTo L1
        LoadTRACESForm16Report()
L0:     Exit Sub
L1:     MsgBox("Error at frmETDReport : cbo16_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Column 6 is shown or hidden in both report grids together, so they stay in step.
    ''' </summary>
    Private Sub chkIncludeDateOfPayment_CheckedChanged(sender As Object, e As EventArgs) Handles chkIncludeDateOfPayment.CheckedChanged
        If chkIncludeDateOfPayment.Checked = True Then
            sprReport_Sheet1.Columns(6).Visible = True
            sprSectionWiseReport_Sheet1.Columns(6).Visible = True
        Else
            sprReport_Sheet1.Columns(6).Visible = False
            sprSectionWiseReport_Sheet1.Columns(6).Visible = False
        End If
    End Sub
    ''' <summary>
    ''' CheckedChanged fires for both the radio that clears and the one that sets. The guard means
    ''' only the newly checked format swaps the grids and reloads.
    ''' </summary>
    Private Sub radFormat1_CheckedChanged(sender As Object, e As EventArgs) Handles radFormat1.CheckedChanged
        If radFormat1.Checked = True Then
            sprReturn.Visible = True
            sprReturn2.Visible = False
            ShowReturnFiledReport()
        End If
    End Sub

    Private Sub radFormat2_CheckedChanged(sender As Object, e As EventArgs) Handles radFormat2.CheckedChanged
        If radFormat2.Checked = True Then
            sprReturn.Visible = False
            sprReturn2.Visible = True
            ShowReturnFiledReport2()
        End If
    End Sub
    Private Sub radTRACESForm16FY1819Register_CheckedChanged(sender As Object, e As EventArgs) Handles radTRACESForm16FY1819Register.CheckedChanged
        On Error GoTo L2
        If radTRACESForm16FY1819Register.Checked = True Then
            ' Under a LIC_VERSION license, the ETDS_STANDARD product gets print and export
            ' disabled, and any other product gets them enabled. Other license types leave both
            ' buttons unchanged.
            If GalreRen_TDS.LicenseType = GalreRen_TDS.License_Type.LIC_VERSION Then

                Select Case GalreRen_TDS.LicenseProduct

                    Case GalreRen_TDS.License_Product.ETDS_STANDARD
                        btnPreviewPrint.Enabled = False
                        btnExportToExcel.Enabled = False

                    Case Else
                        btnPreviewPrint.Enabled = True
                        btnExportToExcel.Enabled = True
                End Select
            End If

            grpAssesseeInfo.Visible = False
            grpReturnReport.Visible = False
            grpTDSSummaryReport.Visible = False
            grpTraces16ARegister.Visible = False

            ' The panel is sized from MDIParent1, and the grid is inset from the panel by 20 in
            ' width and 50 in height.
            grpTraces16Register.Left = 3
            grpTraces16Register.Top = 10
            grpTraces16Register.Width = MDIParent1.Width - 30
            grpTraces16Register.Height = MDIParent1.Height - 180
            grpTraces16Register.Visible = True
            grpTraces16Register.BringToFront()
            sprTRACES16Register.Width = grpTraces16Register.Width - 20
            sprTRACES16Register.Height = grpTraces16Register.Height - 50

            Load16List()
        End If
L1:     Exit Sub
L2:     MsgBox("Error at frmETDReport : radTRACESForm16FY1819Register_CheckedChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L1
    End Sub

    Private Sub mnuDeleteAsessee_Click(sender As Object, e As EventArgs) Handles mnuDeleteAsessee.Click
        Dim RowNo As Int16
        ' Column 34 holds the delete flag and column 33 the assessee number. Each flagged row
        ' deletes its record, then the assessee report is rebuilt by calling its handler with
        ' Nothing arguments.
        For RowNo = 0 To sprAssesseeReport_Sheet1.NonEmptyRowCount - 1
            If sprAssesseeReport_Sheet1.Cells(RowNo, 34).Value = True Then
                Dim SQL As String = "delete from TDS_AssesseeInfo Where AssesseeNo = " & Val(sprAssesseeReport_Sheet1.Cells(RowNo, 33).Value).ToString & " "
                Connect.RunSql(SQL)
            End If
        Next
        radAssesseeReport_CheckedChanged(Nothing, Nothing)
    End Sub
End Class
