' Builds the TRACES Form 16 register grid and handles several report option changes on the same
' form. LoadTRACESForm16Report runs two queries for the year taken from the assessee index form's
' year combo. One gives per-certificate payment totals and the other lists header and certificate
' rows. It binds the listing to the register sheet, then copies each row's matching totals into
' its last two columns. The combo, radio and menu handlers reload, switch or refresh the grids
' they own.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.CalcEngine
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

    Private Sub LoadTRACESForm16Report()
        Dim sSQL As String
        Dim dtrset As DataTable
        Dim dttraces16 As DataTable
        Dim r As Integer
        Dim strAssesseeNo As String
        Dim strYear As String
        Dim strCert As String
        Dim strFilter As String
        Dim sFormType As String
        On Error GoTo ErrHandler
        Cursor = Cursors.WaitCursor
        ' The original register radio selects form type "16"; any other state uses the FY 2018-19
        ' variant, and both queries filter on this value.
        If radTRACESForm16Register.Checked Then sFormType = "16" Else sFormType = "16NewFromFY1819"
        ' AY is the last four characters of the year combo text, so a text ending in "2019" gives
        ' '2019'. Grouping by assessee, AY and certificate leaves one total row per certificate.
        sSQL = "Select AssesseeNo,AY,CertificateNo,Sum(AmtPaid) as TotalPaid,Sum(TaxAmtDeducted) as TDSDeducted From TDS_TRACES_Form16_Payment_Summary " & _
                " Where AY ='" & VB.Right(frmAssesseeIndex.cboFY.Text, 4) & "' And FormType='" & sFormType & "' " & _
                " Group By AssesseeNo,AY,CertificateNo"


        dttraces16 = Connect.GetTable(sSQL)

        ' Index 0 or no selection lists every deductor. The literal year becomes column 1, and the
        ' two empty literals reserve columns 15 and 16 for the totals filled in below.
        If cbo16.SelectedIndex = 0 Or cbo16.SelectedIndex = -1 Then
            sSQL = "Select A.AssesseeNo,'" & frmAssesseeIndex.cboFY.Text & "' , A.DeductorName,A.DeductorTAN,A.PeriodFrom,A.PeriodTo,A.LastUudatedOn, B.CertificateNo,B.DeducteeName,B.DeducteePAN,B.Address1,B.Address2,B.Address3,B.Address4,B.Address5,'',''  From TDS_TRACES_Certificate_FileHeader_16 A " & _
                    " Right Join TDS_TRACES_Certificate_Info_16 B on A.AssesseeNo=B.AssesseeNo And A.AY=B.AY And A.FormType = B.FormType " & _
                    " Where A.AY ='" & VB.Right(frmAssesseeIndex.cboFY.Text, 4) & "' And A.FormType ='" & sFormType & "' " & _
                   " Order BY  A.DeductorName,B.DeducteeName,B.DeducteePAN "
        Else
            ' Single quotes in the deductor name are doubled so the name stays one SQL string
            ' literal.
            sSQL = "Select A.AssesseeNo,'" & frmAssesseeIndex.cboFY.Text & "' , A.DeductorName,A.DeductorTAN,A.PeriodFrom,A.PeriodTo,A.LastUudatedOn, B.CertificateNo,B.DeducteeName,B.DeducteePAN,B.Address1,B.Address2,B.Address3,B.Address4,B.Address5,'',''  From TDS_TRACES_Certificate_FileHeader_16 A " & _
                    " Right Join TDS_TRACES_Certificate_Info_16 B on A.AssesseeNo=B.AssesseeNo And A.AY=B.AY And A.FormType = B.FormType " & _
                    " Where A.AY ='" & VB.Right(frmAssesseeIndex.cboFY.Text, 4) & "' And A.FormType ='" & sFormType & "' " & _
                    " And  A.DeductorName='" & Replace(cbo16.Text, "'", "''") & "'" & _
                   " Order BY  A.DeductorName,B.DeducteeName,B.DeducteePAN "
        End If


        dtrset = Connect.GetTable(sSQL)

        ' Clearing the rows before rebinding stops rows from an earlier, longer result from
        ' remaining.
        sprTRACES16Register_Sheet1.RowCount = 0
        sprTRACES16Register_Sheet1.DataSource = dtrset

        ' Each column is widened to fit the freshly bound content.
        For r = 0 To sprTRACES16Register_Sheet1.Columns.Count - 1
            sprTRACES16Register_Sheet1.Columns(r).Width = sprTRACES16Register_Sheet1.Columns(r).GetPreferredWidth
        Next r

        strAssesseeNo = "" : strYear = ""
        strCert = "" : strFilter = ""

        ' Builds a DataTable.Select filter from column 0 through Val (non-numeric text gives 0),
        ' the last four characters of column 1, and column 7. Assessee 12, year "2018-2019" and
        ' certificate "ABC" give AssesseeNo=12 And AY='2019' And CertificateNo='ABC'. Rows with no
        ' match keep columns 15 and 16 empty.
        For r = 0 To sprTRACES16Register_Sheet1.NonEmptyRowCount - 1
            strAssesseeNo = Val(sprTRACES16Register_Sheet1.Cells(r, 0).Value).ToString
            strYear = Microsoft.VisualBasic.Right(sprTRACES16Register_Sheet1.Cells(r, 1).Text, 4)
            strCert = sprTRACES16Register_Sheet1.Cells(r, 7).Text
            strFilter = "AssesseeNo=" & strAssesseeNo & " And AY='" & strYear & "' And CertificateNo='" & strCert & "'"
            If dttraces16.Select(strFilter).Length > 0 Then
                sprTRACES16Register_Sheet1.Cells(r, 15).Text = dttraces16.Select(strFilter)(0)("TotalPaid").ToString
                sprTRACES16Register_Sheet1.Cells(r, 16).Text = dttraces16.Select(strFilter)(0)("TDSDeducted").ToString
            End If
        Next r

