' Code-behind for the Form 27D screen that lists, edits, previews and prints the certificates for
' one assessee, assessment year and quarter. LoadRegister fills the register grid from TDS_Form27D
' and adds per-certificate counts from the payment summary and annexure tables. The save button
' writes the edited certificate number and status back using the same filters. Preview and Print
' share one path: they save changed margins, build a fresh ReportDocument in Report.ReportToView,
' and call Populate27D to load the main report and its three subreports. The margin boxes only set
' blnMarginChange, which the next preview or print consumes.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.SqlClient
Imports System.Math
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient
Imports AldeTix.Support
Imports AldeTix.ExcelColumns

Partial Public Class frmForm133_27D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escapes text for a quoted SQL literal by doubling single quotes, and on MySQL also doubles
    ''' backslashes. For example, O'Brien becomes O''Brien, and on MySQL a\b becomes a\\b. Nothing
    ''' becomes an empty string, so callers never concatenate a null.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        If blnIsMySql Then value = value.Replace("\", "\\")
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds the register grid: one row per TDS_Form27D certificate matching the assessee, AY,
    ''' quarter and the selected source radio button, ordered by CertificateID. Each row then gets
    ''' three extra aggregate queries against the payment summary and annexure tables. Any runtime
    ''' error jumps to ErrPart, shows the message and leaves the rows filled so far in place.
    ''' </summary>
    Private Sub LoadRegister()
        On Error GoTo ErrPart

        Me.Cursor = Cursors.WaitCursor
        ' Setting RowCount to 0 first discards every old row, so nothing from a previous load
        ' survives. Setting it to 50 then gives a blank sheet to fill.
        sprRegister_Sheet1.RowCount = 0
        sprRegister_Sheet1.RowCount = 50
        Dim strSQL As String
        Dim l_CertificateID As Long
        Dim i As Integer = 1
        ' The quarter filter uses only the last character of the combo text. For example, a
        ' selection ending in 3 matches 'Quarter-3'.
        strSQL = "Select * From TDS_Form27D Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "'"
        ' If none of the three radio buttons is checked, no CertificateGeneratedFrom filter is
        ' added and certificates from every source are listed.
        If rad27EQ.Checked = True Then
            strSQL = strSQL & " And CertificateGeneratedFrom = '27EQ'"
        ElseIf radManual.Checked = True Then
            strSQL = strSQL & " And CertificateGeneratedFrom = 'Others'"
        ElseIf radCorporate.Checked = True Then
            strSQL = strSQL & " And CertificateGeneratedFrom = 'TCSComputation'"
        End If
        strSQL = strSQL & " Order by CertificateID"
        Dim rsTan As New DataTable
        rsTan = Connect.GetTable(strSQL)
        Dim rsReportData As DataRow
        For i = 0 To rsTan.Rows.Count - 1
            rsReportData = rsTan.Rows(i)
            ' Grows the sheet one row at a time so that a spare row always stays after the last
            ' filled one. For example, with 50 rows the sheet grows to 51 when i reaches 49.
            If i >= sprRegister_Sheet1.RowCount - 1 Then
                sprRegister_Sheet1.RowCount = sprRegister_Sheet1.RowCount + 1
            End If
            ' Column 0 holds the zero-based position, so the first certificate shows 0.
            sprRegister_Sheet1.Cells(i, 0).Text = i
            sprRegister_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rsReportData("CertificateID")), "", rsReportData("CertificateID"))
            ' A null CertificateID becomes Val("") = 0. The per-row aggregate queries below then
            ' look for certificate 0.
            l_CertificateID = Val(IIf(IsDBNull(rsReportData("CertificateID")), "", rsReportData("CertificateID")))
            sprRegister_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rsReportData("Branch")), "", rsReportData("Branch"))
            sprRegister_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rsReportData("AutoCertificateNumber")), "", rsReportData("AutoCertificateNumber"))
            sprRegister_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(rsReportData("CertificateNumber")), "", rsReportData("CertificateNumber"))
            sprRegister_Sheet1.Cells(i, 5).Text = IIf(IsDBNull(rsReportData("CertificateStatus")), "", rsReportData("CertificateStatus"))
            ' Only the Prepared and Issued statuses change the row colour. Any other status keeps
            ' the sheet's default colour.
            Select Case sprRegister_Sheet1.Cells(i, 5).Text
                Case "Prepared"
                    sprRegister_Sheet1.Rows(i).BackColor = Color.White
                Case "Issued"
                    sprRegister_Sheet1.Rows(i).BackColor = Color.PaleGreen
            End Select
            ' The period columns come from the form's masked boxes, not from the record, so every
            ' row shows the same period. An unparsable date makes CDate fail and ends the load
            ' through ErrPart.
            sprRegister_Sheet1.Cells(i, 6).Text = CDate(mskPeriodFrom.Text).ToString("dd/MM/yyyy")
            sprRegister_Sheet1.Cells(i, 7).Text = CDate(mskPeriodTo.Text).ToString("dd/MM/yyyy")
            sprRegister_Sheet1.Cells(i, 8).Text = IIf(IsDBNull(rsReportData("DeducteeName")), "", rsReportData("DeducteeName"))
            sprRegister_Sheet1.Cells(i, 9).Text = IIf(IsDBNull(rsReportData("DeducteePAN")), "", rsReportData("DeducteePAN"))
            sprRegister_Sheet1.Cells(i, 10).Text = IIf(IsDBNull(rsReportData("DeducteeAddress")), "", rsReportData("DeducteeAddress"))

            ' Counts and totals the payment summary lines for this certificate. When the
            ' certificate has no lines, Read returns False and columns 11 and 12 stay empty rather
            ' than showing 0.
            strSQL = "Select CertificateID,Count(*) as PaymentSummaryRecords,Sum(AmountPaid)as PaymentSummaryTotalAmount From TDS_Form27D_PaymentSummary  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "' And CertificateID =" & l_CertificateID & " Group By CertificateID"
            ' The same query is run through the SQL Server or MySQL reader according to
            ' blnIsMySql. Each reader is closed before the next query is issued.
            If blnIsMySql = False Then
                Dim rsCount As SqlDataReader = Connect.GetReader(strSQL)
                If rsCount.Read Then
                    sprRegister_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rsCount("PaymentSummaryRecords")), "", rsCount("PaymentSummaryRecords"))
                    sprRegister_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rsCount("PaymentSummaryTotalAmount")), "", rsCount("PaymentSummaryTotalAmount"))
                End If
                rsCount.Close()
            Else
                Dim rsCount As MySql.Data.MySqlClient.MySqlDataReader = Connect.GetReaderMysql(strSQL)
                If rsCount.Read Then
                    sprRegister_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rsCount("PaymentSummaryRecords")), "", rsCount("PaymentSummaryRecords"))
                    sprRegister_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rsCount("PaymentSummaryTotalAmount")), "", rsCount("PaymentSummaryTotalAmount"))
                End If
                rsCount.Close()
            End If
            ' Deducted and deposited totals fall back to "0" when null, unlike the text columns,
            ' which fall back to an empty string.
            sprRegister_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rsReportData("TotalTaxDeducted")), "0", rsReportData("TotalTaxDeducted"))
            sprRegister_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rsReportData("TotalTaxDeposited")), "0", rsReportData("TotalTaxDeposited"))

            strSQL = "Select CertificateID,Count(*) as AnnexureIRecords From TDS_Form27D_AnnexureI  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "' And CertificateID =" & l_CertificateID & " Group By CertificateID"
            If blnIsMySql = False Then
                Dim rsCount1 As SqlDataReader = Connect.GetReader(strSQL)
                If rsCount1.Read Then
                    sprRegister_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rsCount1("AnnexureIRecords")), "0", rsCount1("AnnexureIRecords"))
                End If
                rsCount1.Close()
            Else
                Dim rsCount1 As MySql.Data.MySqlClient.MySqlDataReader = Connect.GetReaderMysql(strSQL)
                If rsCount1.Read Then
                    sprRegister_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rsCount1("AnnexureIRecords")), "0", rsCount1("AnnexureIRecords"))
                End If
                rsCount1.Close()
            End If
            ' Annexure II record count for this certificate goes into column 16, with the same
            ' empty-when-absent behaviour.
            strSQL = "Select CertificateID,Count(*) as AnnexureIIRecords From TDS_Form27D_AnnexureII  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "' And CertificateID =" & l_CertificateID & " Group By CertificateID"
            If blnIsMySql = False Then
                Dim rsCount2 As SqlDataReader = Connect.GetReader(strSQL)
                If rsCount2.Read Then
                    sprRegister_Sheet1.Cells(i, 16).Text = IIf(IsDBNull(rsCount2("AnnexureIIRecords")), "0", rsCount2("AnnexureIIRecords"))
                End If
                rsCount2.Close()
            Else
                Dim rsCount2 As MySql.Data.MySqlClient.MySqlDataReader = Connect.GetReaderMysql(strSQL)
                If rsCount2.Read Then
                    sprRegister_Sheet1.Cells(i, 16).Text = IIf(IsDBNull(rsCount2("AnnexureIIRecords")), "0", rsCount2("AnnexureIIRecords"))
                End If
                rsCount2.Close()
            End If
        Next
