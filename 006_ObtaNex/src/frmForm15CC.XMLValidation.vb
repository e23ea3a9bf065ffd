' Checks a Form 15CC return in two ways. The XML button validates a chosen file against the
' bundled Form15CC.xsd schema. The form-data button checks the on-screen fields and the remittance
' grid for missing values. Validation errors reach ValidationCallback through the shared readers
' Mtreader and Mreader and the flag blnValid. The callback either collects them in strErrDetails
' or writes them to file number 1, depending on whether ErrorFileName is empty. The data checks
' use WriteErrorFile to put one message per row into the validation sheet.
Imports System.Xml
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Xml.Schema
Partial Public Class frmForm15CC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the user pick an XML file, reads it through a schema-validating reader and reports the
    ''' result. The file number 1 log must be opened before reading starts and closed before the
    ''' summary appears, because the callback writes to it during the read.
    ''' </summary>
    Private Sub btnValidateXml_Click(sender As Object, e As EventArgs) Handles btnValidateXml.Click
        On Error GoTo err

        Dim sc As New XmlSchemaSet
        Me.Cursor = Cursors.Default


        Dim obj As New OpenFileDialog
        obj.DefaultExt = ".xml"

        obj.Filter = "XML File (*.xml)|*.xml"
        If obj.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        ' Removes the log left by an earlier run, so the log and notepad show only this file's
        ' errors.
        If System.IO.File.Exists(ErrorFileName) Then
            System.IO.File.Delete(ErrorFileName)

        End If
        blnValid = True
        ' With no log file, messages build up in strErrDetails, so it is cleared here to keep
        ' messages from an earlier run out of this one.
        If ErrorFileName = "" Then
            strErrDetails = ""
        Else
            FileOpen(1, ErrorFileName, OpenMode.Output)

        End If

        ' The schema is loaded from the Schema\15CC folder under the application's startup
        ' directory. If it is missing, control jumps to the error handler.
        Dim xsdReader As New XmlTextReader(Application.StartupPath & "\Schema\15CC\Form15CC.xsd")
        ' Passing Nothing as the namespace makes the set take the target namespace declared inside
        ' the schema itself.
        sc.Add(Nothing, xsdReader)
        xsdReader.Close()
        ' Mtreader is kept at class level so that ValidationCallback can report its current line
        ' and position for each error.
        Mtreader = New XmlTextReader(obj.FileName)
        Mtreader.DtdProcessing = DtdProcessing.Prohibit
        Mreader = New XmlValidatingReader(Mtreader)
        ' The compiled schemas are copied from the set into the validating reader's own schema
        ' collection.
        For Each schema As XmlSchema In sc.Schemas()
            Mreader.Schemas.Add(schema)
        Next


        Mreader.ValidationType = ValidationType.Schema
        ' Because a handler is attached, schema errors are passed to ValidationCallback instead of
        ' stopping the read at the first one.
        AddHandler Mreader.ValidationEventHandler, New ValidationEventHandler(AddressOf ValidationCallback)


        ' The loop body is empty on purpose. Reading every node to the end makes the reader
        ' validate the whole document and raise each error as it is found.
        While Mreader.Read()
        End While


        Mreader.Close()
        ' Without a log, the collected errors are shown in one message box. With a log, the file
        ' is closed so notepad sees the complete content.
        If ErrorFileName = "" Then
            If blnValid = False Then
                MessageBox.Show(strErrDetails)
            End If
        Else
            FileClose(1)

        End If

        If blnValid = True Then
            MsgBox("Valid XML Return File", MsgBoxStyle.Information)
        Else
            If ErrorFileName = "" Then
                MsgBox("Errors Found in XML Return File.", MsgBoxStyle.Critical)
            Else
                Dim Ans As Integer
                Dim strmsg As String
                strmsg = "Errors Found in XML Return File." & "  " & "Please refer Error log File."
                ' The user chooses Yes or No. Yes opens the log in notepad, maximized and focused.
                Ans = MsgBox(strmsg, MsgBoxStyle.YesNo + MsgBoxStyle.Critical)
                If Ans = MsgBoxResult.Yes Then
                    Shell("notepad.exe " & ErrorFileName, AppWinStyle.MaximizedFocus)

                End If
            End If
        End If

L0:
        Exit Sub
err:
        ' The error handler shows the error and closes any reader or log that is open, then
        ' resumes at L0 so the handler exits the Sub cleanly.
        MsgBox(Err.Number & " " & Err.Description, MsgBoxStyle.Exclamation, "frmForm15GSupplement - Error")
        If Not xsdReader Is Nothing Then xsdReader.Close()
        If Not Mreader Is Nothing Then Mreader.Close()
        If Not Mtreader Is Nothing Then Mtreader.Close()
        If ErrorFileName <> "" Then FileClose(1)
        Resume L0
    End Sub


    ''' <summary>
    ''' Runs once for each schema error or warning and sets blnValid to False. The line and position
    ''' come from the text reader at the moment the event fires.
    ''' </summary>
    Private Sub ValidationCallback(ByVal sender As Object, ByVal args As ValidationEventArgs)
        On Error GoTo err
        blnValid = False
        ' Without a log, each message is appended with a line break, so all errors appear in one
        ' message box. With a log, each message is written as its own record through WriteLine,
        ' which puts the string in quotation marks.
        If ErrorFileName = "" Then
            strErrDetails = strErrDetails & args.Severity.ToString() & ": " & "Line No: " & Mtreader.LineNumber.ToString() & " " & "Position: " & Mtreader.LinePosition.ToString() & " " & "-" & " " & args.Message & vbCrLf
        Else
            strErrDetails = args.Severity.ToString() & ": " & "Line No: " & Mtreader.LineNumber.ToString() & " " & "Position: " & Mtreader.LinePosition.ToString() & " " & "-" & " " & args.Message
            WriteLine(1, strErrDetails)
        End If
L0:
        Exit Sub
err:
        MsgBox("Error at FrmForm15GSupplement : ValidationCallback " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' If any check adds a message, the third tab (index 2) is selected to show the validation
    ''' sheet. Otherwise a success message appears.
    ''' </summary>
    Private Sub btnValidateData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnValidateData.Click
        On Error GoTo err
        CheckForValidation()
        If sprValidation_Sheet1.NonEmptyRowCount > 0 Then
            TabControl1.SelectedIndex = 2
        Else
            MsgBox("Validate Successfully")
        End If

L0:
        Exit Sub
err:
        MsgBox("Error at FrmForm15GSupplement : btnValidateData_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Checks the form fields in a fixed order. intErrRow starts at 0 and goes up by one for each
    ''' failed check, so the messages fill the sheet rows in order with no gaps. For example, an
    ''' empty remitter grid plus a blank PAN puts the grid message in row 0 and the PAN message in
    ''' row 1.
    ''' </summary>
    Public Sub CheckForValidation()
        Dim strErr As String
        Dim intErrRow As Integer
        ' Clearing the sheet and then setting RowCount to 0 and back to 50 leaves 50 blank rows.
        ' WriteErrorFile depends on this starting count.
        sprValidation_Sheet1.ClearRange(0, 0, sprValidation_Sheet1.RowCount - 1, sprValidation_Sheet1.ColumnCount - 1, True)
        sprValidation_Sheet1.RowCount = 0
        sprValidation_Sheet1.RowCount = 50

        If sprChallan_Sheet1.NonEmptyRowCount = 0 Then
            strErr = "Remmitter Detail table is mandatory"
            WriteErrorFile(intErrRow, strErr)
            intErrRow = intErrRow + 1
        End If
        If txtEmployerName.Text = "" Then
            strErr = "Please enter the Name of authorised dealer"
            WriteErrorFile(intErrRow, strErr)
            intErrRow = intErrRow + 1
        End If
        If txtPAN.Text = "" Then
            strErr = "Please enter the PAN of authorised dealer"
            WriteErrorFile(intErrRow, strErr)
            intErrRow = intErrRow + 1
        End If
        If txtVerifiedName.Text = "" Then
            strErr = "Please enter Verification name"
            WriteErrorFile(intErrRow, strErr)
            intErrRow = intErrRow + 1
        End If
        If txtVerificationPAN.Text = "" Then
            strErr = "Please enter Verification PAN"
            WriteErrorFile(intErrRow, strErr)
            intErrRow = intErrRow + 1
        End If
        If txtFatherinfo.Text = "" Then
            strErr = "please enter father name in verification"
            WriteErrorFile(intErrRow, strErr)
            intErrRow = intErrRow + 1
        End If
        If txtDesignation.Text = "" Then
            strErr = "please enter the Designation"
            WriteErrorFile(intErrRow, strErr)
            intErrRow = intErrRow + 1
        End If

        If txtPlace.Text = "" Then
            strErr = "please enter place in verification"
            WriteErrorFile(intErrRow, strErr)
            intErrRow = intErrRow + 1
        End If
        If txtDate.Text = "" Then
            strErr = "please enter Date in verification"
            WriteErrorFile(intErrRow, strErr)
            intErrRow = intErrRow + 1
        End If
        If cboState.SelectedIndex = -1 Then
            strErr = "please select state from dropdown"
            WriteErrorFile(intErrRow, strErr)
            intErrRow = intErrRow + 1
        End If

        If cboCountry.SelectedIndex = -1 Then
            strErr = "please select Country from dropdown"
            WriteErrorFile(intErrRow, strErr)
            intErrRow = intErrRow + 1
        End If
        If txtflat.Text = "" Then
            strErr = "flat/Door/Building is mandatory"
            WriteErrorFile(intErrRow, strErr)
            intErrRow = intErrRow + 1
        End If
        If txtArea.Text = "" Then
            strErr = "Area/ Locality is mandatory"
            WriteErrorFile(intErrRow, strErr)
            intErrRow = intErrRow + 1
        End If
        If txtCity.Text = "" Then
            strErr = "town/city"
            WriteErrorFile(intErrRow, strErr)
            intErrRow = intErrRow + 1
        End If

        If txtpin.Text = "" Then
            strErr = "pincode is mandatory"
            WriteErrorFile(intErrRow, strErr)
            intErrRow = intErrRow + 1
        End If

        Dim row As Int16 = 0

        ' When the grid has no non-empty rows the loop runs zero times, and the empty grid is
        ' already reported above. The sheet's NonEmptyRowCount sets the upper bound of the loop.
        For row = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' The ElseIf chain reports only the first missing cell in each row. Column 2 is
            ' required only when column 1 is "Yes", and column 4 is not checked.
            If sprChallan_Sheet1.Cells(row, 0).Text = "" Then
                strErr = "Enter name of remitter in Remittance Details table" & " at row no: " & CStr(row + 1) & " " & ""
                WriteErrorFile(intErrRow, strErr)
                intErrRow = intErrRow + 1
            ElseIf sprChallan_Sheet1.Cells(row, 1).Text = "" Then
                strErr = "Select whether PAN/TAN is mandatory from dropdown" & " in Remittance Details table at row no: " & CStr(row + 1) & " " & ""
                WriteErrorFile(intErrRow, strErr)
                intErrRow = intErrRow + 1
            ElseIf sprChallan_Sheet1.Cells(row, 2).Text = "" AndAlso sprChallan_Sheet1.Cells(row, 1).Text = "Yes" Then
                strErr = "Enter PAN/TAN of remitter" & " in Remittance Details table at row no: " & CStr(row + 1) & " " & " "
                WriteErrorFile(intErrRow, strErr)
                intErrRow = intErrRow + 1

            ElseIf sprChallan_Sheet1.Cells(row, 3).Text = "" Then
                strErr = "Enter name of remittee in Remittance Details table" & " at row no: " & CStr(row + 1) & " " & ""
                WriteErrorFile(intErrRow, strErr)
                intErrRow = intErrRow + 1
            ElseIf sprChallan_Sheet1.Cells(row, 5).Text = "" Then
                strErr = "Enter Amount of remitance in Remittance Details table" & " at row no: " & CStr(row + 1) & " " & ""
                WriteErrorFile(intErrRow, strErr)
                intErrRow = intErrRow + 1
            ElseIf sprChallan_Sheet1.Cells(row, 6).Text = "" Then
                strErr = "Enter Date of remitance in Remittance Details table" & " at row no: " & CStr(row + 1) & " " & ""
                WriteErrorFile(intErrRow, strErr)
                intErrRow = intErrRow + 1
            ElseIf sprChallan_Sheet1.Cells(row, 7).Text = "" Then
                strErr = "Select Country to which remitance is made in Remittance Details table" & " at row no: " & CStr(row + 1) & " " & ""
                WriteErrorFile(intErrRow, strErr)
                intErrRow = intErrRow + 1
            ElseIf sprChallan_Sheet1.Cells(row, 8).Text = "" Then
                strErr = "Enter Purpose code as per RBI in Remittance Details table" & " at row no: " & CStr(row + 1) & " " & ""
                WriteErrorFile(intErrRow, strErr)
                intErrRow = intErrRow + 1
            ElseIf sprChallan_Sheet1.Cells(row, 9).Text = "" Then
                strErr = "Enter Acknowledgement Number in Remittance Details table" & " at row no: " & CStr(row + 1) & " " & ""
                WriteErrorFile(intErrRow, strErr)
                intErrRow = intErrRow + 1
            ElseIf sprChallan_Sheet1.Cells(row, 9).Text.Length <> 15 Then
                strErr = "invalid Acknowledgement Number in Remittance Details table" & " at row no: " & CStr(row + 1) & " " & ""
                WriteErrorFile(intErrRow, strErr)
                intErrRow = intErrRow + 1
            End If

        Next
    End Sub


    ''' <summary>
    ''' Despite the name, this writes into column 0 of the validation sheet, not into a file.
    ''' </summary>
    Private Sub WriteErrorFile(ByVal IntRowNum As Integer, ByVal strText As String)
        ' After CheckForValidation sets RowCount to 50, every call adds one row before writing.
        ' After three messages RowCount is 53 and rows 0 to 2 hold text, so IntRowNum always falls
        ' inside the sheet.
        If sprValidation_Sheet1.RowCount >= 50 Then
            sprValidation_Sheet1.RowCount = sprValidation_Sheet1.RowCount + 1
        End If
        sprValidation_Sheet1.Cells(IntRowNum, 0).Text = strText
    End Sub

End Class