' Both normal completion and the error path pass through here, so the wait cursor is always
' cleared.
Line1:
        Cursor = Cursors.Default
        Exit Sub

ErrHandler:

        ' Logs a fixed location message, then lets ClsError report the errors before resuming at
        ' the cursor reset.
        Dim err As String = "Error at frmETDReport : LoadTRACESForm16Report "
        ClsError.LogError(err)
        ClsError.ReportErrors()
        Resume Line1
    End Sub

    ''' <summary>
    ''' Changing the Form 16A deductor selection reloads that register; any error is shown in a
    ''' message box.
    ''' </summary>
    Private Sub cbo16A_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbo16A.SelectedIndexChanged
        On Error GoTo ErrHandler
        LoadTRACESForm16AReport()
Line1:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmETDReport : cbo16A_SelectedIndexChanged " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Line1
    End Sub

    ''' <summary>
    ''' Changing the Form 16 deductor selection re-runs LoadTRACESForm16Report with the new filter.
    ''' </summary>
    Private Sub cbo16_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbo16.SelectedIndexChanged
        On Error GoTo ErrHandler
        LoadTRACESForm16Report()
Line1:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmETDReport : cbo16_SelectedIndexChanged " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Line1
    End Sub
    ''' <summary>
    ''' Column 6 is shown or hidden on both report grids together, keeping them consistent.
    ''' </summary>
    Private Sub chkIncludeDateOfPayment_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkIncludeDateOfPayment.CheckedChanged
        If chkIncludeDateOfPayment.Checked = True Then
            sprReport_Sheet1.Columns(6).Visible = True
            sprSectionWiseReport_Sheet1.Columns(6).Visible = True
        Else
            sprReport_Sheet1.Columns(6).Visible = False
            sprSectionWiseReport_Sheet1.Columns(6).Visible = False
        End If
    End Sub
    ''' <summary>
    ''' CheckedChanged also fires when a radio is unchecked, so each handler acts only when its own
    ''' button becomes checked. It then shows one return grid, hides the other and builds its
    ''' report.
    ''' </summary>
    Private Sub radFormat1_CheckedChanged(sender As Object, e As System.EventArgs) Handles radFormat1.CheckedChanged
        If radFormat1.Checked = True Then sprReturn.Visible = True
        If radFormat1.Checked = True Then sprReturn2.Visible = False
        If radFormat1.Checked = True Then ShowReturnFiledReport()
    End Sub
    Private Sub radFormat2_CheckedChanged(sender As Object, e As System.EventArgs) Handles radFormat2.CheckedChanged
        If radFormat2.Checked = True Then sprReturn.Visible = False
        If radFormat2.Checked = True Then sprReturn2.Visible = True
        If radFormat2.Checked = True Then ShowReturnFiledReport2()
    End Sub
    ''' <summary>
    ''' The print and export buttons change only for the LIC_VERSION licence type, where the
    ''' standard product disables them. The other report groups are then hidden. The register group
    ''' is sized from the MDI parent, and the spreadsheet is inset 20 by 50 inside it before the
    ''' deductor list loads.
    ''' </summary>
    Private Sub radTRACESForm16FY1819Register_CheckedChanged(sender As Object, e As System.EventArgs) Handles radTRACESForm16FY1819Register.CheckedChanged
        On Error GoTo ErrHandler
        If radTRACESForm16FY1819Register.Checked = True Then
            If LicenseType = License_Type.LIC_VERSION Then
                Select Case LicenseProduct
                    Case License_Product.ETDS_STANDARD
                        btnPreviewPrint.Enabled = False : btnExportToExcel.Enabled = False
                    Case Else
                        btnPreviewPrint.Enabled = True : btnExportToExcel.Enabled = True
                End Select
            End If
            grpAssesseeInfo.Visible = False
            grpReturnReport.Visible = False : grpTDSSummaryReport.Visible = False
            grpTraces16ARegister.Visible = False : grpTraces16Register.Left = 3 : grpTraces16Register.Top = 10
            grpTraces16Register.Width = MDIParent1.Width - 30 : grpTraces16Register.Height = MDIParent1.Height - 180
            grpTraces16Register.Visible = True : grpTraces16Register.BringToFront()
            sprTRACES16Register.Width = grpTraces16Register.Width - 20 : sprTRACES16Register.Height = grpTraces16Register.Height - 50
            Call Load16List()
        End If
Line1:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmETDReport : radTRACESForm16FY1819Register_CheckedChanged " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Line1
    End Sub
    ''' <summary>
    ''' A True value in column 34 marks a row for deletion. Column 33 supplies the assessee number,
    ''' passed through Val so the SQL gets a number. The assessee report handler is then re-run to
    ''' show the remaining rows.
    ''' </summary>
    Private Sub mnuDeleteAsessee_Click(sender As Object, e As System.EventArgs) Handles mnuDeleteAsessee.Click
        Dim i As Int16
        For i = 0 To sprAssesseeReport_Sheet1.NonEmptyRowCount - 1
            If sprAssesseeReport_Sheet1.Cells(i, 34).Value = True Then
                Dim strSQL As String
                strSQL = "delete from TDS_AssesseeInfo" & " Where AssesseeNo = " & Val(sprAssesseeReport_Sheet1.Cells(i, 33).Value).ToString & " "
                Connect.RunSql(strSQL)
            End If
        Next i
        radAssesseeReport_CheckedChanged(Nothing, Nothing)
    End Sub

End Class
