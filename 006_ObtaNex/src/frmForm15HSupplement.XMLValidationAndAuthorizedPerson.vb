' Validates a Form 15H XML return file against the bundled XSD and manages the authorised-person
' details for the return. Both validation routines follow the same steps: reset the shared flags,
' open the error log, load the schema and read the whole file. ValidationCallback records each
' problem, either in memory or in file number 1, and the routine then reports the result. The
' authorised-person code first makes sure the TDS_Form15G15HAuthorizePerson table exists for SQL
' Server or MySQL. It then loads and saves one row per assessee, year, quarter, return type and
' form type '15H'. The remaining handlers swap button images on hover, open help documents and
' launch the portal login.
Imports System.IO
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.XmlDocument
Imports System.Xml.XPath
Imports System.Xml.XmlTextWriter
Imports System.Data.SqlClient

Partial Public Class frmForm15HSupplement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared between the validation routines and ValidationCallback: set True before a run, and
    ''' any validation event sets it False.
    ''' </summary>
    Private Shared blnValid As Boolean
    ''' <summary>
    ''' When ErrorFileName is empty this accumulates every message, one per CRLF-terminated line;
    ''' otherwise it holds only the last message written to the log.
    ''' </summary>
    Private Shared strErrDetails As String

    ''' <summary>
    ''' Asks the user for an XML file, then validates it with the same steps as ValidateXML; only
    ''' the prompt and the success and failure wording differ.
    ''' </summary>
    Private Sub btnValidateXml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidateXml.Click
        On Error GoTo err_Handler

        Dim colSchColl As XmlSchemaCollection = New XmlSchemaCollection 'Specifies a collection of XmlSchema objects.

        Cursor = Cursors.Default
        Dim FileDlg As New OpenFileDialog
        FileDlg.DefaultExt = ".xml"
        FileDlg.Filter = "XML File (*.xml)|*.xml"
        ' Cancelling the dialog leaves before any log file or reader is touched.
        If FileDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' Removes the previous run's log so that only this run's errors appear in it.
        If (File.Exists(ErrorFileName)) Then
            File.Delete(ErrorFileName)
        End If

        ' The flag is shared, so it must be reset here; otherwise a failure from an earlier file
        ' would mark this one invalid.
        blnValid = True
        If ErrorFileName = "" Then
            strErrDetails = ""
        Else
            ' File number 1 must be open before reading starts, because ValidationCallback writes
            ' to it while the reader advances.
            FileOpen(1, ErrorFileName, OpenMode.Output)
        End If


        ' create a schema collection, add the schema, and put this in a reader
        Dim xsdReader As New XmlTextReader(Application.StartupPath & "\Schema\15H\\Form15H.xsd")
        ' Passing Nothing as the namespace makes the collection use the schema's own
        ' targetNamespace.
        colSchColl.Add(Nothing, xsdReader)
        xsdReader.Close()

        Mtreader = New XmlTextReader(FileDlg.FileName)
        Mreader = New XmlValidatingReader(Mtreader)

        ' now assign the schema collection to the ValidatingReader object
        Mreader.Schemas.Add(colSchColl)

        ' set the validation event handler
        Mreader.ValidationType = ValidationType.Schema
        ' The handler is attached before the first Read so that no validation event is missed.
        AddHandler Mreader.ValidationEventHandler, AddressOf ValidationCallback

        ' The empty loop only drives the validating reader through the whole document; each schema
        ' violation raises ValidationCallback rather than an exception.
        Do While Mreader.Read
        Loop
        Mreader.Close()

        If ErrorFileName = "" Then
            ' With no log file, the collected messages are shown first, followed by the summary
            ' box below.
            If Not blnValid Then MessageBox.Show(strErrDetails)
        Else
            ' Closing here flushes every line the callback wrote, so the file is complete before
            ' Notepad may open it.
            FileClose(1)
        End If

        If blnValid Then
            MsgBox("Valid XML Return File", MsgBoxStyle.Information)
        Else
            If ErrorFileName = "" Then
                MsgBox("Errors Found in XML Return File.", MsgBoxStyle.Critical)
                Exit Sub
            Else
                Dim msg As String
                msg = "Errors Found in XML Return File.  Please refer Error log File."
                ' Only a Yes answer opens the log, maximised, in Notepad.
                If MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                    ' Errors found in XML file. Open error file in Notepad
                    Shell("notepad.exe " & ErrorFileName, AppWinStyle.MaximizedFocus)
                End If
            End If

        End If