' Both the normal and the error path pass through here, so the wait cursor is always restored.
EndPart:
        Me.Cursor = Cursors.Default
        Exit Sub
ErrPart:
        MsgBox("frmForm133_27D - LoadRegister :" & vbCrLf & Err.Description)
        Resume EndPart
    End Sub
    Private Sub btnPreviewRegister_Click(sender As System.Object, e As System.EventArgs) Handles btnPreviewRegister.Click
        ' Prints the register grid, titled with the deductor name, AY, quarter and the text "Form
        ' 27D Register".
        PrintSpreadSheet(sprRegister, txtDeductorName.Text & "/A.Y." & txtAY.Text & "/" & cboQuarter.Text & "/" & "Form 27D Register", "GalreRen e-TDS")
    End Sub
    Private Sub btnExportRegister_Click(sender As System.Object, e As System.EventArgs) Handles btnExportRegister.Click
        ExportSpreadsheetToExcel(sprRegister)
    End Sub
    ''' <summary>
    ''' Writes the certificate number (column 4) and status (column 5) of each filled grid row back
    ''' to TDS_Form27D, keyed by the CertificateID in column 1. LoadRegister fills rows contiguously
    ''' from 0, so NonEmptyRowCount covers exactly the loaded certificates. An error stops the loop:
    ''' rows already updated stay saved and later rows are not written.
    ''' </summary>
    Private Sub btnSaveCustomNoAndStatus_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveCustomNoAndStatus.Click
        On Error GoTo ErrPart
        Dim CertificateID As Long
        Dim r As Integer
        Me.Cursor = Cursors.WaitCursor

        Dim CertificateNumber As String
        Dim CertificateStatus As String
        Dim strSQL As String
        For r = 0 To sprRegister_Sheet1.NonEmptyRowCount - 1
            CertificateID = Val(sprRegister_Sheet1.Cells(r, 1).Value)
            CertificateNumber = sprRegister_Sheet1.Cells(r, 4).Text
            CertificateStatus = sprRegister_Sheet1.Cells(r, 5).Text
            ' Repeats LoadRegister's assessee, AY, quarter and source filters. An update therefore
            ' only touches a certificate of the currently selected source, even if the grid was
            ' loaded under another selection.
            strSQL = "Update [TDS_Form27D] Set CertificateNumber = '" & SqlText(CertificateNumber) & "', CertificateStatus = '" & SqlText(CertificateStatus) & "' Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "'"
            If rad27EQ.Checked = True Then
                strSQL = strSQL & " And CertificateGeneratedFrom = '27EQ'"
            ElseIf radManual.Checked = True Then
                strSQL = strSQL & " And CertificateGeneratedFrom = 'Others'"
            ElseIf radCorporate.Checked = True Then
                strSQL = strSQL & " And CertificateGeneratedFrom = 'TCSComputation'"
            End If
            strSQL = strSQL & " And CertificateID = " & CertificateID
            Connect.RunSql(strSQL)
        Next
