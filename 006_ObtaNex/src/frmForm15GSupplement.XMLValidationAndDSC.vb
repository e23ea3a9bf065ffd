' Covers the Form 15G supplement screen's XML schema check, its hand-off to the signing and upload
' screen, sheet printing, help and login links, and per-row PDF certificate export. Both
' validation routines load Schema\15G\Form15G.xsd from the application folder, stream the chosen
' XML through a validating reader, and let ValidationCallback record each problem. Problems are
' either appended to strErrDetails or written to file number 1 when ErrorFileName is set.
' blnValid, strErrDetails, Mtreader, Mreader and ErrorFileName are shared, so blnValid must be
' reset and the log opened before reading starts, and the log closed before results are shown.
' Export builds one report per non-empty basic-details row and writes it to the folder picked
' through btnBrowse.
Imports System.Xml
Imports System.Xml.Schema
Imports System.IO
Imports ObtaNex.GalreRen_TDS

Partial Public Class frmForm15GSupplement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for an XML file, validates it against the Form 15G schema and reports the outcome;
    ''' schema problems do not stop the read, they are collected through ValidationCallback.
    ''' </summary>
    Private Sub btnValidateXml_Click(sender As Object, e As EventArgs) Handles btnValidateXml.Click
        On Error GoTo ERR1
        Dim xmlSchemaColl As New XmlSchemaCollection()
        Me.Cursor = Cursors.Default
        Dim opfile As New OpenFileDialog

        opfile.DefaultExt = ".xml"
        opfile.Filter = "XML File (*.xml)|*.xml"
        ' Cancelling leaves before the log is deleted or opened, so the previous run's log stays
        ' intact.
        If opfile.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' Removes the previous log so the run only shows its own messages.
        If File.Exists(ErrorFileName) Then
            File.Delete(ErrorFileName)
        End If

        ' Starts as valid; only ValidationCallback sets this to False, so a file with no schema
        ' events stays True.
        blnValid = True

        ' With no log file name, messages accumulate in memory; otherwise file number 1 is opened,
        ' and it must be closed on every exit path.
        If ErrorFileName = "" Then
            strErrDetails = ""
        Else
            'Open log file and dump all error detail into this file
            FileOpen(1, ErrorFileName, OpenMode.Output)
        End If

        'Validate against a schema
        Dim xsdReader As New XmlTextReader(Application.StartupPath + "\Schema\15G\Form15G.xsd")
        ' Passing Nothing as the namespace makes the collection use the schema's own
        ' targetNamespace; the schema is compiled here, which is why its reader can be closed on
        ' the next line.
        xmlSchemaColl.Add(Nothing, xsdReader)
        xsdReader.Close()
        Mtreader = New XmlTextReader(opfile.FileName)
        ' With no resolver, the reader does not fetch external DTDs, entities or schema includes
        ' referenced by the input file.
        Mtreader.XmlResolver = Nothing
        Mreader = New XmlValidatingReader(Mtreader)
        Mreader.Schemas.Add(xmlSchemaColl)
        Mreader.ValidationType = ValidationType.Schema
        Mreader.XmlResolver = Nothing
        ' Because a handler is attached, schema errors are raised as events to ValidationCallback
        ' instead of being thrown, so the whole document gets checked.
        AddHandler Mreader.ValidationEventHandler, New ValidationEventHandler(AddressOf Me.ValidationCallback)

        ' The empty loop exists only to pull every node through the validating reader; malformed
        ' XML (not just schema mismatches) throws and jumps to ERR1.
        Do While Mreader.Read()

        Loop
        Mreader.Close()

        If ErrorFileName = "" Then
            If blnValid = False Then
                MessageBox.Show(strErrDetails)
                Shell("notepad.exe " + ErrorFileName, AppWinStyle.MaximizedFocus)
            End If
        Else
            ' Closing here flushes the log before Notepad is offered to open it below.
            FileClose(1)
        End If

        If blnValid = True Then
            MsgBox("Valid XML Return File", MsgBoxStyle.Information)
        Else
            If ErrorFileName = "" Then
                MsgBox("Errors Found in XML Return File.", MsgBoxStyle.Critical)
            Else
                Dim msg As String = "Errors Found in XML Return File.  Please refer Error log File."
                If MsgBox(msg, MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Shell("notepad.exe " + ErrorFileName, AppWinStyle.MaximizedFocus)
                End If
            End If
        End If
Ext:
        Exit Sub
' Cleanup for any runtime error, such as malformed XML or a missing schema file: releases file
' number 1 and both readers, then shows the error number and text.
ERR1:
        If ErrorFileName <> "" Then FileClose(1)
        If Mtreader IsNot Nothing Then Mtreader.Close()
        If xsdReader IsNot Nothing Then xsdReader.Close()
        MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "frmForm15GSupplement - Error")
        Resume Ext
    End Sub

    ''' <summary>
    ''' Same validation sequence as btnValidateXml_Click, but for a path given by the caller; it
    ''' shows no file dialog, leaves the cursor alone and uses different result wording.
    ''' </summary>
    Private Sub ValidateXML(strXMLFile As String)

        On Error GoTo ERR1
        Dim xmlSchemaColl As New XmlSchemaCollection()

        If File.Exists(ErrorFileName) Then
            File.Delete(ErrorFileName)
        End If
        blnValid = True

        If ErrorFileName = "" Then
            strErrDetails = ""
        Else
            'Open log file and dump all error detail into this file
            FileOpen(1, ErrorFileName, OpenMode.Output)
        End If

        'Validate against a schema
        Dim xsdReader As New XmlTextReader(Application.StartupPath + "\Schema\15G\Form15G.xsd")
        xmlSchemaColl.Add(Nothing, xsdReader)
        xsdReader.Close()
        Mtreader = New XmlTextReader(strXMLFile)
        Mtreader.XmlResolver = Nothing
        Mreader = New XmlValidatingReader(Mtreader)
        Mreader.Schemas.Add(xmlSchemaColl)
        Mreader.ValidationType = ValidationType.Schema
        Mreader.XmlResolver = Nothing
        AddHandler Mreader.ValidationEventHandler, New ValidationEventHandler(AddressOf Me.ValidationCallback)
        ' As in the button handler, reading to the end is what triggers validation; a structural
        ' XML error ends up in ERR1 instead of the callback.
        Do While Mreader.Read()

        Loop
        Mreader.Close()

        If ErrorFileName = "" Then
            If blnValid = False Then
                MessageBox.Show(strErrDetails)
                Shell("notepad.exe " + ErrorFileName, AppWinStyle.MaximizedFocus)
            End If
        Else
            FileClose(1)
        End If

        If blnValid = True Then
            MsgBox("XML File Validated Successfully as per the schema", MsgBoxStyle.Information)
        Else
            If ErrorFileName = "" Then
                MsgBox("Errors Found in XML File.", MsgBoxStyle.Critical)
            Else
                Dim msg As String = "Errors Found in XML File.  Please refer Error log File."
                If MsgBox(msg, MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Shell("notepad.exe " + ErrorFileName, AppWinStyle.MaximizedFocus)
                End If
            End If
        End If

Ext:
        Exit Sub
ERR1:
        If ErrorFileName <> "" Then FileClose(1)
        If Mtreader IsNot Nothing Then Mtreader.Close()
        If xsdReader IsNot Nothing Then xsdReader.Close()
        MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "frmForm15GSupplement - ValidateXML")
        Resume Ext
    End Sub

    ''' <summary>
    ''' Called by the validating reader for each schema error or warning; any call marks the whole
    ''' file invalid.
    ''' </summary>
    Private Sub ValidationCallback(sender As Object, args As ValidationEventArgs)
        On Error GoTo Err
        blnValid = False
        If ErrorFileName = "" Then
            ' Position comes from Mtreader, the underlying text reader, so it reflects where
            ' reading currently is, e.g. "Error: Line No: 12 Position: 5 - <message>" followed by
            ' a newline.
            strErrDetails += args.Severity.ToString + ": Line No: " + Mtreader.LineNumber.ToString() + " Position: " + Mtreader.LinePosition.ToString + " - " + args.Message + vbNewLine
        Else
            ' In log mode the variable holds only the current message; VB's WriteLine writes it to
            ' file number 1 as a quoted string on its own line.
            strErrDetails = args.Severity.ToString + ": Line No: " + Mtreader.LineNumber.ToString() + " Position: " + Mtreader.LinePosition.ToString + " - " + args.Message
            WriteLine(1, strErrDetails)
        End If