exit_Handler:
        Exit Sub

err_Handler:
        ' Any runtime error, such as an unreadable schema or XML file, lands here. The text reader
        ' and log file are closed so the next run can reopen them.
        MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "FrmForm15HSupplement - Error")
        If Not Mtreader Is Nothing Then Mtreader.Close()
        If ErrorFileName <> "" Then FileClose(1)
        Resume exit_Handler
    End Sub

    ''' <summary>
    ''' Validates the file at strXMLFile without prompting. It shares the flags, log handling and
    ''' callback with btnValidateXml_Click, so the two must not run at the same time.
    ''' </summary>
    Private Sub ValidateXML(ByVal strXMLFile As String)
        On Error GoTo err_Handler

        Dim colSchColl As XmlSchemaCollection = New XmlSchemaCollection 'Specifies a collection of XmlSchema objects.

        If (File.Exists(ErrorFileName)) Then
            File.Delete(ErrorFileName)
        End If
        blnValid = True
        If ErrorFileName = "" Then
            strErrDetails = ""
        Else
            FileOpen(1, ErrorFileName, OpenMode.Output)
        End If

        ' create a schema collection, add the schema, and put this in a reader
        Dim xsdReader As New XmlTextReader(Application.StartupPath & "\Schema\15H\\Form15H.xsd")
        colSchColl.Add(Nothing, xsdReader)
        xsdReader.Close()

        ' the validation will occur against the info set in the schema collection
        Mtreader = New XmlTextReader(strXMLFile)
        Mreader = New XmlValidatingReader(Mtreader)

        ' now assign the schema collection to the ValidatingReader object
        Mreader.Schemas.Add(colSchColl)

        ' set the validation event handler
        Mreader.ValidationType = ValidationType.Schema
        AddHandler Mreader.ValidationEventHandler, AddressOf ValidationCallback

        Do While Mreader.Read
        Loop
        Mreader.Close()

        If ErrorFileName = "" Then
            If Not blnValid Then MessageBox.Show(strErrDetails)
        Else
            FileClose(1)
        End If

        If blnValid Then
            MsgBox("XML File Validated Successfully as per the schema", MsgBoxStyle.Information)
        Else
            If ErrorFileName = "" Then
                MsgBox("Errors Found in XML File.", MsgBoxStyle.Critical)
                Exit Sub
            Else
                Dim msg As String
                msg = "Errors Found in XML File.  Please refer Error log File."
                If MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                    ' Errors found in XML file. Open error file in Notepad
                    Shell("notepad.exe " & ErrorFileName, AppWinStyle.MaximizedFocus)
                End If
            End If

        End If

exit_Handler:
        Exit Sub

err_Handler:
        MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "FrmForm15HSupplement - ValidateXML")
        If Not Mtreader Is Nothing Then Mtreader.Close()
        If ErrorFileName <> "" Then FileClose(1)
        Resume exit_Handler
    End Sub

    ''' <summary>
    ''' Called by the validating reader for each schema error or warning. Either case clears
    ''' blnValid, so a warning alone also makes the file report as invalid.
    ''' </summary>
    Private Sub ValidationCallback(ByVal sender As Object, ByVal args As System.Xml.Schema.ValidationEventArgs)
        On Error GoTo err_Handler

        'at this point the reader leaves the deep structure that did not validate and reads to the next
        'node that can be validated. Therefore the LineNumber and LinePosition are pointing to the start
        'of the next record
        blnValid = False

        If ErrorFileName = "" Then
            ' Example line: "Error: Line No: 12 Position: 5 - message", built from the severity
            ' name and the text reader's current position.
            strErrDetails = strErrDetails & args.Severity.ToString & ": " & "Line No: " & Mtreader.LineNumber.ToString & " Position: " & Mtreader.LinePosition.ToString & " - " & args.Message & Chr(13) & Chr(10)
        Else
            ' Each message replaces the previous one here, because the log file, not the string,
            ' keeps the history.
            strErrDetails = args.Severity.ToString & ": " & "Line No: " & Mtreader.LineNumber.ToString & " Position: " & Mtreader.LinePosition.ToString & " - " & args.Message
            ' WriteLine on a numbered file writes the string in quotation marks, one message per
            ' line.
            WriteLine(1, strErrDetails)
        End If

