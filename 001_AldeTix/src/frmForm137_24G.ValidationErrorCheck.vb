' Converts between month abbreviations and two-digit codes, picks the output text file for a
' return, and checks the entered details before and after saving. OpenSaveDialog builds a default
' file name from the initials of a name plus a form number. It opens file number 2 for output and
' stores the chosen paths in variables declared outside these methods, so later writing code can
' use them. The save button runs three save routines and then CheckValidationError. That check
' adds one row per failed rule to the validation sheet and switches to the error tab when the
' sheet has any entries.
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System
Imports System.Web

Partial Public Class frmForm137_24G
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Matching is exact and case-sensitive, so "Sep" gives "09" but "sep" or "September" falls to
    ''' Case Else and returns an empty string.
    ''' </summary>
    Private Function MonthCode(ByVal Month As String) As String
        Select Case Month
            Case "Jan"
                Return "01"
            Case "Feb"
                Return "02"
            Case "Mar"
                Return "03"
            Case "Apr"
                Return "04"
            Case "May"
                Return "05"
            Case "Jun"
                Return "06"
            Case "Jul"
                Return "07"
            Case "Aug"
                Return "08"
            Case "Sep"
                Return "09"
            Case "Oct"
                Return "10"
            Case "Nov"
                Return "11"
            Case "Dec"
                Return "12"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Reverses MonthCode, so "07" gives "Jul". A code without its leading zero, such as "7",
    ''' matches no case and leaves the empty initial value.
    ''' </summary>
    Private Function DecodeMonthCode(ByVal MonthCode As String) As String
        Dim strDecodeMonthCode As String = ""
        Select Case MonthCode
            Case "01"
                strDecodeMonthCode = "Jan"
            Case "02"
                strDecodeMonthCode = "Feb"
            Case "03"
                strDecodeMonthCode = "Mar"
            Case "04"
                strDecodeMonthCode = "Apr"
            Case "05"
                strDecodeMonthCode = "May"
            Case "06"
                strDecodeMonthCode = "Jun"
            Case "07"
                strDecodeMonthCode = "Jul"
            Case "08"
                strDecodeMonthCode = "Aug"
            Case "09"
                strDecodeMonthCode = "Sep"
            Case "10"
                strDecodeMonthCode = "Oct"
            Case "11"
                strDecodeMonthCode = "Nov"
            Case "12"
                strDecodeMonthCode = "Dec"
        End Select
        Return strDecodeMonthCode
    End Function
    ''' <summary>
    ''' Returns True only after the output file is opened. Cancel leaves the default False, and any
    ''' runtime error goes through ErrHand, which also returns False.
    ''' </summary>
    Private Function OpenSaveDialog(ByVal strName As String, ByVal strFormNo As String) As Boolean
        On Error GoTo ErrHand
        Dim strInFileName As String = ""
        Dim strAbbr As String = ""
        Dim strFileName As String = ""
        Dim strSplitStr As String
        Dim vMsg As Object
        ' Takes the first letter of each space-separated word and upper-cases it, so "Pay And
        ' Accounts" gives "PAA". Double spaces produce empty pieces, which add no letter.
        For Each vMsg In Split(strName, " ")
            strAbbr = strAbbr & UCase(Strings.Left(CStr(vMsg), 1))
        Next
        Dim SDialogue As New SaveFileDialog()
        SDialogue.Filter = "Text Files (*.txt)|*.txt"
        SDialogue.FilterIndex = 1
        ' The default name is the first three initials plus the form number. For Revised returns,
        ' correction index 0 appends "M" and index 1 appends "X". Only these two indices set a
        ' name in that branch.
        If cboReturnType.Text = "Revised" Then
            If cboCorrectionType.SelectedIndex = 0 Then
                SDialogue.FileName = Strings.Left(strAbbr, 3) & strFormNo & "M"
            ElseIf cboCorrectionType.SelectedIndex = 1 Then
                SDialogue.FileName = Strings.Left(strAbbr, 3) & strFormNo & "X"
            End If
        Else
            SDialogue.FileName = Strings.Left(strAbbr, 3) & strFormNo
        End If
        ' On Cancel, no path variables are set and no file is opened.
        If SDialogue.ShowDialog() = DialogResult.Cancel Then Exit Function
        strFileName = SDialogue.FileName

        ' This applies only when the dialog returns the bare default name with no folder. The file
        ' then goes to the root of drive C with ".txt" added. A full path from the dialog never
        ' equals the bare name, so it passes through unchanged.
        If Strings.Left(strAbbr, 3) & strFormNo = strFileName Then
            strFileName = "C:\" & Strings.Left(strAbbr, 3) & strFormNo & ".txt"
        End If
        ' The fourth argument of Replace is the start position, not a count, so every backslash in
        ' the whole path is doubled. For example, "C:\Out\PAA24G.txt" becomes
        ' "C:\\Out\\PAA24G.txt".
        strSplitStr = Replace(strFileName, "\", "\\", 1)
        ' The error report name uses the same initials and form number, so "PAA" with "24G" gives
        ' "PAA24Gerr.html". It holds only the name; the folder is kept separately.
        strErrorHTMLFileName = Strings.Left(strAbbr, 3) & strFormNo & "err.html"
        strInFilePath = strSplitStr

        ' strInFileName is still empty here, so the subtracted length is 0. Both variables
        ' therefore receive the whole doubled path, file name included.
        strErrorDirPath = Mid(strSplitStr, 1, Len(strSplitStr) - Len(strInFileName))
        strOutFilePath = Mid(strSplitStr, 1, Len(strSplitStr) - Len(strInFileName))
        ' Cuts the chosen file name off the end of the doubled path, then undoes the doubling.
        ' For example, "C:\\Out\\PAA24G.txt" leaves "C:\\Out\\", which becomes "C:\Out\".
        strOutDirPath = Mid(strSplitStr, 1, Len(strSplitStr) - Len(System.IO.Path.GetFileName(strSplitStr)))
        strOutDirPath = Replace(strOutDirPath, "\\", "\", 1)
        ' The other path variable gets the same single-backslash folder.
        str27APath = strOutDirPath
        ' Uses the undoubled strFileName. Output mode creates the file or empties an existing one.
        ' Something else must write to and close file number 2. If number 2 is already open, this
        ' raises an error and the function returns False.
        FileOpen(2, strFileName, OpenMode.Output)

        OpenSaveDialog = True
        Exit Function
' Common exit point reached after the error handler resumes.
ExitHand:
        Exit Function
' Resume clears the error state before the function leaves with False.
ErrHand:
        OpenSaveDialog = False
        Resume ExitHand
    End Function
    ''' <summary>
    ''' Each rule that fails follows the same steps. It writes its message through WriteErrorFile at
    ''' the current row. It tags column 0 with a section number and column 1 with the name of the
    ''' offending control. Then it moves to the next row. Section 0 is AO and responsible-person
    ''' details, 1 is other details, and 2 is transaction rows.
    ''' </summary>
    Private Sub CheckValidationError()
        Dim strValErrMsg As String
        Dim gvRowIndex As Integer
        Dim blnError As Boolean = True
        ' Setting the count to 0 and back to 500 discards the previous run's rows. The sheet then
        ' has room for 500 messages.
        sprValidation_Sheet1.RowCount = 0
        sprValidation_Sheet1.RowCount = 500
        sprValidation_Sheet1.ColumnCount = 2
        gvRowIndex = 0

        ' Or evaluates both sides. The length test alone already catches empty text, so the AIN
        ' must be exactly 7 characters; 6 or 8 are both flagged.
        If txtAIN.Text = "" Or txtAIN.Text.Length <> 7 Then
            strValErrMsg = "AO-Resp Details:  Please Enter the Accounts Office Identification No. (AIN)."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "txtAIN"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        ' The TAN text must be exactly 10 characters long.
        If msktxtAOTAN.Text = "" Or msktxtAOTAN.Text.Length <> 10 Then
            strValErrMsg = "AO-Resp Details:  Please Enter the TAN of the Accounts Officer."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "msktxtAOTAN"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        If txtAccountantName.Text = "" Then
            strValErrMsg = "AO-Resp Details:  Please Enter the Name of the Accounts Officer."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "txtAccountantName"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        If txtAddress1.Text = "" Then
            strValErrMsg = "AO-Resp Details:  Please Enter the Address 1 of the Accounts Officer."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "txtAddress1"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        If txtCity.Text = "" Then
            strValErrMsg = "AO-Resp Details:  Please Enter the City of the Accounts Officer."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "txtCity"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        If cboState.Text = "" Then
            strValErrMsg = "AO-Resp Details:  Please Enter the State of the Accounts Officer."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "cboState"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        If CboAOCountry.Text = "" Then
            strValErrMsg = "AO-Resp Details:  Please Enter the Country of the Accounts Officer."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "CboAOCountry"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        ' Only IsNumeric is tested, with no length check, so any text it accepts as a number
        ' passes.
        If txtPIN.Text = "" Or Not IsNumeric(txtPIN.Text) Then
            strValErrMsg = "AO-Resp Details:  Please Enter the PIN Code of the Accounts Officer."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "txtPIN"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If

        If txtEmail.Text = "" Then
            strValErrMsg = "AO-Resp Details:  Please Enter the Email ID of the Accounts Officer."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "txtEmail"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        ' A missing STD code or a missing phone number gives one shared message, tagged to the STD
        ' box.
        If txtAOSTD.Text = "" Or txtAOPhone.Text = "" Then
            strValErrMsg = "AO-Resp Details:  Please Enter the STD/PHone no. of the Accounts Officer."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "txtAOSTD"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        If txtPRName.Text = "" Then
            strValErrMsg = "AO-Resp Details:  Please Enter the Name of the responsible person."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "txtPRName"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        If txtPRDesignation.Text = "" Then
            strValErrMsg = "AO-Resp Details:  Please Enter the Designation of the responsible person."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "txtPRDesignation"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        If cboCategory.Text = "" Then
            strValErrMsg = "Other Details:  Please Enter the AO Category."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 1
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "cboCategory"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        ' Ministry is required only when the category text is exactly "Central Govt.". Other
        ' categories skip this check.
        If cboCategory.Text = "Central Govt." Then
            If cboMinistry.Text = "" Then
                strValErrMsg = "Other Details: For Central Govt. Please Enter Ministry/ Department name."
                sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 1
                sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "cboMinistry"
                Call WriteErrorFile(gvRowIndex, strValErrMsg)
                gvRowIndex = gvRowIndex + 1
            End If
        End If
        ' Sub ministry is required only for Central Govt. with ministry "1-Civil". Both texts must
        ' match exactly.
        If cboCategory.Text = "Central Govt." Then
            If cboMinistry.Text = "1-Civil" Then
                If cboSubMinistry.Text = "" Then
                    strValErrMsg = "Other Details: For Central Govt (Civil) Please Enter Sub Ministry name."
                    sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 1
                    sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "cboSubMinistry"
                    Call WriteErrorFile(gvRowIndex, strValErrMsg)
                    gvRowIndex = gvRowIndex + 1
                End If

            End If
        End If
        ' The responsible-person address checks come after the section 1 rows, so messages appear
        ' in check order rather than grouped by section.
        If txtPRAddress1.Text = "" Then
            strValErrMsg = "AO-Resp Details:  Please Enter the Address 1 of the responsible person."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "txtPRAddress1"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        If txtPRCity.Text = "" Then
            strValErrMsg = "AO-Resp Details:  Please Enter the City of the responsible person."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "txtPRCity"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        If cboPRState.Text = "" Then
            strValErrMsg = "AO-Resp Details:  Please Enter the State of the responsible person."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "cboPRState"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        If CboPRCountry.Text = "" Then
            strValErrMsg = "AO-Resp Details:  Please Enter the Country of the responsible person."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "CboPRCountry"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        If txtPRPin.Text = "" Or Not IsNumeric(txtPRPin.Text) Then
            strValErrMsg = "AO-Resp Details:  Please Enter the PIN Code of the responsible person"
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "txtPRPin"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If

        If txtPREmail.Text = "" Then
            strValErrMsg = "AO-Resp Details:  Please Enter the Email ID of the responsible person."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "txtPREmail"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If
        If txtPRSTD.Text = "" Or txtPRPhone.Text = "" Then
            strValErrMsg = "AO-Resp Details:  Please Enter the STD/PHone no. of the responsible person."
            sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 0
            sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "txtPRSTD"
            Call WriteErrorFile(gvRowIndex, strValErrMsg)
            gvRowIndex = gvRowIndex + 1
        End If

        ' Transaction rows are checked only for Original returns; other return types skip them.
        ' The message shows i + 1, so sheet row 0 is reported as row no.1.
        If cboReturnType.Text = "Original" Then
            For i As Integer = 0 To sprDDODetails_Sheet1.NonEmptyRowCount - 1
                If sprDDODetails_Sheet1.Cells(i, 0).Text = "" Then
                    strValErrMsg = "Transaction Detail Record:  Please Select the Form Type/Nature of Deduction at row no." & CStr(i + 1)
                    sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 2
                    sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "sprDDODetails_Sheet1"
                    Call WriteErrorFile(gvRowIndex, strValErrMsg)
                    gvRowIndex = gvRowIndex + 1
                End If
                ' Column 4 must hold exactly 10 characters, so "ABCD12345" with 9 characters is
                ' flagged.
                If sprDDODetails_Sheet1.Cells(i, 4).Text = "" Or Len(sprDDODetails_Sheet1.Cells(i, 4).Text) <> 10 Then
                    strValErrMsg = "Transaction Detail Record:  Please Mention ten digit valid TAN of DDO at row no." & CStr(i + 1)
                    sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 2
                    sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "sprDDODetails_Sheet1"
                    Call WriteErrorFile(gvRowIndex, strValErrMsg)
                    gvRowIndex = gvRowIndex + 1
                End If
                If sprDDODetails_Sheet1.Cells(i, 5).Text = "" Then
                    strValErrMsg = "Transaction Detail Record:  Please Mention Name of DDO at row no." & CStr(i + 1)
                    sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 2
                    sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "sprDDODetails_Sheet1"
                    Call WriteErrorFile(gvRowIndex, strValErrMsg)
                    gvRowIndex = gvRowIndex + 1
                End If
                ' Column 15 is checked before column 14, so within one transaction row the
                ' remitted-total message comes before the deducted-amount message.
                If sprDDODetails_Sheet1.Cells(i, 15).Text = "" Then
                    strValErrMsg = "Transaction Detail Record:  Please Mention Total TDS/TCS remitted to Government account (AG/Pr CCA) at row no." & CStr(i + 1)
                    sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 2
                    sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "sprDDODetails_Sheet1"
                    Call WriteErrorFile(gvRowIndex, strValErrMsg)
                    gvRowIndex = gvRowIndex + 1
                End If
                If sprDDODetails_Sheet1.Cells(i, 14).Text = "" Then
                    strValErrMsg = "Transaction Detail Record:  Please Mention TDS/TCS deducted Amount at row no." & CStr(i + 1)
                    sprValidation_Sheet1.Cells(gvRowIndex, 0).Tag = 2
                    sprValidation_Sheet1.Cells(gvRowIndex, 1).Tag = "sprDDODetails_Sheet1"
                    Call WriteErrorFile(gvRowIndex, strValErrMsg)
                    gvRowIndex = gvRowIndex + 1
                End If

            Next i
        End If


        ' When the sheet holds any entry after all the checks, the user is shown a message and
        ' taken to the tab at index 3.
        If sprValidation_Sheet1.NonEmptyRowCount > 0 Then
            ShowErrorMessage("Error Found.Please check error list.")
            tab24G.SelectTab(3)
        End If
    End Sub

    ''' <summary>
    ''' The button stays disabled during the three saves, which blocks repeat clicks. Validation
    ''' runs only after saving and the success message, so data is saved even when errors are then
    ''' listed.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        SaveForm24G()
        SaveForm24GDetails()
        SaveForm24GRevised()
        btnSave.Enabled = True
        MsgBox("Data Saved Successfully")
        CheckValidationError()
    End Sub

    ''' <summary>
    ''' Closes the form without saving or validating.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


End Class