Ext:
        Exit Sub
Err:
        MsgBox("Error at FrmForm15GSupplement : ValidationCallback " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Ext
    End Sub


    ''' <summary>
    ''' Copies this screen's TAN and PAN into the signing/upload form's fields, selects its
    ''' zip-upload option and shows it; Ext resets the cursor on both the normal and error paths.
    ''' </summary>
    Private Sub btnDSC_Click(sender As Object, e As EventArgs) Handles btnDSC.Click
        On Error GoTo ERR1
        Me.Cursor = Cursors.WaitCursor
        frmTDSSec194C.txtUserId.Text = txtTAN.Text
        frmTDSSec194C.txtDscPAN.Text = txtPRPAN.Text
        frmTDSSec194C.radUploadZip.Checked = True
        frmTDSSec194C.Show()
Ext:
        Me.Cursor = Cursors.Default
        Exit Sub
ERR1:
        MsgBox("Error at FrmForm15GSupplement : btnDSC_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Ext
    End Sub

    ''' <summary>
    ''' Each button's hover and leave pair swaps its background between frmAssesseeIndex.btnImage's
    ''' Image (hovered) and BackgroundImage (normal), so every button here shares that one look.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDSC_MouseHover(sender As Object, e As EventArgs) Handles btnDSC.MouseHover
        btnDSC.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnDSC_MouseLeave(sender As Object, e As EventArgs) Handles btnDSC.MouseLeave
        btnDSC.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnFillFrom15G_MouseHover(sender As Object, e As EventArgs) Handles btnFillFrom15G.MouseHover
        btnFillFrom15G.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnFillFrom15G_MouseLeave(sender As Object, e As EventArgs) Handles btnFillFrom15G.MouseLeave
        btnFillFrom15G.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    Private Sub btnGenerateXML_MouseHover(sender As Object, e As EventArgs) Handles btnGenerateXML.MouseHover
        btnGenerateXML.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnGenerateXML_MouseLeave(sender As Object, e As EventArgs) Handles btnGenerateXML.MouseLeave
        btnGenerateXML.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnImportXML_MouseHover(sender As Object, e As EventArgs) Handles btnImportXML.MouseHover
        btnImportXML.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnImportXML_MouseLeave(sender As Object, e As EventArgs) Handles btnImportXML.MouseLeave
        btnImportXML.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(sender As Object, e As EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnPreview_MouseLeave(sender As Object, e As EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnValidateData_MouseHover(sender As Object, e As EventArgs) Handles btnValidateData.MouseHover
        btnValidateData.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnValidateData_MouseLeave(sender As Object, e As EventArgs) Handles btnValidateData.MouseLeave
        btnValidateData.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnValidateXml_MouseHover(sender As Object, e As EventArgs) Handles btnValidateXml.MouseHover
        btnValidateXml.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnValidateXml_MouseLeave(sender As Object, e As EventArgs) Handles btnValidateXml.MouseLeave
        btnValidateXml.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Prints whichever of the two grids is on the selected tab, with a header built from the year,
    ''' quarter, return type, assessee name and TAN; any other tab prints nothing.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs)
        On Error GoTo ERR1

        Dim strSheatHeader As String = ""
        strSheatHeader = "F.Y. - " & lblFY.Text & "   Quarter  - " & cboQuarter.Text & "  ReturnType  - " & cboReturnType.Text & " /n /n Assessee Name  - " & lblAssesseeName.Text & "  TAN  - " & txtTAN.Text & " /n /n /c Form 15G Statement"
        If tab15G.SelectedIndex = 0 Then
            ' Frozen columns are cleared before printing the basic-details grid and set back to 5
            ' afterwards, whichever tab was printed.
            sprBasicDetails_Sheet1.FrozenColumnCount = 0
            GalreRen_TDS.PrintSpreadSheet(sprBasicDetails, strSheatHeader & "-Basic Details /n ", "GalreRen e-TDS")
        ElseIf tab15G.SelectedIndex = 1 Then
            GalreRen_TDS.PrintSpreadSheet(sprIncomeDetails, strSheatHeader & "-Income Details /n ", "GalreRen e-TDS")
        End If
        sprBasicDetails_Sheet1.FrozenColumnCount = 5
Ext:
        Exit Sub
ERR1:
        MsgBox("Error at FrmForm15GSupplement : btnPrint_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Ext
    End Sub

    ''' <summary>
    ''' Each link handler starts explorer on a fixed address through Shell; On Error Resume Next
    ''' means a failed launch is silently ignored.
    ''' </summary>
    Private Sub lnkInstruction_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkInstruction.LinkClicked
        On Error Resume Next
        Dim File As String = ("explorer https://downloads.vendor.example/temp/Instruction_For_Form_15G_15H.rar")
        Shell(File, AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lnkDSCUtility_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        On Error Resume Next
        Dim File As String = ("explorer http://www.incometaxindiaefiling.gov.in/eFiling/Portal/StaticPDF/DSC_Management_Utility_User_Manual.pdf")
        Shell(File, AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lnkRegisterGuide_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkRegisterGuide.LinkClicked
        On Error Resume Next
        Dim File As String = ("explorer http://www.incometaxindiaefiling.gov.in/eFiling/Portal/StaticPDF/TDS_Registration_Services.pdf")
        Shell(File, AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lnkLoginUpload_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkLoginUpload.LinkClicked
        On Error Resume Next

        ' In VB, a String compared with Nothing is also equal when it is "", so an empty setting
        ' is defaulted too.
        If strWebbrowser = Nothing Then
            strWebbrowser = "Chrome"
        End If

        Dim TDS_Password As String
        ' The password is read from the main index form's field, not from this screen; an empty
        ' value stops before clsITD is created.
        TDS_Password = frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text
        If TDS_Password = "" Then
            MsgBox("Please enter the password on Login tab Mainscreen")
            Exit Sub
        End If
        Dim itd As New clsITD
        itd.loginITD("15G", txtTAN.Text, TDS_Password, "", Nothing)


    End Sub

    Private Sub lnk15GNotification_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        On Error Resume Next
        Dim File As String = ("explorer https://vendor.example//Temp/15G%20and%2015H%20notification76_2015.pdf")
        Shell(File, AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' On Error Resume Next covers the dialog call.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        On Error Resume Next
        Dim dr As New FolderBrowserDialog

        dr.ShowDialog()

        ' If the dialog is cancelled, SelectedPath keeps its default empty value, so the path box
        ' is cleared and a later export fails the folder check.
        txtExportPath.Text = dr.SelectedPath
        Exit Sub
    End Sub

    ''' <summary>
    ''' Exports one PDF certificate per non-empty row of the basic-details sheet into the folder
    ''' typed or browsed into txtExportPath.
    ''' </summary>
    Private Sub btnExport15G_Click(sender As Object, e As EventArgs) Handles btnExport15G.Click
        On Error GoTo ERR1
        Me.Cursor = Cursors.WaitCursor
        ' Demo licences (expired or active) and the licensed standard product stop here; every
        ' other licence state or product falls through to the export.
        If LicenseType = License_Type.DEMO_EXPIRED Or LicenseType = License_Type.DEMO_ACTIVE Then
            MsgBox("Bulk Export Facility available with licenced version of e-TDS Professional and e-TDS Corporate only", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Bulk Export Facility available with ETDS Professional and ETDS Corporate Version only", MsgBoxStyle.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                Case Else
            End Select
        End If

        ' GoTo Ext still restores the cursor.
        If Directory.Exists(txtExportPath.Text) = False Then
            MsgBox("Path does not exists. Please give correct Path", MsgBoxStyle.OkOnly + MsgBoxStyle.Information + MsgBoxStyle.Critical)
            GoTo Ext
        End If
        Dim strPdfName As String
        Dim lngZ As Long
        ' Rows are taken as indices 0 to NonEmptyRowCount - 1, e.g. a count of 3 exports rows 0, 1
        ' and 2.
        For lngZ = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
            Report.ReportToView = Nothing
            ' A fresh ReportDocument is loaded for each row and disposed at the end of the
            ' iteration, so no data carries over between certificates.
            Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Report.ReportToView.Load(Application.StartupPath & "\Reports\Form15GNew.rpt")
            ' Populate15G gets the row index while Report.ReportToView holds the freshly loaded
            ' document, before print settings are applied.
            Call Populate15G(lngZ)
            Report.ReportToView.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Portrait
            Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
            Dim PageMagins_Renamed As CrystalDecisions.Shared.PageMargins
            ' Val(5) * 56.7 gives 283.5 for both the left and top margins.
            PageMagins_Renamed.leftMargin = Val(5) * 56.7
            PageMagins_Renamed.topMargin = Val(5) * 56.7
            Report.ReportToView.PrintOptions.ApplyPageMargins(PageMagins_Renamed)
            ' The file name is columns 3, 4 and 5 joined by " - ", with column 4 passed through
            ' ReplaceSpecialCharacter; the lines below turn ( * / ' ) : into spaces, so a column 3
            ' value of "P/Q" becomes "P Q".
            strPdfName = sprBasicDetails_Sheet1.Cells(lngZ, 3).Text & " - " & GalreRen_TDS.ReplaceSpecialCharacter(sprBasicDetails_Sheet1.Cells(lngZ, 4).Text) & " - " & sprBasicDetails_Sheet1.Cells(lngZ, 5).Text
            strPdfName = Replace(strPdfName, "(", " ")
            strPdfName = Replace(strPdfName, "*", " ")
            strPdfName = Replace(strPdfName, "/", " ")
            strPdfName = Replace(strPdfName, "'", " ")
            strPdfName = Replace(strPdfName, ")", " ")
            strPdfName = Replace(strPdfName, ":", " ")
            ' When bulk export is ticked, BulkExportWordtoPdf receives the name and folder instead
            ' of the report being exported here as a PDF.
            If chkBulkExport.Checked = True Then
                BulkExportWordtoPdf(strPdfName, txtExportPath.Text)
            Else
                Report.ReportToView.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, txtExportPath.Text & "\" & strPdfName & ".pdf")
            End If
            Report.ReportToView.Dispose()
            Report.ReportToView = Nothing
        Next
        MsgBox("Certificate Exported Successfully at " & txtExportPath.Text, MsgBoxStyle.Information)
Ext:
        Me.Cursor = Cursors.Default
        Exit Sub
' Disposes any report still held so the shared slot is cleared before the error message appears.
ERR1:
        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Dispose()
            Report.ReportToView = Nothing
        End If
        MsgBox("Error at frmForm15GSupplement : btnExport15G " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Ext
    End Sub


End Class
