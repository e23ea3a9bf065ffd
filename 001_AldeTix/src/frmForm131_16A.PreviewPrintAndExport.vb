' Builds the Form 16A certificate report from a Crystal Reports template and lets the user preview
' it, print it, export one PDF per certificate in bulk, and then sign the exported PDFs with a
' certificate from the current user's store. Preview, print and bulk export each rebuild the
' shared Report.ReportToView document in the same order: save changed margins, create and load the
' .rpt file, call Populate16A to query four tables and bind them, then set A4 portrait and the
' margins. Populate16A must run after Load, because it writes section formats, object formats and
' data sources into that document. The margin text boxes only raise blnMarginChange, and the
' stored margin is written on the next build. Bulk export can end by calling SignwithPFX, which
' reads the PDFs from the export folder and writes signed copies to a subfolder.
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Public Class frmForm131_16A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the loaded certificate in frmPreview's Crystal viewer. Any error jumps to L1, which
    ''' shows the description and resumes at L0, so the handler leaves through a single Exit Sub.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        Dim TmpPgMrgns As PageMargins

        ' The gate applies only when the standard flag is off, the copy is licensed and Manual is
        ' not chosen. Within that case, a licensed product of ETDS_STANDARD stops with a message,
        ' while demo licenses and manually generated certificates pass through.
        If TaxPro_TDS.blnETDSStandard = False And TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.LIC_VERSION And radManual.Checked = False Then
            Select Case TaxPro_TDS.LicenseProduct
                Case TaxPro_TDS.License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print Certificate generated in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' Editing a margin only sets the flag. The new left and top values are stored under the
        ' "Form16A" key here, once, and the flag is cleared so later builds skip the save until
        ' the user types again.
        If blnMarginChange = True Then
            Report.AddUpdateMargin("Form16A", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If

        '- InIt crReportDocument
        Report.ReportToView = Nothing
        ' A fresh document is created on each click, so formats and data sources set by an earlier
        ' preview or export do not carry over.
        Report.ReportToView = New ReportDocument
        '- open report
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form131_16A.rpt")
        ' Must follow Load, because Populate16A sets suppression, data sources and text objects on
        ' this document. Under its On Error Resume Next, those steps would be skipped silently if
        ' nothing were loaded.
        Populate16A()
        Report.ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        TmpPgMrgns = New PageMargins
        ' Val reads the leading number and gives 0 for blank or non-numeric text. Crystal margins
        ' are in twips, and 56.7 is about 1440 / 25.4, so the text is read as millimetres: "10"
        ' becomes 567.
        TmpPgMrgns.leftMargin = Val(txtLeft.Text) * 56.7
        TmpPgMrgns.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(TmpPgMrgns)
        ' Binds the viewer to the shared document. The form is shown non-modally, so this handler
        ' returns at once.
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm131_16A : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Runs four queries scoped by assessee number, assessment year and quarter, binds the main
    ''' report and three subreports, and copies signer, deductor and CIT details from the form into
    ''' text objects. Because of On Error Resume Next, a failing query, missing section or missing
    ''' object is skipped and the rest still runs, so a wrong template name shows up only as missing
    ''' output.
    ''' </summary>
    Private Sub Populate16A()
        On Error Resume Next

        Dim rstForm16A As New DataTable
        Dim rstPayaddressum As New DataTable
        Dim rstAnnIExcel As New DataTable
        Dim rstAnnIIExcel As New DataTable
        Dim strCertificateCriteria As String = ""
        Dim strQuarter_Qtr16A As String = ""

        Dim FYSql As String
        ' The quarter filter uses only the last character of the combo text, so "Quarter-3" and
        ' "Q3" both give 'Quarter-3'. Single quotes in AY and in that character are doubled so
        ' they stay inside the SQL literal.
        FYSql = "Select * From TDS_Form16A Form16A Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(txtAY.Text, "'", "''") & "' And Quarter = 'Quarter-" & Replace(Microsoft.VisualBasic.Right(cboQuarter.Text, 1), "'", "''") & "'"

        ' Only the main certificate query is narrowed by source. The annexure and payment queries
        ' below match only on assessee, year, quarter and the optional certificate ID. If no
        ' option is checked, certificates from every source are included.
        If rad26Q.Checked = True Then
            FYSql = FYSql & " And CertificateGeneratedFrom = '26Q'"
        ElseIf rad27Q.Checked = True Then
            FYSql = FYSql & " And CertificateGeneratedFrom = '27Q'"
        ElseIf radManual.Checked = True Then
            FYSql = FYSql & " And CertificateGeneratedFrom = 'Others'"
        ElseIf radCorporate.Checked = True Then
            FYSql = FYSql & " And CertificateGeneratedFrom = 'NonSalaryComputation'"
        ElseIf radCorporateNonResidance.Checked = True Then
            FYSql = FYSql & " And CertificateGeneratedFrom = 'NonResidenceComputation'"
        End If

        ' Bulk export sets this checkbox before its loop, so each iteration fetches only the
        ' certificate whose ID is in lblCertificateID.
        If chkSelectedRecord.Checked = True Then
            FYSql = FYSql & " And CertificateID =" & Val(lblCertificateID.Text)
        End If

        If chkDoNotPrintCertificateWhoseTDSISZero.Checked = True Then
            FYSql = FYSql & " And TotalTaxDeducted > 0 "
        End If

        ' Ordering by deductee name fixes the page order of certificates in the main report.
        FYSql = FYSql & " Order by DeducteeName"

        ' The connection is checked before the first GetTable, and the three later queries reuse
        ' it without checking again.
        CheckDatabaseConnection()
        rstForm16A = Connect.GetTable(FYSql)

        FYSql = "Select * From TDS_Form16A_AnnexureI Form16AAnnexure1 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(txtAY.Text, "'", "''") & "' And Quarter = 'Quarter-" & Replace(Microsoft.VisualBasic.Right(cboQuarter.Text, 1), "'", "''") & "' "

        If chkSelectedRecord.Checked = True Then
            FYSql = FYSql & " And CertificateID =" & Val(lblCertificateID.Text)
        End If

        If blnIsMySql = False Then
            ' Rows without a deposit date are dropped. The date is stored as day-first text, so it
            ' is converted (SQL Server style 103, or MySQL str_to_date with %d/%m/%Y) before
            ' sorting; sorting the raw text would order by day rather than by year. blnIsMySql
            ' picks the dialect.
            FYSql = FYSql & " And (DateOfDeposit IS Not NULL And DateOfDeposit <> '') Order By  CertificateID, Convert(smalldatetime,DateOfDeposit,103)"
        Else
            FYSql = FYSql & " And (DateOfDeposit IS Not NULL And DateOfDeposit <> '') Order By  CertificateID, str_to_date(DateOfDeposit,'%d/%m/%Y')"
        End If

        rstAnnIExcel = Connect.GetTable(FYSql)

        FYSql = "Select * From TDS_Form16A_AnnexureII Form16AAnnexure2 Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(txtAY.Text, "'", "''") & "' And Quarter = 'Quarter-" & Replace(Microsoft.VisualBasic.Right(cboQuarter.Text, 1), "'", "''") & "'"

        If chkSelectedRecord.Checked = True Then
            FYSql = FYSql & " And CertificateID =" & Val(lblCertificateID.Text)
        End If

        ' Uses the same date filter and ordering as Annexure I.
        If blnIsMySql = False Then
            FYSql = FYSql & " And DateOfDeposit IS Not NULL And DateOfDeposit <> '' Order By  CertificateID, Convert(smalldatetime,DateOfDeposit,103)"
        Else
            FYSql = FYSql & " And DateOfDeposit IS Not NULL And DateOfDeposit <> '' Order By  CertificateID, str_to_date(DateOfDeposit,'%d/%m/%Y')"
        End If

        rstAnnIIExcel = Connect.GetTable(FYSql)

        FYSql = "Select * From TDS_Form16A_PaymentSummary Form16APayment Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(txtAY.Text, "'", "''") & "' And Quarter = 'Quarter-" & Replace(Microsoft.VisualBasic.Right(cboQuarter.Text, 1), "'", "''") & "'"

        If chkSelectedRecord.Checked = True Then
            FYSql = FYSql & " And CertificateID =" & Val(lblCertificateID.Text)
        End If

        ' The payment summary sorts on DateOfPayment instead, with the same day-first conversion
        ' for each dialect.
        If blnIsMySql = False Then
            FYSql = FYSql & " And DateOfPayment IS Not NULL And DateOfPayment <> '' Order By  CertificateID, Convert(smalldatetime,DateOfPayment,103)"
        Else
            FYSql = FYSql & " And DateOfPayment IS Not NULL And DateOfPayment <> '' Order By  CertificateID, str_to_date(DateOfPayment,'%d/%m/%Y')"
        End If

        rstPayaddressum = Connect.GetTable(FYSql)

        ' Section names must match those in Form131_16A.rpt. The two checkboxes decide whether the
        ' notes section and the amount-paid total footer print.
        If chkNotes.Checked = True Then
            Report.ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = False
        Else
            Report.ReportToView.ReportDefinition.Sections("secNotes").SectionFormat.EnableSuppress = True
        End If
        If chkShowAmtPaidTotal.Checked = True Then
            Report.ReportToView.ReportDefinition.Sections("GroupFooterSection3").SectionFormat.EnableSuppress = False
        Else
            Report.ReportToView.ReportDefinition.Sections("GroupFooterSection3").SectionFormat.EnableSuppress = True
        End If

        '- set report data source to recordset
        Report.ReportToView.SetDataSource(rstForm16A)
        '- set report data source to recordset
        Report.ReportToView.OpenSubreport("PaymentSummary").SetDataSource(rstPayaddressum)
        '- set report data source to recordset
        Report.ReportToView.OpenSubreport("AnnexureI").SetDataSource(rstAnnIExcel)
        '- set report data source to recordset
        Report.ReportToView.OpenSubreport("AnnexureII").SetDataSource(rstAnnIIExcel)

        On Error Resume Next

        ' Text objects are set by name, and a name absent from the template fails and is skipped
        ' under Resume Next. Some form fields feed two objects: the responsible person's name
        ' fills both the verification name and the full name, and the capacity fills both capacity
        ' and designation.
        Call Report.SetCrText(Report.ReportToView, "txtVerificationName", txtPersonResponsibleName.Text)
        Call Report.SetCrText(Report.ReportToView, "txtVerificationFatherName", txtSonOrDaughterOf.Text)
        Call Report.SetCrText(Report.ReportToView, "txtCapacity", txtCapacity.Text)
        Call Report.SetCrText(Report.ReportToView, "txtPlace", txtPlace.Text)
        Call Report.SetCrText(Report.ReportToView, "txtDate", mskDate.Text)

        Call Report.SetCrText(Report.ReportToView, "txtDesignation", txtCapacity.Text)
        Call Report.SetCrText(Report.ReportToView, "txtFullName", txtPersonResponsibleName.Text)
        Call Report.SetCrText(Report.ReportToView, "txtUserText", txtUserNote.Text)
        Call Report.SetCrText(Report.ReportToView, "txtUserText", txtUserNote.Text)
        Call Report.SetCrText(Report.ReportToView, "txtCITAddress", txtCITAddress.Text)
        Call Report.SetCrText(Report.ReportToView, "txtCITCity", txtCITCity.Text)
        Call Report.SetCrText(Report.ReportToView, "txtDeductorPAN", txtDeductorPAN.Text)
        Call Report.SetCrText(Report.ReportToView, "txtDeductorTAN", txtTAN.Text)
        Call Report.SetCrText(Report.ReportToView, "txtDeductorAddress", txtDeductorAddress.Text)
        Call Report.SetCrText(Report.ReportToView, "txtDeductorName", txtDeductorName.Text)
        ' The certificate number has three outcomes. With the serial option on, the auto number
        ' shows and the stored number is hidden. Otherwise, Print Certificate No shows the stored
        ' number, and with both off neither prints. The serial option wins when both are checked.
        If chkSerialNo.Checked = True Then

            Report.ReportToView.ReportDefinition.ReportObjects("AutoCertificateNumber1").ObjectFormat.EnableSuppress = False
            Report.ReportToView.ReportDefinition.ReportObjects("CertificateNumber1").ObjectFormat.EnableSuppress = True
        Else
            If chkPrintCertificateNo.Checked = True Then
                Report.ReportToView.ReportDefinition.ReportObjects("AutoCertificateNumber1").ObjectFormat.EnableSuppress = True
                Report.ReportToView.ReportDefinition.ReportObjects("CertificateNumber1").ObjectFormat.EnableSuppress = False
            Else
                Report.ReportToView.ReportDefinition.ReportObjects("AutoCertificateNumber1").ObjectFormat.EnableSuppress = True
                Report.ReportToView.ReportDefinition.ReportObjects("CertificateNumber1").ObjectFormat.EnableSuppress = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the report the same way as preview but opens frmPrint instead of the viewer. No
    ''' viewer source is assigned here, so the document stays in Report.ReportToView. Orientation is
    ''' set before Populate16A here and after it in preview; in both cases it comes after Load.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo L1
        Dim TmpPgMrgns As PageMargins

        ' Same license gate as preview.
        If TaxPro_TDS.blnETDSStandard = False And TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.LIC_VERSION And radManual.Checked = False Then
            Select Case TaxPro_TDS.LicenseProduct
                Case TaxPro_TDS.License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print Certificate generated in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        If blnMarginChange = True Then
            Report.AddUpdateMargin("Form16A", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If
        '- InIt crReportDocument
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        '- open report

        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form131_16A.rpt")
        Report.ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Populate16A()
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        TmpPgMrgns = New PageMargins
        TmpPgMrgns.leftMargin = Val(txtLeft.Text) * 56.7
        TmpPgMrgns.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(TmpPgMrgns)
        frmPrint.Show()
L0:
        Exit Sub

L1:
        MsgBox("Error at frmForm131_16A: btnPrint_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    Private Sub txtLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        ' Both margin boxes only raise the flag, and the save happens at the next preview, print
        ' or export build.
        blnMarginChange = True
    End Sub
    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub
    Private Sub btnExportCertificate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportCertificate.Click
        ' Shows the export panel on top of the other controls; cmdExit hides it again.
        grpExportCertificate.Visible = True
        grpExportCertificate.BringToFront()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        grpExportCertificate.Visible = False
    End Sub
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' Cancelling the dialog leaves the existing path unchanged.
        On Error Resume Next
        Dim ObjBrowseFolder As New FolderBrowserDialog
        If ObjBrowseFolder.ShowDialog() = DialogResult.OK Then
            txtPath.Text = ObjBrowseFolder.SelectedPath
        End If
    End Sub
    ''' <summary>
    ''' Exports one PDF per entry of cboCertificateList into txtPath, then offers to sign them. Demo
    ''' licenses and the standard product are turned away first, and each of those exits resets the
    ''' cursor itself because it leaves before L0.
    ''' </summary>
    Private Sub btnBulkExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBulkExport.Click
        On Error GoTo L1
        Dim strFileName As String
        Dim lngRowCounter As Long

        Me.Cursor = Cursors.WaitCursor

        If LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Or LicenseType = TaxPro_TDS.License_Type.DEMO_ACTIVE Then
            MsgBox("Bulk Export Facility available with licenced version of e-TDS Professional and e-TDS Corporate only", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If LicenseType = TaxPro_TDS.License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case TaxPro_TDS.License_Product.ETDS_STANDARD
                    MsgBox("Bulk Export Facility available with ETDS Professional and ETDS Corporate Version only", MsgBoxStyle.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select
        End If

        ' Goes through L0 so the wait cursor is restored.
        If Directory.Exists(txtPath.Text) = False Then
            MsgBox("Path does not exists. Please give correct Path", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            GoTo L0
        End If
        ' The checkbox stays on after the export, so later previews and prints also filter to the
        ' selected certificate until the user clears it.
        chkSelectedRecord.Checked = True

        Dim intStartCounter As Long
        intStartCounter = 0
        ' The start option resumes from the selected item; otherwise the loop starts at 0. With 10
        ' items and item 4 selected, indexes 4 through 9 are exported, six files.
        If chkStartCertificate.Checked = True And cboCertificateList.SelectedIndex >= 0 Then
            intStartCounter = cboCertificateList.SelectedIndex
        End If

        For lngRowCounter = intStartCounter To cboCertificateList.Items.Count - 1
            '- check margin change
            cboCertificateList.SelectedIndex = lngRowCounter

            If blnMarginChange = True Then
                Report.AddUpdateMargin("Form16A", Val(txtLeft.Text), Val(txtTop.Text))
                blnMarginChange = False
            End If
            '- InIt crReportDocument
            Report.ReportToView = Nothing
            Report.ReportToView = New ReportDocument
            '- open report
            Report.ReportToView.Load(Application.StartupPath & "\Reports\Form131_16A.rpt")
            Populate16A()
            Report.ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
            Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
            ' The name parts are joined with " - ": quarter, certificate number or auto number,
            ' deductee name and PAN. The branch option replaces the whole name, always uses the
            ' auto number and adds the branch at the end.
            If chkUseCertificateNoInExportFile.Checked = True Then
                strFileName = cboQuarter.Text & " - " & txtCertificateNo.Text & " - " & txtDeducteeName.Text & " - " & txtDeducteePAN.Text
            Else
                strFileName = cboQuarter.Text & " - " & txtAutoNumber.Text & " - " & txtDeducteeName.Text & " - " & txtDeducteePAN.Text
            End If
            If chkUseBranchNameInExportFile.Checked = True Then
                strFileName = cboQuarter.Text & " - " & txtAutoNumber.Text & " - " & txtDeducteeName.Text & " - " & txtDeducteePAN.Text & " - " & cboBranch.Text.ToString
            End If

            ' These characters become spaces before the shared ReplaceSpecialCharacter pass. A "/"
            ' left in a deductee name would otherwise be read as a folder separator in the export
            ' path.
            strFileName = Replace(strFileName, "(", " ")
            strFileName = Replace(strFileName, "*", " ")
            strFileName = Replace(strFileName, "/", " ")
            strFileName = Replace(strFileName, "'", " ")
            strFileName = Replace(strFileName, ")", " ")
            strFileName = Replace(strFileName, ":", " ")

            strFileName = TaxPro_TDS.ReplaceSpecialCharacter(strFileName)
            ' With the bulk-export option, BulkExportWordtoPdf writes the file. Otherwise Crystal
            ' exports straight into the chosen folder as the built name plus ".pdf".
            If chkBulkExport.Checked = True Then
                Call BulkExportWordtoPdf(strFileName, txtPath.Text)
            Else
                Report.ReportToView.ExportToDisk(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat, txtPath.Text & "\" & strFileName & ".pdf")
            End If
            Report.ReportToView.Dispose()
            Report.ReportToView = Nothing
        Next lngRowCounter

        ' Signing is optional and is offered only after the loop finishes, because an error jumps
        ' to L1 and skips it.
        If MsgBox("Certificate Exported Successfully at " & txtPath.Text & vbNewLine & "Do you want to Digitally Sign all Certificate Pdf file? (make sure Usb Token is plugged in)", vbQuestion + vbYesNo) = vbYes Then
            SignwithPFX()
        End If
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        ' The error path disposes the document of the failing iteration, so a half-built document
        ' is not left in Report.ReportToView.
        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Dispose()
            Report.ReportToView = Nothing
        End If
        MsgBox("Error at frmForm131_16A : btnBulkExport " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Signs each PDF directly in txtPath with one user-chosen certificate and writes the result,
    ''' under the same name, to the SignedForm16A subfolder. GetFiles lists only the top folder, so
    ''' signed copies already in the subfolder are not picked up again.
    ''' </summary>
    Private Sub SignwithPFX()
        Dim DigitalSign As X509Certificate2 = Nothing
        On Error GoTo L0

        Dim PFXName As String
        Dim ReturnValue As Boolean

        Me.Cursor = Cursors.WaitCursor

        Dim oda As New System.Data.OleDb.OleDbDataAdapter
        Dim records As New DataSet
        Dim FilesCount As Integer
        Dim filNames() As String
        Dim CertFileName As String
        Dim arrDestPath As Object
        Dim Mailto As String

        FilesCount = 0
        ' Processed is reset here and shown in the final message; nothing in this method
        ' increments it.
        Processed = 0
        Dim strDestDirectoryName As String
        ' The subfolder is created on first use and reused afterwards.
        strDestDirectoryName = txtPath.Text & "\SignedForm16A"
        If Not Directory.Exists(strDestDirectoryName) Then
            Directory.CreateDirectory(strDestDirectoryName)
        End If

        Dim store As X509Store = Nothing

        ' OpenExistingOnly makes Open fail, rather than create the store, if the store is absent,
        ' and that failure sends control to L0.
        store = New X509Store(StoreLocation.CurrentUser)
        store.Open(OpenFlags.OpenExistingOnly)

        Dim ActiveCerts As Boolean = True

        ' The third argument, True, keeps only certificates that pass validation. The store is
        ' closed right away, since only the found collection is used from here on.
        Dim oCollection As X509Certificate2Collection = store.Certificates.Find(X509FindType.FindByIssuerName, "", True)
        store.Close()
        ' With nothing found, the method stops before any file is touched.
        If oCollection.Count = 0 Then
            MessageBox.Show("You don't have any valid digital certificate installed. Digital Signing of Certificate Failed. Checked USB Token is pluged in or not.", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim oSelectedCollection As X509Certificate2Collection
        If DigitalSign Is Nothing Then
            ' The Windows selection dialog lets the user pick one certificate. Cancelling returns
            ' an empty collection, which ends the method.
            oSelectedCollection = X509Certificate2UI.SelectFromCollection(oCollection, Nothing, Nothing, X509SelectionFlag.SingleSelection)
            If (oSelectedCollection.Count > 0) Then
                DigitalSign = oSelectedCollection(0)
            Else
                MessageBox.Show("Certificate not found")
                Exit Sub
            End If
        End If
        Dim k As Integer
        k = 0
        ' Holds the bare file names of the PDFs, indexed by k in the order they are found.
        Dim filSourceNames(50000) As String
        Dim filename As String
        For Each filename In My.Computer.FileSystem.GetFiles(txtPath.Text)
            On Error GoTo L0
            ' The extension test compares the last three characters case-insensitively, so "a.PDF"
            ' and "a.pdf" both qualify.
            If UCase(Microsoft.VisualBasic.Right(filename, 3)) = UCase("pdf") Then
                ' The last segment after splitting on backslashes is the bare file name, which is
                ' reused as the output name in the signed folder.
                arrDestPath = Split(filename, "\")
                filSourceNames(k) = arrDestPath(arrDestPath.length - 1)

                ' The Boolean result is not acted on, so a file that fails to sign still advances
                ' k and the loop goes on.
                If CreateSignatureAllPages(filename, strDestDirectoryName + "\" + filSourceNames(k), "", "", "", "", True, "", DigitalSign) = True Then
                End If
                k = k + 1
            End If
        Next filename

        ' The message reports Processed, not k.
        MsgBox(Processed.ToString + " file(s) signed successfully." + Environment.NewLine + "Signed Certificates available at " + strDestDirectoryName)
        Me.Cursor = Cursors.Default
        Exit Sub
' Any error in the loop ends signing at that file, and files already written stay in the signed
' folder.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Information)
    End Sub

End Class
