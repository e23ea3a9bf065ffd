' Builds Form 15H certificates from two grids on this form: a basic-details sheet with one
' declarant per row, and an income-details sheet whose rows link to a declarant by serial number.
' Bulk PDF export, single preview and single print each load a Crystal Reports template into the
' shared Report.ReportToView slot. Each then calls Populate15H to copy one row's cells and the
' form's responsible-person fields into named text objects, and sets A4 portrait with left and top
' margins. Populate15H writes into whichever document the slot holds, so it must run after Load
' and before export or display. A tab-delimited import replaces the stored basic-details rows for
' the current assessee, year, quarter and return type, then reloads the grid.
Option Strict Off
Option Explicit On
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmForm15HSupplement
    Inherits System.Windows.Forms.Form

#Region " Export 15H Certificates "
    ''' <summary>
    ''' Exports one PDF per non-empty row of the basic-details sheet into the folder typed in
    ''' txtExportPath. Each row gets its own freshly loaded report, so text set for one declarant
    ''' never carries over into the next file.
    ''' </summary>
    Private Sub btnExport15H_Click(sender As Object, e As System.EventArgs) Handles btnExport15H.Click

        ' Any runtime error jumps to L1, which reports it and resumes at L0 to restore the cursor.
        ' Rows after the failing one are not exported, and files already written stay on disk.
        On Error GoTo L1


        Me.Cursor = Cursors.WaitCursor

        ' Both demo licence states stop the export before any file is touched. The cursor is reset
        ' by hand here because these exits bypass L0.
        If LicenseType = License_Type.DEMO_EXPIRED Or LicenseType = License_Type.DEMO_ACTIVE Then
            MsgBox("Bulk Export Facility available with licenced version of e-TDS Professional and e-TDS Corporate only", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Among licensed copies, only the standard product is refused; other products fall through
        ' to the export.
        If LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Bulk Export Facility available with ETDS Professional and ETDS Corporate Version only", MsgBoxStyle.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select
        End If


        Dim intBasicRow As Long
        Dim intBasicMaxRow As Long
        Dim FileName As String

        ' GoTo L0 rather than Exit Sub, so the wait cursor set above is still cleared.
        If Not Directory.Exists(txtExportPath.Text) Then
            MsgBox("Path does not exists. Please give correct Path", MsgBoxStyle.Information + MsgBoxStyle.Critical, MsgBoxStyle.OkOnly)
            GoTo L0
        End If

        ' With an empty sheet, NonEmptyRowCount is 0 and the loop runs from 0 to -1, so nothing is
        ' exported, but the success message below is still shown.
        intBasicMaxRow = (sprBasicDetails_Sheet1.NonEmptyRowCount - 1)

        For intBasicRow = 0 To intBasicMaxRow

            ' The shared slot is cleared and refilled with a new document on every pass.
            ' Populate15H and the export both read this slot, not a local variable.
            Report.ReportToView = Nothing
            Report.ReportToView = New ReportDocument

            Report.ReportToView.Load(Application.StartupPath & "\Reports\Form15HNew.rpt", OpenReportMethod.OpenReportByDefault)

            ' The Long row index is narrowed to Integer because Populate15H takes an Integer.
            Populate15H(CInt(intBasicRow))

            Report.ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
            Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

            Dim objPageMargins As PageMargins
            ' Both margins come out as 5 × 56.7 = 283.5 before being stored in the structure.
            ' Right and bottom margins are not set here.
            objPageMargins.leftMargin = Val(5) * 56.7
            objPageMargins.topMargin = Val(5) * 56.7

            Report.ReportToView.PrintOptions.ApplyPageMargins(objPageMargins)

            ' The name is built as column 2, then column 3 passed through ReplaceSpecialCharacter,
            ' then column 4, joined by " - ". Populate15H treats these columns as the UIN, the
            ' serial number and the assessee name.
            FileName = sprBasicDetails_Sheet1.Cells(intBasicRow, 2).Text & " - " & ReplaceSpecialCharacter(sprBasicDetails_Sheet1.Cells(intBasicRow, 3).Text) & " - " & sprBasicDetails_Sheet1.Cells(intBasicRow, 4).Text

            ' These eight characters become spaces across the whole name. "A/B (X)" becomes "A B  X
            ' ".
            FileName = Replace(FileName, "(", " ")
            ' Replacing "\" and "/" keeps cell text from splitting the name into subfolders of the
            ' export path.
            FileName = Replace(FileName, "*", " ")
            FileName = Replace(FileName, "/", " ")
            FileName = Replace(FileName, "'", " ")
            FileName = Replace(FileName, ")", " ")
            FileName = Replace(FileName, ":", " ")
            FileName = Replace(FileName, "?", " ")
            FileName = Replace(FileName, "\", " ")

            ' When bulk export is ticked, the file name and folder go to BulkExportWordtoPdf
            ' instead of the direct PDF export in the Else branch.
            If chkBulkExport.Checked Then
                BulkExportWordtoPdf(FileName, txtExportPath.Text)
            Else
                ' The full path is folder & "\" & name & ".pdf". An existing file of the same name
                ' is written over by the export.
                Report.ReportToView.ExportToDisk(ExportFormatType.PortableDocFormat, txtExportPath.Text & "\" & FileName & ".pdf")
            End If
            ' The document is disposed and the slot set to Nothing before the next row loads a new
            ' one.
            Report.ReportToView.Dispose()

            Report.ReportToView = Nothing

        Next intBasicRow

        MsgBox("Certificate Exported Successfully at " & txtExportPath.Text, MsgBoxStyle.Information)

L0:
        Me.Cursor = Cursors.Default

        Exit Sub

L1:
        MsgBox("Error at frmForm15HSupplement : btnExport15H " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
#End Region

#Region " Populate15H"
    ''' <summary>
    ''' Fills the text objects of the document in Report.ReportToView from basic-details row
    ''' intBasicRow, from the form's responsible-person fields, and from that declarant's income
    ''' rows. It must be called after the template is loaded and before it is exported or shown.
    ''' </summary>
    Private Sub Populate15H(intBasicRow As Integer)
        ' Any statement that fails, such as a text object missing from the template or a
        ' non-numeric year, is skipped. Filling then continues with the next line, leaving that
        ' object at its template value.
        On Error Resume Next

        'PAGE1
        SetCrText(Report.ReportToView, "txt15HCNameOfAssessee", sprBasicDetails_Sheet1.Cells(intBasicRow, 4).Text) 'Assessee Name
        SetCrText(Report.ReportToView, "txt15HPAN", sprBasicDetails_Sheet1.Cells(intBasicRow, 5).Text) 'Assessee PAN
        SetCrText(Report.ReportToView, "txtDOB", sprBasicDetails_Sheet1.Cells(intBasicRow, 6).Text) 'Assessee DOB
        SetCrText(Report.ReportToView, "txtPY", sprBasicDetails_Sheet1.Cells(intBasicRow, 8).Text) 'Previous Year
        SetCrText(Report.ReportToView, "txt15HCPremises", sprBasicDetails_Sheet1.Cells(intBasicRow, 11).Text) 'Address Premises or Building No.
        SetCrText(Report.ReportToView, "txt15HCBlock", sprBasicDetails_Sheet1.Cells(intBasicRow, 9).Text) 'Address Block No.
        SetCrText(Report.ReportToView, "txt15HCRoad", sprBasicDetails_Sheet1.Cells(intBasicRow, 10).Text) 'Address Road
        SetCrText(Report.ReportToView, "txt15HCTown", sprBasicDetails_Sheet1.Cells(intBasicRow, 13).Text) 'Address Town
        SetCrText(Report.ReportToView, "txt15HCArea", sprBasicDetails_Sheet1.Cells(intBasicRow, 12).Text) 'Address Area/Locality
        SetCrText(Report.ReportToView, "txt15HCState", sprBasicDetails_Sheet1.Cells(intBasicRow, 16).Text) 'Address State
        SetCrText(Report.ReportToView, "txt15HCPIN", sprBasicDetails_Sheet1.Cells(intBasicRow, 14).Text) 'Address PIN
        SetCrText(Report.ReportToView, "txt15HCEmail", sprBasicDetails_Sheet1.Cells(intBasicRow, 18).Text) 'Email ID
        ' The landline is built as STD code & "-" & number. With both cells empty it still prints
        ' a lone "-".
        SetCrText(Report.ReportToView, "txt15HCTelephone", sprBasicDetails_Sheet1.Cells(intBasicRow, 19).Text & "-" & sprBasicDetails_Sheet1.Cells(intBasicRow, 20).Text) 'Land Line
        SetCrText(Report.ReportToView, "txtMobile1", sprBasicDetails_Sheet1.Cells(intBasicRow, 21).Text) 'Mobile No

        ' Only the exact texts "Yes" or "No" set a mark. Any other value, including blank or
        ' different case, leaves both boxes empty.
        If sprBasicDetails_Sheet1.Cells(intBasicRow, 22).Text = "Yes" Then
            SetCrText(Report.ReportToView, "txtYes", "ü") 'Assessment For Any Previous Year available Yes
        ElseIf sprBasicDetails_Sheet1.Cells(intBasicRow, 22).Text = "No" Then
            SetCrText(Report.ReportToView, "txtNo", "ü") 'Assessment For Any Previous Year available No
        End If

        SetCrText(Report.ReportToView, "txtLastAYAssessed", sprBasicDetails_Sheet1.Cells(intBasicRow, 23).Text) 'Lastly AY Assessed
        SetCrText(Report.ReportToView, "txtEstimatedDeclarationIncome", sprBasicDetails_Sheet1.Cells(intBasicRow, 24).Text) 'Estimated Declaration Income
        SetCrText(Report.ReportToView, "txtEstimatedTotalPIIncome", sprBasicDetails_Sheet1.Cells(intBasicRow, 25).Text) 'Estimated Total Income Of Previous Year
        SetCrText(Report.ReportToView, "txtTotalNoOf15H", sprBasicDetails_Sheet1.Cells(intBasicRow, 26).Text) 'Total No. Of Form No 15 H
        SetCrText(Report.ReportToView, "txtAgrAmtOfIncome15H", sprBasicDetails_Sheet1.Cells(intBasicRow, 27).Text) 'Agr. Amount Of Income as per 15H
        SetCrText(Report.ReportToView, "txt15HName", sprBasicDetails_Sheet1.Cells(intBasicRow, 4).Text) 'Name

        ' Without a previous year in column 8, the date uses the last four characters of lblFY.
        ' With lblFY "2023-2024" it gives "31/03/2024".
        If sprBasicDetails_Sheet1.Cells(intBasicRow, 8).Text = "" Then
            SetCrText(Report.ReportToView, "txt15HPreviousYear", "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4))
        Else
            ' + binds tighter than &, so the year is added before joining. Column 8 "2023-24"
            ' gives 2023 + 1, so "31/03/2024".
            SetCrText(Report.ReportToView, "txt15HPreviousYear", "31/03/" & CDbl(Microsoft.VisualBasic.Left(sprBasicDetails_Sheet1.Cells(intBasicRow, 8).Text, 4)) + CDbl(1))
        End If

        ' The assessment year runs one year past the previous year. An empty column 8 with lblFY
        ' ending "2024" gives "2024-2025", and column 8 "2023-24" gives (2023+1) & "-" & (2023+2),
        ' so "2024-2025".
        If sprBasicDetails_Sheet1.Cells(intBasicRow, 8).Text = "" Then
            SetCrText(Report.ReportToView, "txt15HAssessementYear", Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 4)) + CDbl(1))
        Else
            SetCrText(Report.ReportToView, "txt15HAssessementYear", (CDbl(Microsoft.VisualBasic.Left(sprBasicDetails_Sheet1.Cells(intBasicRow, 8).Text, 4)) + CDbl(1)) & "-" & Val(Microsoft.VisualBasic.Left(sprBasicDetails_Sheet1.Cells(intBasicRow, 8).Text, 4)) + CDbl(2))
        End If

        SetCrText(Report.ReportToView, "txt15HCPlace", sprBasicDetails_Sheet1.Cells(intBasicRow, 13).Text) 'Place
        SetCrText(Report.ReportToView, "txt15HCDate", sprBasicDetails_Sheet1.Cells(intBasicRow, 30).Text) 'Date

        ' The responsible person's name and every page-2 field below come from the form's own text
        ' boxes. They are therefore the same on each certificate in a bulk export.
        SetCrText(Report.ReportToView, "txt15HNameOFPerson", txtPRName.Text) 'Name of Person
        SetCrText(Report.ReportToView, "txtUIN", sprBasicDetails_Sheet1.Cells(intBasicRow, 2).Text) 'UIN

        'PAGE2 : AUTHORIZED REPESENTATIVE
        SetCrText(Report.ReportToView, "txt15HCPAN2", txtPRPAN.Text) 'PAN
        SetCrText(Report.ReportToView, "txt15HCAddress2", txtPRAddress.Text) 'Address
        SetCrText(Report.ReportToView, "txt15HCTAN2", txtTAN.Text) 'TAN
        SetCrText(Report.ReportToView, "txt15HCEmail2", txtPREmail.Text) 'Email ID
        SetCrText(Report.ReportToView, "txt15HCTelephone2", txtPRSTDCode.Text & "-" & txtPRPhone.Text) 'Telephone No
        SetCrText(Report.ReportToView, "txtMobile2", txtPRMobile.Text) 'Mobile No

        SetCrText(Report.ReportToView, "txtAmountOfIncomePaid", sprBasicDetails_Sheet1.Cells(intBasicRow, 29).Text) 'Amount Of Income Paid
        SetCrText(Report.ReportToView, "txtDateOfDeclarationReceived", sprBasicDetails_Sheet1.Cells(intBasicRow, 28).Text) 'Date Of Declaration Received
        SetCrText(Report.ReportToView, "txtDateOfIncomecredited", sprBasicDetails_Sheet1.Cells(intBasicRow, 30).Text) 'Date Of Income credited
        SetCrText(Report.ReportToView, "txt15HCPlace2", txtPRPlace.Text) 'Place
        SetCrText(Report.ReportToView, "txt15HCDate2", mskSignDate.Text) 'Date

        Dim intIncomeSectionRow As Integer
        Dim strSNO As String
        Dim intCount As Integer

        intCount = 0
        ' Column 3 of the basic row is the serial number. It is matched as exact text against
        ' column 1 of the income sheet, so "1" and "01" do not match.
        strSNO = sprBasicDetails_Sheet1.Cells(intBasicRow, 3).Text

        Dim intIncomeDetails As Integer
        Dim intIncomeMaxRow As Integer
        Dim arySplit() As String

        ' The first pass over the income sheet only counts matching rows, so the choice below is
        ' made before any income field is written.
        intIncomeMaxRow = (sprIncomeDetails_Sheet1.NonEmptyRowCount - 1)
        For intIncomeDetails = 0 To intIncomeMaxRow
            If strSNO = sprIncomeDetails_Sheet1.Cells(intIncomeDetails, 1).Text Then
                intCount = intCount + 1
            End If
        Next intIncomeDetails

        ' With more than 12 income rows, no numbered income field is filled. The txtDA object is
        ' shown instead.
        If intCount > 12 Then
            ReportToView.ReportDefinition.ReportObjects("txtDA").ObjectFormat.EnableSuppress = False
        Else
            ' The second pass writes matches into numbered objects txtID1, txtNature1 and so on.
            ' The counter starts at Integer's default 0 and is increased first, so numbering
            ' begins at 1 and ends at 12 at most.
            For intIncomeDetails = 0 To intIncomeMaxRow
                If strSNO = sprIncomeDetails_Sheet1.Cells(intIncomeDetails, 1).Text Then

                    intIncomeSectionRow = intIncomeSectionRow + 1
                    SetCrText(Report.ReportToView, "txtID" & intIncomeSectionRow.ToString, sprIncomeDetails_Sheet1.Cells(intIncomeDetails, 3).Text) 'Dividend, Interests and Others IDs
                    SetCrText(Report.ReportToView, "txtNature" & intIncomeSectionRow.ToString, sprIncomeDetails_Sheet1.Cells(intIncomeDetails, 5).Text) 'Dividend, Interests and Others Nature Of Income
                    ' A section containing "-" keeps only the text before the first "-", so
                    ' "ABC-xyz" prints as "ABC".
                    If sprIncomeDetails_Sheet1.Cells(intIncomeDetails, 4).Text.Contains("-") Then
                        arySplit = Split(sprIncomeDetails_Sheet1.Cells(intIncomeDetails, 4).Text, "-")
                        SetCrText(Report.ReportToView, "txtSection" & intIncomeSectionRow.ToString, arySplit(0).ToString)
                    Else
                        SetCrText(Report.ReportToView, "txtSection" & intIncomeSectionRow.ToString, sprIncomeDetails_Sheet1.Cells(intIncomeDetails, 4).Text)
                    End If

                    SetCrText(Report.ReportToView, "txtAmount" & intIncomeSectionRow.ToString, sprIncomeDetails_Sheet1.Cells(intIncomeDetails, 6).Text) 'Dividend, Interests and Others Amount
                End If
            Next intIncomeDetails
        End If

    End Sub
