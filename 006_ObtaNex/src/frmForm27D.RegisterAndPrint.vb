' Lists every Form 27D certificate saved for the chosen assessee, AY and quarter in a register
' grid, filtered by the checked source option, and adds record counts and totals read from the
' payment summary and two annexure tables. The grid can be printed, exported, or used to write
' edited certificate numbers and statuses back to the header table. Preview and print both load
' the Crystal report into the shared ReportToView, apply the page margins, then call Populate27D,
' which fills the report and its three subreports from the same keys. Populate27D only works after
' a handler has loaded ReportToView. The margin text boxes set blnMarginChange, so the margins are
' stored only when they were edited.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Math
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmForm27D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any error jumps to L3, which shows the message and resumes at L2, so the wait cursor is
    ''' reset on both paths. Rows already written before the error stay in the grid.
    ''' </summary>
    Private Sub LoadRegister()

        On Error GoTo L3

        Me.Cursor = Cursors.WaitCursor

        ' Dropping the row count to zero first discards the rows of an earlier load, and then 50
        ' empty rows are laid out.
        sprRegister_Sheet1.RowCount = 0
        sprRegister_Sheet1.RowCount = 50

        ' j starts at 1 here, but the For loop resets it to 0 before any use.
        Dim strQry As String : Dim lngCertificateID As Long : Dim j As Integer = 1

        ' The quarter key is built from the last character of the combo text, so "Q2" becomes
        ' "Quarter-2". The save code builds the key the same way, so saved rows are found here.
        strQry = "Select * From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "'"

        ' If no source option is checked, no CertificateGeneratedFrom filter is added, and
        ' certificates from every source are listed.
        If rad27EQ.Checked = True Then
            strQry = strQry & " And CertificateGeneratedFrom = '" & "27EQ'"
        Else
            If radManual.Checked = True Then
                strQry = strQry & " And CertificateGeneratedFrom = '" & "Others'"
            Else
                If radCorporate.Checked = True Then
                    strQry = strQry & " And CertificateGeneratedFrom = '" & "TCSComputation'"
                End If
            End If
        End If

        strQry = strQry & " Order by CertificateID"

        Dim dtbForm27D As New DataTable
        dtbForm27D = Connect.GetTable(strQry)
        Dim dr As DataRow

        For j = 0 To dtbForm27D.Rows.Count - 1

            dr = dtbForm27D.Rows(j)

            ' The grid grows one row at a time once j reaches the last row. With 50 rows, j = 49
            ' fails 49 < 49 and the count becomes 51, so a blank row always follows the last
            ' certificate.
            If Not j < sprRegister_Sheet1.RowCount - 1 Then
                sprRegister_Sheet1.RowCount = sprRegister_Sheet1.RowCount + 1
            End If
            ' Column 0 shows the zero-based position, so the first certificate is numbered 0.
            sprRegister_Sheet1.Cells(j, 0).Text = j
            sprRegister_Sheet1.Cells(j, 1).Text = IIf(IsDBNull(dr("CertificateID")) = True, "", dr("CertificateID"))
            ' This ID keys the three child queries below. A NULL ID gives Val("") = 0.
            lngCertificateID = Val(IIf(IsDBNull(dr("CertificateID")) = True, "", dr("CertificateID")))
            sprRegister_Sheet1.Cells(j, 2).Text = IIf(IsDBNull(dr("Branch")) = True, "", dr("Branch"))
            sprRegister_Sheet1.Cells(j, 3).Text = IIf(IsDBNull(dr("AutoCertificateNumber")) = True, "", dr("AutoCertificateNumber"))
            sprRegister_Sheet1.Cells(j, 4).Text = IIf(IsDBNull(dr("CertificateNumber")) = True, "", dr("CertificateNumber"))
            sprRegister_Sheet1.Cells(j, 5).Text = IIf(IsDBNull(dr("CertificateStatus")) = True, "", dr("CertificateStatus"))

            ' Only "Prepared" and "Issued" set a colour. Any other status leaves the row's colour
            ' as it was.
            Select Case sprRegister_Sheet1.Cells(j, 5).Text
                Case "Prepared"
                    sprRegister_Sheet1.Rows(j).BackColor = Color.White

                Case "Issued"
                    sprRegister_Sheet1.Rows(j).BackColor = Color.PaleGreen
            End Select

            ' Both period columns come from the form's mask boxes, not from the row, so every
            ' certificate shows the same period. If a mask does not parse as a date, CDate raises
            ' and the load stops at this row through L3.
            sprRegister_Sheet1.Cells(j, 6).Text = CDate(mskPeriodFrom.Text).ToString("dd/MM/yyyy")
            sprRegister_Sheet1.Cells(j, 7).Text = CDate(mskPeriodTo.Text).ToString("dd/MM/yyyy")
            sprRegister_Sheet1.Cells(j, 8).Text = IIf(IsDBNull(dr("DeducteeName")) = True, "", dr("DeducteeName"))
            sprRegister_Sheet1.Cells(j, 9).Text = IIf(IsDBNull(dr("DeducteePAN")) = True, "", dr("DeducteePAN"))
            sprRegister_Sheet1.Cells(j, 10).Text = IIf(IsDBNull(dr("DeducteeAddress")) = True, "", dr("DeducteeAddress"))

            ' The grouping is filtered to one certificate, so it returns at most one row. With no
            ' payment rows, Read is False and columns 11 and 12 stay blank.
            strQry = "Select CertificateID,Count(*) as PaymentSummaryRecords,Sum(AmountPaid)as PaymentSummaryTotalAmount From TDS_Form27D_PaymentSummary  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lngCertificateID & " Group By CertificateID"

            ' Both branches run the same query. Only the reader type changes with the active
            ' database.
            If Not blnIsMySql Then

                Dim drGetCount As SqlDataReader
                drGetCount = Connect.GetReader(strQry)

                If drGetCount.Read = True Then
                    sprRegister_Sheet1.Cells(j, 11).Text = IIf(IsDBNull(drGetCount("PaymentSummaryRecords")) = True, "", drGetCount("PaymentSummaryRecords"))
                    sprRegister_Sheet1.Cells(j, 12).Text = IIf(IsDBNull(drGetCount("PaymentSummaryTotalAmount")) = True, "", drGetCount("PaymentSummaryTotalAmount"))
                End If

                drGetCount.Close()

            Else

                Dim drGetCount As MySqlDataReader
                drGetCount = Connect.GetReaderMysql(strQry)

                If drGetCount.Read = True Then
                    sprRegister_Sheet1.Cells(j, 11).Text = IIf(IsDBNull(drGetCount("PaymentSummaryRecords")) = True, "", drGetCount("PaymentSummaryRecords"))
                    sprRegister_Sheet1.Cells(j, 12).Text = IIf(IsDBNull(drGetCount("PaymentSummaryTotalAmount")) = True, "", drGetCount("PaymentSummaryTotalAmount"))
                End If

                drGetCount.Close()

            End If

            ' The tax columns fall back to "0" on NULL, while the text columns above fall back to
            ' an empty string.
            sprRegister_Sheet1.Cells(j, 13).Text = IIf(IsDBNull(dr("TotalTaxDeducted")) = True, "0", dr("TotalTaxDeducted"))
            sprRegister_Sheet1.Cells(j, 14).Text = IIf(IsDBNull(dr("TotalTaxDeposited")) = True, "0", dr("TotalTaxDeposited"))

            strQry = "Select CertificateID,Count(*) as AnnexureIRecords From TDS_Form27D_AnnexureI  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lngCertificateID & " Group By CertificateID"

            If Not blnIsMySql Then

                Dim drGetCount As SqlDataReader
                drGetCount = Connect.GetReader(strQry)

                If drGetCount.Read = True Then
                    sprRegister_Sheet1.Cells(j, 15).Text = IIf(IsDBNull(drGetCount("AnnexureIRecords")) = True, "0", drGetCount("AnnexureIRecords"))
                End If
                drGetCount.Close()

            Else

                Dim drGetCount As MySqlDataReader
                drGetCount = Connect.GetReaderMysql(strQry)

                If drGetCount.Read = True Then
                    sprRegister_Sheet1.Cells(j, 15).Text = IIf(IsDBNull(drGetCount("AnnexureIRecords")) = True, "0", drGetCount("AnnexureIRecords"))
                End If
                drGetCount.Close()

            End If

            strQry = "Select CertificateID,Count(*) as AnnexureIIRecords From TDS_Form27D_AnnexureII  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lngCertificateID & " Group By CertificateID"

            If Not blnIsMySql Then

                Dim drGetCount As SqlDataReader
                drGetCount = Connect.GetReader(strQry)

                If drGetCount.Read = True Then
                    sprRegister_Sheet1.Cells(j, 16).Text = IIf(IsDBNull(drGetCount("AnnexureIIRecords")) = True, "0", drGetCount("AnnexureIIRecords"))
                End If
                drGetCount.Close()

            Else

                Dim drGetCount As MySqlDataReader
                drGetCount = Connect.GetReaderMysql(strQry)

                If drGetCount.Read = True Then
                    sprRegister_Sheet1.Cells(j, 16).Text = IIf(IsDBNull(drGetCount("AnnexureIIRecords")) = True, "0", drGetCount("AnnexureIIRecords"))
                End If
                drGetCount.Close()

            End If

        Next