EndPart:
        Me.Cursor = Cursors.Default
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm133_27D : btnSaveCustomNoAndStatus_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EndPart
    End Sub
    ''' <summary>
    ''' Builds the Form 27D report and shows it in the preview window.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo ErrPart

        ' Blocks preview only when blnETDSStandard is False, the license type is LIC_VERSION, the
        ' certificate source is not Manual and the product is ETDS_STANDARD. Manual certificates
        ' can always be previewed.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            If radManual.Checked = False Then
                Select Case LicenseProduct
                    Case License_Product.ETDS_STANDARD
                        MsgBox("Your License Product is GalreRen e-TDS. You can not Preview Or Print Certificate generated in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                        Exit Sub
                    Case Else
                End Select
            End If
        End If
        ' Changed margins are stored under the "Form27D" key once, then the flag is cleared so
        ' unchanged margins are not rewritten on the next preview.
        If blnMarginChange = True Then
            Report.AddUpdateMargin("Form27D", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
            blnMarginChange = False
        End If

        Dim myPageMargins As PageMargins
        ' A new ReportDocument is created for each preview so that settings and data from an
        ' earlier run do not carry over.
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form133_27D.rpt", OpenReportMethod.OpenReportByDefault)
        Report.ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        myPageMargins = New PageMargins
        ' Margins are entered in millimetres and converted to twips at 56.7 per millimetre. For
        ' example, 10 becomes 567.
        myPageMargins.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        myPageMargins.topMargin = CInt(Val(txtTop.Text) * 56.7)
        Report.ReportToView.PrintOptions.ApplyPageMargins(myPageMargins)
        ' Populate27D must run after Load, because it sets data sources and suppression on the
        ' document just loaded.
        Populate27D()
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()
EndPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm133_27D : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EndPart
    End Sub
    ''' <summary>
    ''' Loads the main certificate table and the three subreport tables, toggles report sections and
    ''' fills the text objects from the form. On Error Resume Next means any failing step is
    ''' skipped, so the report can appear with partial data or default formatting.
    ''' </summary>
    Private Sub Populate27D()
        On Error Resume Next
        Dim rsTan As New DataTable
        Dim rsDeductee As New DataTable
        Dim rsAnnexure1 As New DataTable
        Dim rsAnnexure2 As New DataTable
        Dim strAnnexure1 As String = ""
        Dim strAnnexure2 As String = ""
        Dim strSQL As String
        strSQL = "Select * From TDS_Form27D Form27D Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "'"
        If rad27EQ.Checked = True Then
            strSQL = strSQL & " And CertificateGeneratedFrom = '27EQ'"
        ElseIf radManual.Checked = True Then
            strSQL = strSQL & " And CertificateGeneratedFrom = 'Others'"
        ElseIf radCorporate.Checked = True Then
            strSQL = strSQL & " And CertificateGeneratedFrom = 'TCSComputation'"
        End If

        ' When chkSelectedRecord is checked, every query is narrowed to the certificate in
        ' lblCertificateID. Otherwise all certificates matching the filters are printed.
        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateID =" & Val(lblCertificateID.Text)
        End If
        ' The main report lists certificates by deductee name, whereas the register grid lists
        ' them by CertificateID.
        strSQL = strSQL & " Order by DeducteeName"
        rsTan = Connect.GetTable(strSQL)

        ' The annexure and payment queries filter only on assessee, AY, quarter and the optional
        ' certificate. They carry no CertificateGeneratedFrom condition.
        strSQL = "Select * From TDS_Form27D_AnnexureI Form27DAnnexure1 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "' "
        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateID =" & Val(lblCertificateID.Text)
        End If
        ' Rows with a null or empty deposit date are excluded. The rest are sorted by certificate
        ' and then by the date parsed as dd/mm/yyyy, using style 103 on SQL Server and str_to_date
        ' on MySQL. This gives chronological order; a plain text sort would put day 02 of a later
        ' month before day 15 of an earlier one.
        If blnIsMySql = False Then
            strSQL = strSQL & " And (DateOfDeposit IS Not NULL And DateOfDeposit <> '')"
            strSQL = strSQL & " Order By  CertificateID, Convert(smalldatetime,DateOfDeposit,103)"
        Else
            strSQL = strSQL & " And (DateOfDeposit IS Not NULL And DateOfDeposit <> '')"
            strSQL = strSQL & " Order By  CertificateID, str_to_date(DateOfDeposit,'%d/%m/%Y')"
        End If
        rsAnnexure1 = Connect.GetTable(strSQL)

        strSQL = "Select * From TDS_Form27D_AnnexureII Form27DAnnexure2 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "'"
        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateID =" & Val(lblCertificateID.Text)
        End If
        If blnIsMySql = False Then
            strSQL = strSQL & " And DateOfDeposit IS Not NULL And DateOfDeposit <> ''"
            strSQL = strSQL & " Order By  CertificateID, Convert(smalldatetime,DateOfDeposit,103)"
        Else
            strSQL = strSQL & " And DateOfDeposit IS Not NULL And DateOfDeposit <> ''"
            strSQL = strSQL & " Order By  CertificateID, str_to_date(DateOfDeposit,'%d/%m/%Y')"
        End If
        rsAnnexure2 = Connect.GetTable(strSQL)

        strSQL = "Select * From TDS_Form27D_PaymentSummary Form27DPayment Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) & "'"
        If chkSelectedRecord.Checked = True Then
            strSQL = strSQL & " And CertificateID =" & Val(lblCertificateID.Text)
        End If
        ' Payment summary rows follow the same rule on DateOfPayment: blank dates are dropped and
        ' the rest are ordered chronologically within each certificate.
        If blnIsMySql = False Then
            strSQL = strSQL & " And DateOfPayment IS Not NULL And DateOfPayment <> ''"
            strSQL = strSQL & " Order By  CertificateID, Convert(smalldatetime,DateOfPayment,103)"
        Else
            strSQL = strSQL & " And DateOfPayment IS Not NULL And DateOfPayment <> ''"
            strSQL = strSQL & " Order By  CertificateID, str_to_date(DateOfPayment,'%d/%m/%Y')"
        End If
        rsDeductee = Connect.GetTable(strSQL)

        ' The notes section and the amount-paid group footer are shown or hidden by their
        ' checkboxes.
        If chkNotes.Checked = True Then
            Report.ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = False
        Else
            Report.ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = True
        End If
        If chkShowAmtPaidTotal.Checked = True Then
            Report.ReportToView.ReportDefinition.Sections("GroupFooterSection1").SectionFormat.EnableSuppress = False
        Else
            Report.ReportToView.ReportDefinition.Sections("GroupFooterSection1").SectionFormat.EnableSuppress = True
        End If

        ' The main table feeds the report body. Each subreport is bound by name, so these names
        ' must match the subreports in Form133_27D.rpt.
        Report.ReportToView.SetDataSource(rsTan)
        Report.ReportToView.OpenSubreport("PaymentSummary").SetDataSource(rsDeductee)
        Report.ReportToView.OpenSubreport("AnnexureI").SetDataSource(rsAnnexure1)
        Report.ReportToView.OpenSubreport("AnnexureII").SetDataSource(rsAnnexure2)

        On Error Resume Next
        Report.SetCrText(Report.ReportToView, "txtVerificationName", txtPersonResponsibleName.Text)
        Report.SetCrText(Report.ReportToView, "txtVerificationFatherName", txtSonOrDaughterOf.Text)
        Report.SetCrText(Report.ReportToView, "txtCapacity", txtCapacity.Text)
        Report.SetCrText(Report.ReportToView, "txtPlace", txtPlace.Text)
        Report.SetCrText(Report.ReportToView, "txtDate", mskDate.Text)
        Report.SetCrText(Report.ReportToView, "txtDesignation", txtCapacity.Text)
        Report.SetCrText(Report.ReportToView, "txtFullName", txtPersonResponsibleName.Text)
        Report.SetCrText(Report.ReportToView, "txtUserText", txtUserNote.Text)
        Report.SetCrText(Report.ReportToView, "txtUserText", txtUserNote.Text)
        Report.SetCrText(Report.ReportToView, "txtCITAddress", txtCITAddress.Text)
        Report.SetCrText(Report.ReportToView, "txtCITCity", txtCITCity.Text)
        Report.SetCrText(Report.ReportToView, "txtCITPin", txtCITPin.Text)
        Report.SetCrText(Report.ReportToView, "txtDeductorPAN", txtDeductorPAN.Text)
        Report.SetCrText(Report.ReportToView, "txtDeductorTAN", txtTAN.Text)
        Report.SetCrText(Report.ReportToView, "txtDeductorAddress", txtDeductorAddress.Text)
        Report.SetCrText(Report.ReportToView, "txtDeductorName", txtDeductorName.Text)
        ' The serial-number option takes precedence. When it is checked, the auto number shows and
        ' the custom certificate number is hidden. When neither option is checked, both numbers
        ' are hidden.
        If chkSerialNo.Checked = True Then
            Report.ReportToView.ReportDefinition.ReportObjects.Item("AutoCertificateNumber1").ObjectFormat.EnableSuppress = False
            Report.ReportToView.ReportDefinition.ReportObjects.Item("CertificateNumber1").ObjectFormat.EnableSuppress = True
        Else
            If chkPrintCertificateNo.Checked = True Then
                Report.ReportToView.ReportDefinition.ReportObjects.Item("AutoCertificateNumber1").ObjectFormat.EnableSuppress = True
                Report.ReportToView.ReportDefinition.ReportObjects.Item("CertificateNumber1").ObjectFormat.EnableSuppress = False
            Else
                Report.ReportToView.ReportDefinition.ReportObjects.Item("AutoCertificateNumber1").ObjectFormat.EnableSuppress = True
                Report.ReportToView.ReportDefinition.ReportObjects.Item("CertificateNumber1").ObjectFormat.EnableSuppress = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prepares the same report as the preview but hands off to frmPrint. The license check and
    ''' margin saving match btnPreview_Click.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo ErrPart
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            If radManual.Checked = False Then
                Select Case LicenseProduct
                    Case License_Product.ETDS_STANDARD
                        MsgBox("Your License Product is GalreRen e-TDS. You can not Preview Or Print Certificate generated in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                        Exit Sub
                    Case Else
                End Select
            End If
        End If
        Dim myPageMargins As PageMargins
        If blnMarginChange = True Then
            Report.AddUpdateMargin("Form27D", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
            blnMarginChange = False
        End If

        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form133_27D.rpt", OpenReportMethod.OpenReportByDefault)
        Report.ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        ' Here Populate27D runs before the paper size and margins are set, the reverse of the
        ' preview order. Both orders finish with the same print options on Report.ReportToView.
        Populate27D()
        Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        myPageMargins = New PageMargins
        myPageMargins.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        myPageMargins.topMargin = CInt(Val(txtTop.Text) * 56.7)
        Report.ReportToView.PrintOptions.ApplyPageMargins(myPageMargins)
        ' The prepared document stays in Report.ReportToView. frmPrint is only shown here and is
        ' not given a report source.
        frmPrint.Show()
EndPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm133_27D: btnPrint_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EndPart
    End Sub
    ''' <summary>
    ''' Any edit to the left margin marks the margins for saving on the next preview or print.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub
    ''' <summary>
    ''' Any edit to the top margin marks the margins for saving on the next preview or print.
    ''' </summary>
    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub
    ''' <summary>
    ''' Shows the export panel above the other controls at a fixed size of 461 by 98.
    ''' </summary>
    Private Sub btnExportCertificate_Click(sender As Object, e As EventArgs) Handles btnExportCertificate.Click
        grpExportCertificate.Visible = True
        grpExportCertificate.BringToFront()
        grpExportCertificate.Width = 461
        grpExportCertificate.Height = 98
    End Sub
    ''' <summary>
    ''' Hides the export panel without touching the path already chosen.
    ''' </summary>
    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        grpExportCertificate.Visible = False
    End Sub
    ''' <summary>
    ''' Puts the chosen folder into txtPath. Cancelling the dialog leaves the previous path
    ''' unchanged.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowse.Click
        On Error Resume Next
        Dim fileName As String
        Dim dlg = New FolderBrowserDialog()
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        fileName = dlg.SelectedPath
        txtPath.Text = fileName
    End Sub
End Class