#End Region

#Region " Preview Certificate For Selected Record "
    ''' <summary>
    ''' Shows the certificate for the grid's active row in the preview form. The filled document
    ''' stays in Report.ReportToView because the viewer uses it as its source after this method
    ''' returns.
    ''' </summary>
    Private Sub Preview15HForSelectedRecordSingleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Preview15HForSelectedRecordSingleToolStripMenuItem.Click
        On Error GoTo L1

        Dim objPageMargins As PageMargins

        ' Refused only when blnETDSStandard is False, the licence is a licensed version and the
        ' product is the standard one. Any other combination proceeds.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. You can not Preview Or Print Certificate generated in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument

        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form15HNew.rpt", OpenReportMethod.OpenReportByDefault)

        ' Uses the active row rather than a selection, so with no row made active the certificate
        ' shows whatever row index the sheet reports.
        Populate15H(sprBasicDetails_Sheet1.ActiveRowIndex)

        Report.ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        objPageMargins.leftMargin = Val(5) * 56.7
        objPageMargins.topMargin = Val(5) * 56.7

        Report.ReportToView.PrintOptions.ApplyPageMargins(objPageMargins)

        ' The preview shares the template file with the export, Form15HNew.rpt, while printing
        ' loads Form15H.rpt.
        My.Forms.frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        My.Forms.frmPreview.Show()

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15HSupplement : Preview15HForSelectedRecordSingleToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
#End Region

#Region " Print15H Certificate For Selected Record Single "
    ''' <summary>
    ''' Prepares a certificate for the active row from Form15H.rpt, then shows frmPrint with the
    ''' filled document left in the shared Report.ReportToView slot.
    ''' </summary>
    Private Sub Print15HForSelectedRecordSingleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Print15HForSelectedRecordSingleToolStripMenuItem.Click
        On Error GoTo L1

        Dim objPageMargins As PageMargins

        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. You can not Preview Or Print Certificate generated in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument

        ' This template differs from the one used by preview and export. Its text objects must
        ' carry the names Populate15H sets, or those values are silently skipped.
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form15H.rpt", OpenReportMethod.OpenReportByDefault)

        Report.ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        ' Orientation is set before filling and paper size after. Each is a separate print option,
        ' so this order gives the same result as in the preview.
        Populate15H(sprBasicDetails_Sheet1.ActiveRowIndex)

        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        objPageMargins.leftMargin = Val(5) * 56.7
        objPageMargins.topMargin = Val(5) * 56.7

        Report.ReportToView.PrintOptions.ApplyPageMargins(objPageMargins)

        ' The document is fully filled and formatted before the form is shown.
        My.Forms.frmPrint.Show()

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15HSupplement : Print15HForSelectedRecordSingleToolStripMenuItem_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

#End Region

#Region " MouseHover MouseLeave Change Image "

    ''' <summary>
    ''' Hover and leave swap this button's background between the Image and BackgroundImage of a
    ''' button on frmAssesseeIndex. The same pairing is repeated for the other two buttons below.
    ''' </summary>
    Private Sub btnBrowse_MouseHover(sender As Object, e As EventArgs) Handles btnBrowse.MouseHover
        btnBrowse.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnBrowse_MouseLeave(sender As Object, e As EventArgs) Handles btnBrowse.MouseLeave
        btnBrowse.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnAuthorizePerson_MouseHover(sender As Object, e As EventArgs) Handles btnAuthorizePerson.MouseHover
        btnAuthorizePerson.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnAuthorizePerson_MouseLeave(sender As Object, e As EventArgs) Handles btnAuthorizePerson.MouseLeave
        btnAuthorizePerson.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnExport15H_MouseHover(sender As Object, e As EventArgs) Handles btnExport15H.MouseHover
        btnExport15H.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnExport15H_MouseLeave(sender As Object, e As EventArgs) Handles btnExport15H.MouseLeave
        btnExport15H.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Each Excel menu item exports one whole grid: this one the basic details, the next the income
    ''' details.
    ''' </summary>
    Private Sub ExportToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ExportSpreadsheetToExcel(sprBasicDetails)
    End Sub

    Private Sub ExportToExcelToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem1.Click
        ExportSpreadsheetToExcel(sprIncomeDetails)
    End Sub
#End Region

    ''' <summary>
    ''' Doubles backslashes, then single quotes, so "a'b\c" becomes "a''b\\c". This lets the value
    ''' sit inside a quoted SQL literal in the delete below.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Reads a tab-delimited file chosen by the user into a DataTable with the basic-details
    ''' schema. It then replaces the stored rows for the current assessee, FY, quarter and return
    ''' type, and reloads the grid.
    ''' </summary>
    Private Sub Import15HBasicDetailsTabDelimitedFile()
        On Error GoTo L1

        Dim sFileName As String
        Dim user_file As OpenFileDialog = New OpenFileDialog()
        user_file.Filter = "Form 15H Basic Details Tab Delimited Files (*.txt)| *.txt"
        user_file.FilterIndex = 1
        If user_file.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        sFileName = user_file.FileName

        Dim file As System.IO.StreamReader
        ' The file is opened before the confirmation prompt, so the No branch must close it
        ' itself.
        file = System.IO.File.OpenText(user_file.FileName)

        If MsgBox("This will clear the Form 15H Basic Details Table and Fill from the File you are importing." & vbCrLf & "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "GalreRen e-TDS") = MsgBoxResult.No Then
            file.Close()
            Exit Sub
        End If

        Dim strLine As String
        Dim strArr(100) As String
        Dim lngMaxRow As Long
        Dim lngRowNum As Long
        Dim lngSNO As Long
        Dim lngRow As Long
        Dim oRow As DataRow
        Dim intUINCount As Integer
        Dim blnColumnHeader As Boolean

        Dim strTable As String = "TDS_Form15HSupBasicDetail"

        ' Called before any row is read, ahead of the schema query on the first line.
        CheckBasicDetilsTable()

        lngRowNum = 0

        Dim strSQL As String
        Dim tmpTable As New DataTable

        intUINCount = 1

        ' Every line is read, including the two header lines. lngRowNum counts lines and decides
        ' which ones may become data.
        Do While file.EndOfStream = False
            strLine = file.ReadLine

            If lngRowNum = 0 Then
                ' This runs when the first line is read.
                ' ID = -1 returns no rows, which gives an empty table with the real schema. strSQL
                ' keeps this select so that UpdateDataSet can reuse it when saving.
                strSQL = "Select * From " & strTable & " Where ID =-1"
                tmpTable = GetTable(strSQL)
                ' Data rows are taken only when the first line starts with "Record Type".
                ' Otherwise every line is skipped and nothing is deleted.
                If strLine.ToString.StartsWith("Record Type") Then
                    blnColumnHeader = True
                End If
            End If

            If strLine <> "" And lngRowNum >= 2 Then 'Heading lines are skipped
                If blnColumnHeader Then
                    ' Field 0 of each line is not stored, so data starts at index 1.
                    strArr = Split(strLine, vbTab)
                    lngMaxRow = strArr.Length
                    If lngMaxRow > 0 Then
                        ' strArr(1) and strArr(2) are read without a length check. A line with
                        ' fewer than three tab-separated fields raises an error, and the import
                        ' ends with nothing deleted or written.
                        If strArr(1).Trim <> "" Then
                            oRow = tmpTable.NewRow
                            ' DoEvents lets the status label repaint during a long import. It also
                            ' lets other queued UI events run in the middle of the loop.
                            lblStatus.Text = "Importing Rec. No." & intUINCount.ToString
                            Application.DoEvents()
                            oRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            oRow.Item("FY") = lblFY.Text '(FY is a string)
                            oRow.Item("Quarter") = cboQuarter.Text
                            oRow.Item("ReturnType") = cboReturnType.Text

                            oRow.Item("SNO") = Val(strArr(1).Trim)
                            ' The UIN is "H", the serial number padded to nine digits, the first
                            ' four and last two characters of lblFY, then the TAN. Serial 7 with
                            ' FY "2023-24" gives "H000000007" & "2023" & "24" & TAN.
                            oRow.Item("UIN") = "H" & Format(Val(strArr(1).Trim), "000000000") & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & txtTAN.Text

                            oRow.Item("AssesseeName") = strArr(2).Trim
                            ' Each later field is set only when the line has more than that many
                            ' fields. A 10-field line fills up to Premises (index 9) and leaves
                            ' the rest of the row at the table's defaults.
                            If lngMaxRow > 3 Then oRow.Item("PAN") = strArr(3).Trim
                            If lngMaxRow > 4 Then oRow.Item("DOB") = strArr(4).Trim
                            If lngMaxRow > 5 Then oRow.Item("Aadhar") = strArr(5).Trim
                            If lngMaxRow > 6 Then oRow.Item("PY") = strArr(6).Trim
                            If lngMaxRow > 7 Then oRow.Item("Flat") = strArr(7).Trim
                            If lngMaxRow > 8 Then oRow.Item("Road") = strArr(8).Trim
                            If lngMaxRow > 9 Then oRow.Item("Premises") = strArr(9).Trim
                            If lngMaxRow > 10 Then oRow.Item("Area") = strArr(10).Trim
                            If lngMaxRow > 11 Then oRow.Item("Town") = strArr(11).Trim
                            If lngMaxRow > 12 Then oRow.Item("PostOffice") = ReplaceSpecialCharacter(strArr(12).Trim)
                            If lngMaxRow > 13 Then oRow.Item("State") = strArr(13).Trim
                            If lngMaxRow > 14 Then oRow.Item("PIN") = strArr(14).Trim
                            If lngMaxRow > 15 Then oRow.Item("Email") = strArr(15).Trim
                            If lngMaxRow > 16 Then oRow.Item("STDCode") = strArr(16).Trim
                            If lngMaxRow > 17 Then oRow.Item("Phone") = strArr(17).Trim
                            If lngMaxRow > 18 Then oRow.Item("MobileNo") = strArr(18).Trim
                            If lngMaxRow > 19 Then oRow.Item("TaxAssessedFlag") = strArr(19).Trim
                            If lngMaxRow > 20 Then oRow.Item("LatestAsstYr") = strArr(20).Trim
                            If lngMaxRow > 21 Then oRow.Item("EstimatedInc") = Val(strArr(21).Trim)
                            If lngMaxRow > 22 Then oRow.Item("EstimatedTotalIncPrvYr") = Val(strArr(22).Trim)
                            If lngMaxRow > 23 Then oRow.Item("TotalNoOfForm15H") = Val(strArr(23).Trim)
                            If lngMaxRow > 24 Then oRow.Item("AggregateAmtForm15H") = Val(strArr(24).Trim)
                            If lngMaxRow > 25 Then oRow.Item("DeclarationDate") = strArr(25).Trim
                            If lngMaxRow > 26 Then oRow.Item("AmtOfIncPaid") = Val(strArr(26).Trim)
                            If lngMaxRow > 27 Then oRow.Item("DateIncPaid") = strArr(27).Trim
                            ' Country is fixed for every imported row regardless of the file.
                            oRow.Item("Country") = "INDIA-91"

                            tmpTable.Rows.Add(oRow)

                            intUINCount = intUINCount + 1
                        End If
                    End If
                Else
                End If
            End If
            ' The counter is increased for every line, even blank or rejected ones, so the
            ' two-line header skip depends only on line position.
            lngRowNum = lngRowNum + 1
        Loop
        ' The existing rows for this assessee, FY, quarter and return type are deleted only when
        ' rows were read, and all rows are written in one call after the loop. An error anywhere
        ' earlier in the file means nothing is deleted and none are written.
        If tmpTable.Rows.Count > 0 Then
            RunSql("Delete from " & strTable & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY='" & EscapeSqlText(lblFY.Text) & "' And Quarter='" & EscapeSqlText(cboQuarter.Text) & "' And ReturnType ='" & EscapeSqlText(cboReturnType.Text) & "'")
            UpdateDataSet(strSQL, tmpTable)
        End If

        ' Clearing releases the imported rows once they have been saved by UpdateDataSet.
        tmpTable.Clear()
        lblStatus.Text = "Please wait loading updated records.."

        lblStatus.Text = "15G Basic - Tab Delimited File Imported Successfully"

        ' The grid is reloaded only on success. The error path resumes at L0 and skips this.
        LoadBasicDetails()
L0:
        ' Both the success path and the error path reach L0, so the reader is closed either way.
        If file IsNot Nothing Then file.Close()
        Exit Sub

L1:
        ' Shows the error and resumes at L0 so the open file is still closed.
        MsgBox("frmForm15HSupplement - Import15HBasicDetailsTabDelimitedFile" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

End Class