' The normal path and the error path both end here, so the cursor always goes back to default.
L2:
        Me.Cursor = Cursors.Default

        Exit Sub

L3:
        MsgBox("frmForm27D - LoadRegister :" & vbCrLf & Err.Description)

        Resume L2

    End Sub

    Private Sub btnPreviewRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreviewRegister.Click
        ' The print title joins deductor name, AY and quarter text, for example
        ' "Name/A.Y.<AY>/Q1/Form 27D Register".
        Call TaxPro_TDS.PrintSpreadSheet(sprRegister, txtDeductorName.Text & "/A.Y." & txtAY.Text & "/" & cboQuarter.Text & "/Form 27D Register", "TaxPro e-TDS")
    End Sub

    Private Sub btnExportRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExportRegister.Click
        Call TaxPro_TDS.ExportSpreadsheetToExcel(sprRegister)
    End Sub

    ''' <summary>
    ''' Writes the number and status columns of each register row back to the header table. Errors
    ''' go to L1, and rows updated before the error stay updated.
    ''' </summary>
    Private Sub btnSaveCustomNoAndStatus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSaveCustomNoAndStatus.Click

        On Error GoTo L1

        Dim strQry As String : Dim lngCertificateID As Long : Dim strCertificateNumber As String = "" : Dim strCertificateStatus As String = "" : Dim j As Integer

        Me.Cursor = Cursors.WaitCursor

        ' The loop covers the rows counted by NonEmptyRowCount. Rows past the last certificate are
        ' not read.
        For j = 0 To sprRegister_Sheet1.NonEmptyRowCount - 1
            ' The ID comes from column 1. A row with no ID gives Val 0, so its update only touches
            ' rows whose CertificateID is 0.
            lngCertificateID = Val(sprRegister_Sheet1.Cells(j, 1).Value)
            ' Single quotes are doubled so the text can sit inside the quoted SQL literal; "A'1"
            ' becomes "A''1".
            strCertificateNumber = Replace(sprRegister_Sheet1.Cells(j, 4).Text, "'", "''")
            strCertificateStatus = Replace(sprRegister_Sheet1.Cells(j, 5).Text, "'", "''")

            strQry = "Update TDS_Form27D Set CertificateNumber = '" & strCertificateNumber & "', CertificateStatus = '" & strCertificateStatus & "' Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "'"

            ' The same source filter as LoadRegister is added, so each update targets the set of
            ' certificates the grid was loaded from.
            If rad27EQ.Checked = True Then
                strQry = strQry & " And CertificateGeneratedFrom = '" & "27EQ'"
            Else
                If radManual.Checked = True Then
                    strQry = strQry & " And CertificateGeneratedFrom = '" & "Others'"
                Else
                    If radCorporate.Checked = True Then
                        strQry = strQry & " And CertificateGeneratedFrom = '" & "TCSComputation'"
                    End If
                End If
            End If

            ' CertificateID completes the key, so each update changes at most the rows of one
            ' certificate.
            strQry = strQry & " And CertificateID = " & lngCertificateID

            Call Connect.RunSql(strQry)
        Next