exit_Handler:
        Exit Sub

err_Handler:
        MsgBox("Error at FrmForm15HSupplement : ValidationCallback " & Chr(13) & Chr(10) & Err.Description, MsgBoxStyle.Information)
        Resume exit_Handler
    End Sub
    ''' <summary>
    ''' Copies the TAN and PAN into the signing form, selects its zip-upload option and shows it.
    ''' The cursor reset in exit_Handler runs on both the success and the error path.
    ''' </summary>
    Private Sub btnDSC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDSC.Click
        On Error GoTo err_Handler
        Cursor = Cursors.WaitCursor
        frmTDSSec194C.txtUserId.Text = txtTAN.Text
        frmTDSSec194C.txtDscPAN.Text = txtPRPAN.Text
        frmTDSSec194C.radUploadZip.Checked = True
        frmTDSSec194C.Show()
exit_Handler:
        Cursor = Cursors.Default
        Exit Sub
err_Handler:
        MsgBox("Error at FrmForm15HSupplement : btnDSC_Click " & Chr(13) & Chr(10) & Err.Description, MsgBoxStyle.Information)
        Resume exit_Handler
    End Sub

    ''' <summary>
    ''' Each hover/leave pair below swaps the button background between the Image and
    ''' BackgroundImage of the assessee index form's template button, so all buttons share one look.
    ''' </summary>
    Private Sub btnClose_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDSC_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDSC.MouseHover
        btnDSC.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDSC_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDSC.MouseLeave
        btnDSC.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnFillFrom15G_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFrom15H.MouseHover
        btnFillFrom15H.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnFillFrom15G_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFrom15H.MouseLeave
        btnFillFrom15H.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnGenerateXML_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateXML.MouseHover
        btnGenerateXML.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnGenerateXML_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateXML.MouseLeave
        btnGenerateXML.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnImportXML_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportXML.MouseHover
        btnImportXML.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportXML_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportXML.MouseLeave
        btnImportXML.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnValidateData_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidateData.MouseHover
        btnValidateData.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnValidateData_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidateData.MouseLeave
        btnValidateData.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnValidateXml_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidateXml.MouseHover
        btnValidateXml.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnValidateXml_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidateXml.MouseLeave
        btnValidateXml.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub lnkInstruction_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkInstruction.LinkClicked
        ' Any failure to launch the shell is ignored silently.
        On Error Resume Next
        Shell("explorer https://products.vendor.example/temp/Instruction_For_Form_15G_15H.rar", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lnkRegisterGuide_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRegisterGuide.LinkClicked
        On Error Resume Next
        Shell("explorer http://incometaxindiaefiling.gov.in/eFiling/Portal/StaticPDF/TDS_Registration_Services.pdf", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub lnkDSCUtility_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        On Error Resume Next
        Shell("explorer http://incometaxindiaefiling.gov.in/eFiling/Portal/StaticPDF/DSC_Management_Utility_User_Manual.pdf", AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Needs the e-filing password from the main screen's login tab. With the password blank it
    ''' stops before any login attempt; otherwise it passes "15H", the TAN and the password to
    ''' clsITD.loginITD.
    ''' </summary>
    Private Sub lnkLoginUpload_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoginUpload.LinkClicked
        On Error Resume Next
        If strWebbrowser = Nothing Then
            ' Supplies a default browser name when none has been set yet.
            strWebbrowser = "Chrome"
        End If
        Dim strPassword As String = frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text
        If strPassword = "" Then
            MsgBox("Please enter the password on Login tab Mainscreen")
            Exit Sub
        End If
        Dim objGalrerenITD As New clsITD
        objGalrerenITD.loginITD("15H", txtTAN.Text, strPassword, "", Nothing)

    End Sub

    Private Sub lnk15GNotification_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        On Error Resume Next

        Shell("explorer https://vendor.example/Temp/15G%20and%2015H%20notification76_2015.pdf", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        On Error Resume Next
        Dim fbDialog As New FolderBrowserDialog
        ' Only an OK result changes the export path; cancelling keeps the current one.
        If fbDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtExportPath.Text = fbDialog.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Shows the details panel at a fixed position and size, on top of the form's other controls.
    ''' </summary>
    Private Sub btnAuthorizePerson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuthorizePerson.Click
        grpAuthorizePersonDetails.Visible = True
        grpAuthorizePersonDetails.BringToFront()
        grpAuthorizePersonDetails.Left = 100
        grpAuthorizePersonDetails.Top = 73
        grpAuthorizePersonDetails.Width = 646
        grpAuthorizePersonDetails.Height = 269
    End Sub

    ''' <summary>
    ''' Copies the responsible person's details from the assessee master on frmAssesseeIndex into
    ''' this form's fields.
    ''' </summary>
    Private Sub btnFillFromMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromMaster.Click
        txtPRName.Text = frmAssesseeIndex.txtPRNAme.Text
        txtPRPAN.Text = frmAssesseeIndex.txtPRPAN.Text
        Dim strPRAddress As String = ""
        ' The flat is always the first part, with no separator. Each later part is added only when
        ' non-empty. Example: flat "A-1", area "Sector 5", city "Pune", PIN "411001", state
        ' "Maharashtra" gives "A-1, Sector 5, Pune, Pincode: 411001 (Maharashtra )".
        strPRAddress = frmAssesseeIndex.txtPRFlat.Text
        If Not frmAssesseeIndex.txtPRPremises.Text = "" Then
            strPRAddress = strPRAddress + ", " + frmAssesseeIndex.txtPRPremises.Text
        End If

        If Not frmAssesseeIndex.txtPRArea.Text = "" Then
            strPRAddress = strPRAddress + ", " + frmAssesseeIndex.txtPRArea.Text
        End If

        If Not frmAssesseeIndex.txtPRRoad.Text = "" Then
            strPRAddress = strPRAddress + ", " + frmAssesseeIndex.txtPRRoad.Text
        End If

        If Not frmAssesseeIndex.txtPRCity.Text = "" Then
            strPRAddress = strPRAddress + ", " + frmAssesseeIndex.txtPRCity.Text
        End If

        If Not frmAssesseeIndex.txtPRPIN.Text = "" Then
            strPRAddress = strPRAddress + ", Pincode: " + frmAssesseeIndex.txtPRPIN.Text
        End If

        If Not frmAssesseeIndex.cboPRState.Text = "" Then
            strPRAddress = strPRAddress + " (" + frmAssesseeIndex.cboPRState.Text + " )"
        End If

        txtPRAddress.Text = strPRAddress

        txtPREmail.Text = frmAssesseeIndex.txtPREmail1.Text
        txtPRSTDCode.Text = frmAssesseeIndex.txtPRStd.Text
        txtPRPhone.Text = frmAssesseeIndex.txtPRPhone.Text
        ' The place of signing is taken from the master city.
        txtPRPlace.Text = frmAssesseeIndex.txtPRCity.Text
        txtPRMobile.Text = frmAssesseeIndex.txtMobile1.Text

    End Sub

    ''' <summary>
    ''' Inserts or updates the single authorised-person row for the current assessee, FY, quarter,
    ''' return type and form type '15H'. The panel is hidden only after a successful save.
    ''' </summary>
    Private Sub btnSaveAuthorizeDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAuthorizeDetails.Click
        On Error GoTo err_Handler
        Dim sSQLSD As String
        Dim dt As DataTable
        Dim dr As DataRow
        dt = New DataTable
        dt = New DataTable

        ' AssesseeNo is inserted unquoted as a number. The text criteria have single quotes
        ' doubled so that values containing an apostrophe still form valid SQL.
        sSQLSD = "Select * from TDS_Form15G15HAuthorizePerson where AssesseeNo=" & lblAssesseeNo.Text & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' And FormType ='15H'"
        dt = GetTable(sSQLSD)
        ' With no matching row a new one is built; otherwise the first match is overwritten, so
        ' duplicate rows beyond the first are left unchanged.
        If dt.Rows.Count = 0 Then dr = dt.NewRow Else dr = dt.Rows(0)
        dr("AssesseeNo") = Val(lblAssesseeNo.Text)
        dr("FY") = lblFY.Text
        dr("Quarter") = cboQuarter.Text
        dr("ReturnType") = cboReturnType.Text
        dr("FormType") = "15H"
        dr("PRName") = txtPRName.Text
        dr("PRPAN") = txtPRPAN.Text
        dr("PRAddress") = txtPRAddress.Text
        dr("PREmail") = txtPREmail.Text
        dr("PRSTD") = txtPRSTDCode.Text
        dr("PRPhone") = txtPRPhone.Text
        dr("PRMobile") = txtPRMobile.Text
        dr("PRPlace") = txtPRPlace.Text
        ' The sign date is stored as the masked box's text, matching the nvarchar column.
        dr("PRSignDate") = mskSignDate.Text

        ' A new row is added only once every column is filled; an existing row is already in the
        ' table.
        If dt.Rows.Count = 0 Then dt.Rows.Add(dr)
        ' The same query text is passed with the table, so the write-back targets the rows this
        ' select returned.
        Call UpdateDataSet(sSQLSD, dt)

        ' On an error control jumps to err_Handler, so the panel stays open with the user's input.
        grpAuthorizePersonDetails.Visible = False

exit_Handler:
        Exit Sub

err_Handler:
        MsgBox("Error at frmForm15HSupplement : btnSaveAuthorizeDetails_Click " & Chr(13) & Chr(10) & Err.Description, MsgBoxStyle.Information)
        Resume exit_Handler
    End Sub

    ''' <summary>
    ''' Fills the panel from the row matching the same key as the save. With no row the fields keep
    ''' whatever they already hold.
    ''' </summary>
    Private Sub LoadAuthorizePersonDetails()
        On Error GoTo err_Handler

        Dim sSQLSD As String
        Dim dt As DataTable
        Dim dr As DataRow
        dt = New DataTable
        dt = New DataTable

        sSQLSD = "Select * from TDS_Form15G15HAuthorizePerson where AssesseeNo=" & lblAssesseeNo.Text & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' And FormType ='15H'"
        dt = GetTable(sSQLSD)
        If dt.Rows.Count > 0 Then
            dr = dt.Rows(0)
            txtPRName.Text = dr("PRName").ToString()
            txtPRPAN.Text = dr("PRPAN").ToString()
            txtPRAddress.Text = dr("PRAddress").ToString()
            txtPREmail.Text = dr("PREmail").ToString()
            txtPRSTDCode.Text = dr("PRSTD").ToString()
            txtPRPhone.Text = dr("PRPhone").ToString()
            txtPRMobile.Text = dr("PRMobile").ToString()
            txtPRPlace.Text = dr("PRPlace").ToString()
            ' The sign date is copied only when it parses as a date, so an empty or malformed
            ' value does not overwrite the masked box.
            If IsDate(dr("PRSignDate").ToString()) Then
                mskSignDate.Text = dr("PRSignDate").ToString()
            End If
        End If
exit_Handler:
        Exit Sub

err_Handler:
        MsgBox("Error at frmForm15HSupplement : LoadAuthorizePersonDetails " & Chr(13) & Chr(10) & Err.Description, MsgBoxStyle.Information)
        Resume exit_Handler
    End Sub

    ''' <summary>
    ''' Creates the TDS_Form15G15HAuthorizePerson table when it is absent. It uses a sys.Tables
    ''' check on SQL Server and IF NOT EXISTS on MySQL, so calling it repeatedly is harmless.
    ''' </summary>
    Private Sub CheckForm15G15HAuthorizePersonTable()
        On Error GoTo err_Handler

        Call CheckDatabaseConnection()
        Dim strSqlQry As String
        If Not blnIsMySql Then
            strSqlQry = "Select * from sys.Tables where name ='TDS_Form15G15HAuthorizePerson'"
            Dim drGalreren As SqlDataReader = Nothing
            drGalreren = GetReader(strSqlQry)
            ' The reader is closed on both branches before any further command runs on the
            ' connection.
            If drGalreren.HasRows = True Then
                drGalreren.Close()
                Exit Sub
            Else
                drGalreren.Close()
            End If
            ' The identity key is the only required column; everything else is nullable nvarchar,
            ' and PRAddress is unbounded here.
            strSqlQry = "CREATE TABLE [dbo].[TDS_Form15G15HAuthorizePerson](" & _
                        "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                        "[AssesseeNo] [bigint] NULL," & _
                        "[FY] [nvarchar](20) NULL," & _
                        "[Quarter] [nvarchar](10) NULL," & _
                        "[ReturnType] [nvarchar](10) NULL," & _
                        "[FormType] [nvarchar](10) NULL," & _
                        "[PRName] [nvarchar](100) NULL," & _
                        "[PRPAN] [nvarchar](20) NULL," & _
                        "[PRAddress] [nvarchar](max) NULL," & _
                        "[PREmail] [nvarchar](100) NULL," & _
                        "[PRSTD] [nvarchar](10) NULL," & _
                        "[PRPhone] [nvarchar](50) NULL," & _
                        "[PRMobile] [nvarchar](50) NULL," & _
                        "[PRPlace] [nvarchar](50) NULL," & _
                        "[PRSignDate] [nvarchar](50) NULL," & _
                        "CONSTRAINT [PK_TDS_Form15G15HAuthorizePerson] PRIMARY KEY CLUSTERED " & _
                        "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, " & _
                        "ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                        ") ON [PRIMARY]"
            Call RunSql(strSqlQry)
        Else
            ' Same columns as the SQL Server table, except that PRAddress is limited to 500
            ' characters in this branch.
            strSqlQry = "CREATE TABLE IF NOT EXISTS TDS_Form15G15HAuthorizePerson(ID bigint NOT NULL AUTO_INCREMENT," & _
                        "AssesseeNo bigint NULL,FY nvarchar(20) NULL,Quarter nvarchar(10) NULL," & _
                        "ReturnType nvarchar(10) NULL,FormType nvarchar(10) NULL,PRName nvarchar(100) NULL," & _
                        "PRPAN nvarchar(20) NULL,PRAddress nvarchar(500) NULL,PREmail nvarchar(100) NULL," & _
                        "PRSTD nvarchar(10) NULL,PRPhone nvarchar(50) NULL,PRMobile nvarchar(50) NULL," & _
                        "PRPlace nvarchar(50) NULL,PRSignDate nvarchar(50) NULL ,PRIMARY KEY (`ID`));"
            Call RunSql(strSqlQry)
            ' Runs after the create statement, so the table exists when
            ' clsCreateTable.AddAutoIcrementinID is applied to it.
            Call clsCreateTable.AddAutoIcrementinID("TDS_Form15G15HAuthorizePerson")
        End If
exit_Handler:
        Exit Sub

err_Handler:
        MsgBox("Error at FrmForm15HSupplement : CheckForm15G15HAuthorizePersonTable " & Chr(13) & Chr(10) & Err.Description, MsgBoxStyle.Information)
        Resume exit_Handler
    End Sub
End Class