L0:
        Me.Cursor = Cursors.Default

        Exit Sub

L1:
        MsgBox("Error at frmForm27D : btnSaveCustomNoAndStatus_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)

        Resume L0

    End Sub

    ''' <summary>
    ''' Errors go to L1, which shows the message and leaves the handler with no preview opened.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click

        On Error GoTo L1

        ' Preview is refused only when blnETDSStandard is False, the licence type is LIC_VERSION,
        ' manual mode is off and the licensed product is ETDS_STANDARD. In every other case it
        ' goes ahead.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION And radManual.Checked = False Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print Certificate generated in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' Margins are stored only after a margin box has changed. The flag is cleared so the next
        ' preview does not store them again.
        If blnMarginChange = True Then
            Call AddUpdateMargin("Form27D", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If

        ' The previous report document is disposed before a new one replaces it in the shared
        ' field.
        If ReportToView IsNot Nothing Then ReportToView.Dispose()
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ' The template is read from the Reports folder under the startup path. If the file is
        ' missing, Load raises and control goes to L1.
        ReportToView.Load(Application.StartupPath & "\Reports\Form27D.rpt")
        ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        Dim pgMargin As New PageMargins

        ' Crystal page margins are in twips, and 56.7 twips make a millimetre, so an entry of 10
        ' becomes 567.
        pgMargin.leftMargin = Val(txtLeft.Text) * 56.7
        pgMargin.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(pgMargin)

        ' This call must come after Load, because Populate27D sets sections, data sources and text
        ' objects on ReportToView.
        Call Populate27D()

        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

L0:
        Exit Sub

L1:
        MsgBox("Error at frmForm27D : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)

        Resume L0

    End Sub

    ''' <summary>
    ''' On Error Resume Next skips any failing step. A bad query or a missing section or object name
    ''' leaves the report partly filled instead of stopping.
    ''' </summary>
    Private Sub Populate27D()

        On Error Resume Next
        Dim dtbForm27D As New DataTable
        Dim dtbPaymentSummary As New DataTable
        Dim dtbAnnexureI As New DataTable
        Dim dtbAnnexureII As New DataTable
        Dim strReportFormula As String = ""
        Dim strOrder As String = ""

        ' The header rows use the same key and source filter as the register, but they are sorted
        ' by deductee name.
        Dim strQry As String = "Select * From TDS_Form27D Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "'"

        If rad27EQ.Checked = True Then
            strQry = strQry & " And CertificateGeneratedFrom = '" & "27EQ'"
        Else
            If radManual.Checked = True Then
                strQry = strQry & " And CertificateGeneratedFrom = '" & "Others'"
            Else
                If radCorporate.Checked = True Then
                    strQry = strQry & " And CertificateGeneratedFrom = '" & "TCSComputation'"
                End If
            End If
        End If

        ' With chkSelectedRecord checked, all four queries are limited to the certificate in
        ' lblCertificateID. Otherwise every certificate of the quarter is printed.
        If chkSelectedRecord.Checked = True Then
            strQry = strQry & " And CertificateID =" & Val(lblCertificateID.Text)
        End If
        strQry = strQry & " Order by DeducteeName"
        dtbForm27D = Connect.GetTable(strQry)

        ' The child queries use no source filter, so they return rows of every source for the
        ' quarter.
        strQry = "Select * From TDS_Form27D_AnnexureI Form27DAnnexure1 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "' "

        If chkSelectedRecord.Checked = True Then
            strQry = strQry & " And CertificateID =" & Val(lblCertificateID.Text)
        End If
        If Not blnIsMySql Then
            ' Rows with a NULL or empty deposit date are left out. The dates are stored as
            ' day/month/year text, so style 103 in SQL Server and '%d/%m/%Y' in MySQL turn them
            ' into dates for a calendar order within each certificate.
            strQry = strQry & " And (DateOfDeposit IS Not NULL And DateOfDeposit <> '') Order By  CertificateID, Convert(smalldatetime,DateOfDeposit,103)"
        Else
            strQry = strQry & " And (DateOfDeposit IS Not NULL And DateOfDeposit <> '') Order By  CertificateID, str_to_date(DateOfDeposit,'%d/%m/%Y')"
        End If

        dtbAnnexureI = Connect.GetTable(strQry)

        strQry = "Select * From TDS_Form27D_AnnexureII Form27DAnnexure2 Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "'"

        If chkSelectedRecord.Checked = True Then
            strQry = strQry & " And CertificateID =" & Val(lblCertificateID.Text)
        End If
        If Not blnIsMySql Then
            strQry = strQry & " And DateOfDeposit IS Not NULL And DateOfDeposit <> '' Order By  CertificateID, Convert(smalldatetime,DateOfDeposit,103)"
        Else
            strQry = strQry & " And DateOfDeposit IS Not NULL And DateOfDeposit <> '' Order By  CertificateID, str_to_date(DateOfDeposit,'%d/%m/%Y')"
        End If

        dtbAnnexureII = Connect.GetTable(strQry)

        strQry = "Select * From TDS_Form27D_PaymentSummary Form27DPayment Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = '" & "Quarter-" & Strings.Right(cboQuarter.Text, 1) & "'"

        If chkSelectedRecord.Checked = True Then
            strQry = strQry & " And CertificateID =" & Val(lblCertificateID.Text)
        End If
        If Not blnIsMySql Then
            ' Payment rows are ordered by payment date in the same way, and rows without a date
            ' are dropped.
            strQry = strQry & " And DateOfPayment IS Not NULL And DateOfPayment <> '' Order By  CertificateID, Convert(smalldatetime,DateOfPayment,103)"
        Else
            strQry = strQry & " And DateOfPayment IS Not NULL And DateOfPayment <> '' Order By  CertificateID, str_to_date(DateOfPayment,'%d/%m/%Y')"
        End If

        dtbPaymentSummary = Connect.GetTable(strQry)

        ' The notes section prints only when chkNotes is checked.
        If chkNotes.Checked = True Then
            ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = False
        Else
            ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = True
        End If

        ' GroupFooterSection1 is shown only when chkShowAmtPaidTotal is checked.
        If chkShowAmtPaidTotal.Checked = True Then
            ReportToView.ReportDefinition.Sections("GroupFooterSection1").SectionFormat.EnableSuppress = False
        Else
            ReportToView.ReportDefinition.Sections("GroupFooterSection1").SectionFormat.EnableSuppress = True
        End If

        ' The header table feeds the main report, and each child table feeds the subreport opened
        ' by its name.
        ReportToView.SetDataSource(dtbForm27D)
        ReportToView.OpenSubreport("PaymentSummary").SetDataSource(dtbPaymentSummary)
        ReportToView.OpenSubreport("AnnexureI").SetDataSource(dtbAnnexureI)
        ReportToView.OpenSubreport("AnnexureII").SetDataSource(dtbAnnexureII)

        On Error Resume Next
        ' Each call passes a form value to the report object of the given name. A name the
        ' template lacks is skipped by the error handler.
        Call SetCrText(ReportToView, "txtVerificationName", txtPersonResponsibleName.Text)
        Call SetCrText(ReportToView, "txtVerificationFatherName", txtSonOrDaughterOf.Text)
        Call SetCrText(ReportToView, "txtCapacity", txtCapacity.Text)
        Call SetCrText(ReportToView, "txtPlace", txtPlace.Text)
        Call SetCrText(ReportToView, "txtDate", mskDate.Text)

        ' The capacity and the responsible person's name each feed two report objects.
        Call SetCrText(ReportToView, "txtDesignation", txtCapacity.Text)
        Call SetCrText(ReportToView, "txtFullName", txtPersonResponsibleName.Text)
        Call SetCrText(ReportToView, "txtUserText", txtUserNote.Text)
        Call SetCrText(ReportToView, "txtUserText", txtUserNote.Text)

        Call SetCrText(ReportToView, "txtCITAddress", txtCITAddress.Text)
        Call SetCrText(ReportToView, "txtCITCity", txtCITCity.Text)
        Call SetCrText(ReportToView, "txtCITPin", txtCITPin.Text)
        Call SetCrText(ReportToView, "txtDeductorPAN", txtDeductorPAN.Text)
        Call SetCrText(ReportToView, "txtDeductorTAN", txtTAN.Text)
        Call SetCrText(ReportToView, "txtDeductorAddress", txtDeductorAddress.Text)
        Call SetCrText(ReportToView, "txtDeductorName", txtDeductorName.Text)

        ' chkSerialNo takes precedence and shows only the automatic number. Otherwise
        ' chkPrintCertificateNo shows only the entered number. With neither checked, both numbers
        ' are hidden.
        If chkSerialNo.Checked = True Then
            ReportToView.ReportDefinition.ReportObjects("AutoCertificateNumber1").ObjectFormat.EnableSuppress = False
            ReportToView.ReportDefinition.ReportObjects("CertificateNumber1").ObjectFormat.EnableSuppress = True
        Else
            If chkPrintCertificateNo.Checked = True Then
                ReportToView.ReportDefinition.ReportObjects("AutoCertificateNumber1").ObjectFormat.EnableSuppress = True
                ReportToView.ReportDefinition.ReportObjects("CertificateNumber1").ObjectFormat.EnableSuppress = False
            Else
                ReportToView.ReportDefinition.ReportObjects("AutoCertificateNumber1").ObjectFormat.EnableSuppress = True
                ReportToView.ReportDefinition.ReportObjects("CertificateNumber1").ObjectFormat.EnableSuppress = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Prepares the same report as preview and then shows frmPrint. This handler does not give
    ''' frmPrint a report source itself.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click

        On Error GoTo L1

        ' The same licence rule as preview applies here.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION And radManual.Checked = False Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print Certificate generated in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        If blnMarginChange = True Then
            Call AddUpdateMargin("Form27D", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If

        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form27D.rpt")
        ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        Call Populate27D()

        ' Paper size and margins are set after Populate27D here, while preview sets them before
        ' it.
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        Dim pgMargin As New PageMargins

        pgMargin.leftMargin = Val(txtLeft.Text) * 56.7
        pgMargin.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(pgMargin)

        frmPrint.Show()

L0:
        Exit Sub

L1:
        MsgBox("Error at frmForm27D: btnPrint_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)

        Resume L0

    End Sub

    ''' <summary>
    ''' Marks the margins as edited, so the next preview or print stores them.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Shows the export panel above the other controls at a fixed size.
    ''' </summary>
    Private Sub btnExportCertificate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExportCertificate.Click

        grpExportCertificate.Visible = True
        grpExportCertificate.BringToFront()
        grpExportCertificate.Width = 461
        grpExportCertificate.Height = 98

    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        grpExportCertificate.Visible = False
    End Sub

    ''' <summary>
    ''' Errors here are ignored. Cancelling the folder dialog leaves txtPath unchanged.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowse.Click

        On Error Resume Next

        Dim FilePath As New FolderBrowserDialog

        If FilePath.ShowDialog() <> DialogResult.OK Then Exit Sub

        txtPath.Text = FilePath.SelectedPath

    End Sub

End Class
