' Handles the mail-register grid and settings controls of frmTDSMailManager. LoadNameList fills
' dtList and builds the name dropdown for column 2 from it. Choosing a name there copies the TAN,
' file number and assessee number from dtList into the row. Clicking a row or moving into one
' calls ShowMailDetails with blnShowTransaction raised, and ComboSelChange does nothing while that
' flag is set. The button in column 11 and the attachment label both open the row's attachment
' from the TDSMailManager subfolder of strSharedFolderPath. When the row has a TAN and a mail
' date, they first run a helper with a decrypt argument to write a renamed copy, then point the
' row at that copy.
Imports System.IO

Imports AldeTix.Connect
Imports FarPoint.Win.Spread.CellType


Imports Microsoft.VisualBasic.FileSystem
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine


Imports System.Web.UI.WebControls
Imports System.ComponentModel
Imports System.Drawing.Printing


Imports System.Windows.Forms.Application


Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Web.Mail
Imports FarPoint.Win


Imports HtmlAgilityPack

Partial Public Class frmTDSMailManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the normal background taken from frmAssesseeIndex.btnImage. The hover handlers use
    ''' that control's Image instead, so hover and leave show different pictures.
    ''' </summary>
    Private Sub btnCloseSetting_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseSetting.MouseLeave
        btnCloseSetting.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Hover uses btnImage.Image; the matching MouseLeave handler puts back
    ''' btnImage.BackgroundImage.
    ''' </summary>
    Private Sub radOutlook_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles radOutlook.MouseHover
        radOutlook.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub radPopSetting_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPopSetting.MouseHover
        radPopSetting.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub radOutlook_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles radOutlook.MouseLeave
        radOutlook.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub radPopSetting_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPopSetting.MouseLeave
        radPopSetting.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Selects the whole margin value on focus, so typing replaces it instead of adding to it.
    ''' </summary>
    Private Sub txtLeft_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.GotFocus
        txtLeft.SelectAll()
    End Sub

    ''' <summary>
    ''' Any edit to the margin raises blnMarginChange, even when the text ends up the same as
    ''' before.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.GotFocus
        txtTop.SelectAll()
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Shows the naming pattern that the open handlers follow. With the box checked a renamed
    ''' attachment is FileNo_TAN_name; without it, it is TAN_name.
    ''' </summary>
    Private Sub chkPrefixFileNo_CheckedChanged(sender As Object, e As EventArgs) Handles chkPrefixFileNo.CheckedChanged
        On Error GoTo L1
        If chkPrefixFileNo.Checked = True Then
            txtAttachmentName.Text = "FileNO_TAN_AttachmentName"
        Else
            txtAttachmentName.Text = "TAN_AttachmentName"
        End If

L0:     Exit Sub
L1:     MsgBox("Error at frmTDSMailManager - chkPrefixFileNo_CheckedChanged :" & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' blnShowTransaction stays True only while ShowMailDetails runs. Combo events fired while
    ''' details load are then skipped in ComboSelChange and do not overwrite columns 3, 14 and 16.
    ''' Column 0 holds the key passed on, and Val turns an empty cell into 0.
    ''' </summary>
    Private Sub sprMailRegister_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprMailRegister.CellClick
        blnShowTransaction = True
        ShowMailDetails(Val(sprMailRegister_Sheet1.Cells(e.Row, 0).Value), e.Row)
        blnShowTransaction = False
    End Sub

    ''' <summary>
    ''' Only the button in column 11 acts. The row supplies mail date (8), TAN (3, held in
    ''' strClientPAN), attachment name (10) and file number (14). All files are looked up in
    ''' strSharedFolderPath\TDSMailManager.
    ''' </summary>
    Private Sub sprMailRegister_ButtonClicked(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprMailRegister.ButtonClicked
        On Error GoTo L1
        If e.Column = 11 Then 'Mail
            Dim strMailDate As String = sprMailRegister_Sheet1.Cells(e.Row, 8).Text
            Dim strClientPAN As String = sprMailRegister_Sheet1.Cells(e.Row, 3).Text
            Dim strAttachmentName As String = sprMailRegister_Sheet1.Cells(e.Row, 10).Text
            Dim strFileNo As String = sprMailRegister_Sheet1.Cells(e.Row, 14).Text

            Dim strTempFile As String, strPDFFile As String, strPDFPassword As String = ""
            Dim iLoop As Integer
            Dim strNewFile As String
            Dim strModifiedFileName As String = ""

            ' The attachment name is joined straight onto the folder path. Stopping here keeps
            ' separators or "." and ".." from leading out of that folder.
            If Not IsPlainFileName(strAttachmentName) Then Exit Sub

            ' Builds the renamed target, for example file no "F1", TAN "T1" and attachment "a.pdf"
            ' give "F1_T1_a.pdf" when prefixing is on, else "T1_a.pdf". With an empty TAN it stays
            ' "".
            If strClientPAN <> "" Then
                If chkPrefixFileNo.Checked = True Then
                    If strFileNo <> "" Then
                        strModifiedFileName = strFileNo & "_" & strClientPAN & "_" & strAttachmentName
                    Else
                        strModifiedFileName = strClientPAN & "_" & strAttachmentName
                    End If
                Else
                    strModifiedFileName = strClientPAN & "_" & strAttachmentName
                End If

            End If

            ' An attachment that already starts with the file number counts as renamed and is
            ' opened as it is. If that file is missing, or the name lacks the prefix, control
            ' falls through to the general case below.
            If chkPrefixFileNo.Checked = True AndAlso strFileNo <> "" Then
                If Strings.Left(strAttachmentName, Len(strFileNo)) = strFileNo Then
                    If File.Exists(strSharedFolderPath & "\TDSMailManager\" & strAttachmentName) = True Then
                        Shell("explorer " & Chr(34) & strSharedFolderPath & "\TDSMailManager\" & strAttachmentName & Chr(34), AppWinStyle.MaximizedFocus)
                        Exit Sub
                    End If
                End If
            ElseIf Strings.Left(strAttachmentName, Len(strClientPAN)) = strClientPAN And strClientPAN <> "" Then
                Shell("explorer " & Chr(34) & strSharedFolderPath & "\TDSMailManager\" & strAttachmentName & Chr(34), AppWinStyle.MaximizedFocus)
                Exit Sub
            End If

            ' An empty attachment name does nothing. Without a TAN, or without a mail date, the
            ' stored file is opened unchanged when it exists.
            If strAttachmentName <> "" Then
                If strClientPAN = "" Then
                    If File.Exists(strSharedFolderPath & "\TDSMailManager\" & strAttachmentName) = True Then
                        Shell("explorer " & Chr(34) & strSharedFolderPath & "\TDSMailManager\" & strAttachmentName & Chr(34), AppWinStyle.MaximizedFocus)
                    End If
                Else
                    If strMailDate = "" Then
                        If File.Exists(strSharedFolderPath & "\TDSMailManager\" & strAttachmentName) = True Then
                            Shell("explorer " & Chr(34) & strSharedFolderPath & "\TDSMailManager\" & strAttachmentName & Chr(34), AppWinStyle.MaximizedFocus)
                        End If
                    Else
                        If strMailDate <> "" And strClientPAN <> "" Then
                            If File.Exists(strSharedFolderPath & "\TDSMailManager\" & strAttachmentName) = True Then

                                strTempFile = strSharedFolderPath & "\TDSMailManager\" & strAttachmentName
                                strNewFile = strSharedFolderPath & "\TDSMailManager\" & strModifiedFileName
                                ' The argument after "decrypt" is the first four TAN characters,
                                ' an underscore, and the mail date as ddMMyyyy, e.g. TAN "ABCD…"
                                ' gives "ABCD_" plus eight digits. CDate raises an error on an
                                ' unparseable date, and that error ends in the handler at L1.
                                strPDFFile = Strings.Left(strClientPAN, 4) & "_" & CDate(strMailDate).ToString("ddMMyyyy")
                                strPDFPassword = ""
                                iLoop = 1
                                ' A renamed copy that already exists is opened directly and the
                                ' helper is not run again.
                                If File.Exists(strNewFile) = True Then
                                    Shell("explorer " & Chr(34) & strNewFile & Chr(34), AppWinStyle.MaximizedFocus)
                                Else
                                    ' Runs the helper once, as soon as the source exists. The
                                    ' check is repeated at most 50000 times before giving up
                                    ' without running it.
                                    Do
                                        If File.Exists(strTempFile) = True Then
                                            ' Shell waits for the helper to finish, so the output
                                            ' file is complete before it is checked below.
                                            Shell(Application.StartupPath & "\TPPDFNew.exe " & Chr(34) & strTempFile & Chr(34) & " " & Chr(34) & strNewFile & Chr(34) & " decrypt " & Chr(34) & strPDFFile & Chr(34) & " " & "10100000" & " " & Chr(34), AppWinStyle.MinimizedFocus, True)
                                            Exit Do
                                        End If
                                        iLoop = iLoop + 1
                                        If iLoop > 50000 Then Exit Do
                                    Loop


                                    ' Polls up to 500000 times for the output and opens it in
                                    ' Explorer when it appears.
                                    iLoop = 1
                                    Do
                                        If File.Exists(strNewFile) = True Then
                                            Shell("explorer " & Chr(34) & strNewFile & Chr(34), AppWinStyle.MaximizedFocus)
                                            Exit Do
                                        End If
                                        iLoop = iLoop + 1
                                        If iLoop > 500000 Then Exit Do

                                    Loop
                                    ' Only a non-empty output is accepted. The row then names the
                                    ' renamed file, blnChange is set, and the original attachment
                                    ' is deleted through the scripting FileSystemObject. An empty
                                    ' output leaves the row and the original untouched.
                                    If File.Exists(strNewFile) Then
                                        If FileLen(strNewFile) > 0 Then


                                            sprMailRegister_Sheet1.Cells(e.Row, 10).Text = strModifiedFileName
                                            blnChange = True

                                            Dim fso As Object
                                            fso = CreateObject("Scripting.FileSystemObject")
                                            fso.DeleteFile(strTempFile)

                                        End If


                                    Else
                                        ' With no output file, the original attachment is opened
                                        ' instead.
                                        If File.Exists(strTempFile) = True Then
                                            Shell("explorer " & Chr(34) & strTempFile & Chr(34), AppWinStyle.MaximizedFocus)
                                        End If


                                    End If
                                End If


                            Else
                                ' The stored attachment is gone, so the renamed copy is opened if
                                ' an earlier run produced it.
                                If File.Exists(strSharedFolderPath & "\TDSMailManager\" & strModifiedFileName) = True Then
                                    Shell("explorer " & Chr(34) & strSharedFolderPath & "\TDSMailManager\" & strModifiedFileName & Chr(34), AppWinStyle.MaximizedFocus)
                                End If
                            End If

                        End If
                    End If
                End If

            End If

        End If
L0:     Exit Sub
L1:     MsgBox("frmTDSMailManager - sprMailRegister_ButtonClicked :" & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' NewRow is -1 when no target row exists. That case is skipped because it cannot index the
    ''' sheet.
    ''' </summary>
    Private Sub sprMailRegister_LeaveCell(sender As Object, e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles sprMailRegister.LeaveCell
        On Error GoTo L1
        If e.NewRow <> -1 Then
            blnShowTransaction = True
            ShowMailDetails(Val(sprMailRegister_Sheet1.Cells(e.NewRow, 0).Value), e.NewRow)
            blnShowTransaction = False
        End If
L0:     Exit Sub
L1:     MsgBox("frmTDSMailManager - sprMailRegister_LeaveCell :" & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' Loads every assessee with a non-empty TAN into dtList, ordered by name. Sheet column 2 then
    ''' becomes a read-only dropdown of those names.
    ''' </summary>
    Private Sub LoadNameList()
        On Error GoTo L1
        Dim strSQL As String = ""
        dtList = New DataTable
        ' blnIsMySql picks the null function for the server's SQL dialect: ISNULL when it is
        ' False, IfNULL when it is True.
        If blnIsMySql = False Then
            strSQL = "Select Assessee_Name ,AssesseeNo,File_No,TAN from TDS_AssesseeInfo Where ISNULL(TAN,'') <> '' order by Assessee_Name"
        Else
            strSQL = "Select Assessee_Name ,AssesseeNo,File_No,TAN from TDS_AssesseeInfo Where IfNULL(TAN,'') <> '' order by Assessee_Name"
        End If
        dtList = GetTable(strSQL)

        ' With Editable False a value can only come from the list, so ComboSelChange can expect
        ' every chosen name to be in dtList.
        Dim combo As New ComboBoxCellType
        combo.Editable = False
        combo.AutoSearch = AutoSearch.MultipleCharacter
        combo.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        combo.AutoCompleteSource = AutoCompleteSource.ListItems
        combo.MaxDrop = 25
        combo.ListWidth = 0

        ' The array is sized to the row count. With zero rows it is declared with upper bound -1,
        ' so it is empty and the dropdown shows no items. Null names become "".
        Dim list(dtList.Rows.Count - 1) As String
        Dim ind As Integer = 0
        For ind = 0 To dtList.Rows.Count - 1
            list(ind) = IIf(IsDBNull(dtList.Rows(ind)("Assessee_Name")) = True, "", dtList.Rows(ind)("Assessee_Name"))
        Next
        combo.Items = list

        sprMailRegister_Sheet1.Columns(2).CellType = combo
L0:     Exit Sub
L1:     MsgBox("frmTDSMailManager-cboPANList_SelectedIndexChanged : " & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' Copies TAN, file number and assessee number for the chosen name into columns 3, 14 and 16.
    ''' </summary>
    Private Sub sprMailRegister_ComboSelChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprMailRegister.ComboSelChange
        On Error GoTo L1
        If blnShowTransaction = True Then Exit Sub
        Dim str As String
        If e.Column = 2 Then
            str = sprMailRegister_Sheet1.Cells(e.Row, 2).Text
            ' Single quotes are doubled so a name such as O'Neil forms a valid DataTable.Select
            ' filter. With duplicate names the first match wins. A name missing from dtList makes
            ' (0) fail, which shows the error message.
            If str.Length > 0 Then
                sprMailRegister_Sheet1.Cells(e.Row, 3).Text = dtList.Select("Assessee_Name='" & Replace(str, "'", "''") & "'")(0)("TAN").ToString()
                sprMailRegister_Sheet1.Cells(e.Row, 14).Text = dtList.Select("Assessee_Name='" & Replace(str, "'", "''") & "'")(0)("File_No").ToString()
                sprMailRegister_Sheet1.Cells(e.Row, 16).Value = Val(dtList.Select("Assessee_Name='" & Replace(str, "'", "''") & "'")(0)("AssesseeNo").ToString())
            End If
        End If
L0:     Exit Sub
L1:      MsgBox("Error at frmTDSMailManager : sprMailRegister_ComboSelChange :" & vbNewLine & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' Reloads the whole register through LoadMailManagerRegister.
    ''' </summary>
    Private Sub btnRefreshRegister_Click(sender As Object, e As EventArgs) Handles btnRefreshRegister.Click
        On Error GoTo L1
        LoadMailManagerRegister()
L0:     Exit Sub
L1:      MsgBox("Error at frmTDSMailManager : btnRefreshRegister_Click :" & vbNewLine & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' Uses the same open-and-rename steps as the column 11 button, but on the active row. On Error
    ''' Resume Next means a failing step is skipped with no message, unlike the button handler.
    ''' </summary>
    Private Sub lblAttachmentName_Click(sender As Object, e As EventArgs) Handles lblAttachmentName.Click
        On Error Resume Next
        Dim strMailDate As String = sprMailRegister_Sheet1.Cells(sprMailRegister_Sheet1.ActiveRowIndex, 8).Text
        Dim strClientPAN As String = sprMailRegister_Sheet1.Cells(sprMailRegister_Sheet1.ActiveRowIndex, 3).Text
        Dim strAttachmentName As String = sprMailRegister_Sheet1.Cells(sprMailRegister_Sheet1.ActiveRowIndex, 10).Text
        Dim strFileNo As String = sprMailRegister_Sheet1.Cells(sprMailRegister_Sheet1.ActiveRowIndex, 14).Text

        Dim strTempFile As String, strPDFFile As String, strPDFPassword As String = ""
        Dim iLoop As Integer
        Dim strNewFile As String
        Dim strModifiedFileName As String = ""

        ' Keeps the attachment name inside the TDSMailManager folder, as in the button handler.
        If Not IsPlainFileName(strAttachmentName) Then Exit Sub

        If strClientPAN <> "" Then
            If chkPrefixFileNo.Checked = True Then
                If strFileNo <> "" Then
                    strModifiedFileName = strFileNo & "_" & strClientPAN & "_" & strAttachmentName
                Else
                    strModifiedFileName = strClientPAN & "_" & strAttachmentName
                End If
            Else
                strModifiedFileName = strClientPAN & "_" & strAttachmentName
            End If

        End If

        ' An attachment that already carries the file-number or TAN prefix is treated as renamed
        ' and opened directly.
        If chkPrefixFileNo.Checked = True AndAlso strFileNo <> "" Then
            If Strings.Left(strAttachmentName, Len(strFileNo)) = strFileNo Then
                If File.Exists(strSharedFolderPath & "\TDSMailManager\" & strAttachmentName) = True Then
                    Shell("explorer " & Chr(34) & strSharedFolderPath & "\TDSMailManager\" & strAttachmentName & Chr(34), AppWinStyle.MaximizedFocus)
                    Exit Sub
                End If
            End If
        ElseIf Strings.Left(strAttachmentName, Len(strClientPAN)) = strClientPAN And strClientPAN <> "" Then
            Shell("explorer " & Chr(34) & strSharedFolderPath & "\TDSMailManager\" & strAttachmentName & Chr(34), AppWinStyle.MaximizedFocus)
            Exit Sub
        End If

        If strAttachmentName <> "" Then
            If strClientPAN = "" Then
                If File.Exists(strSharedFolderPath & "\TDSMailManager\" & strAttachmentName) = True Then
                    Shell("explorer " & Chr(34) & strSharedFolderPath & "\TDSMailManager\" & strAttachmentName & Chr(34), AppWinStyle.MaximizedFocus)
                End If
            Else
                If strMailDate = "" Then
                    If File.Exists(strSharedFolderPath & "\TDSMailManager\" & strAttachmentName) = True Then
                        Shell("explorer " & Chr(34) & strSharedFolderPath & "\TDSMailManager\" & strAttachmentName & Chr(34), AppWinStyle.MaximizedFocus)
                    End If
                Else
                    If strMailDate <> "" And strClientPAN <> "" Then
                        If File.Exists(strSharedFolderPath & "\TDSMailManager\" & strAttachmentName) = True Then

                            strTempFile = strSharedFolderPath & "\TDSMailManager\" & strAttachmentName
                            strNewFile = strSharedFolderPath & "\TDSMailManager\" & strModifiedFileName
                            ' Builds the helper argument from the first four TAN characters and
                            ' the mail date as ddMMyyyy. With Resume Next, a bad date leaves this
                            ' value unset and the steps below still run.
                            strPDFFile = Strings.Left(strClientPAN, 4) & "_" & CDate(strMailDate).ToString("ddMMyyyy")
                            strPDFPassword = ""
                            iLoop = 1
                            If File.Exists(strNewFile) = True Then
                                Shell("explorer " & Chr(34) & strNewFile & Chr(34), AppWinStyle.MaximizedFocus)
                            Else
                                ' Runs the helper once the source is found, with Shell waiting for
                                ' it to exit before the output is polled.
                                Do
                                    If File.Exists(strTempFile) = True Then
                                        Shell(Application.StartupPath & "\TPPDFNew.exe " & Chr(34) & strTempFile & Chr(34) & " " & Chr(34) & strNewFile & Chr(34) & " decrypt " & Chr(34) & strPDFFile & Chr(34) & " " & "10100000" & " " & Chr(34), AppWinStyle.MinimizedFocus, True)
                                        Exit Do
                                    End If
                                    iLoop = iLoop + 1
                                    If iLoop > 50000 Then Exit Do
                                Loop

                                iLoop = 1
                                Do
                                    If File.Exists(strNewFile) = True Then
                                        Shell("explorer " & Chr(34) & strNewFile & Chr(34), AppWinStyle.MaximizedFocus)
                                        Exit Do
                                    End If
                                    iLoop = iLoop + 1
                                    If iLoop > 500000 Then Exit Do

                                Loop
                                ' Updates the active row and removes the original only when the
                                ' helper produced a non-empty file.
                                If File.Exists(strNewFile) Then
                                    If FileLen(strNewFile) > 0 Then


                                        sprMailRegister_Sheet1.Cells(sprMailRegister_Sheet1.ActiveRowIndex, 10).Text = strModifiedFileName
                                        blnChange = True

                                        Dim fso As Object
                                        fso = CreateObject("Scripting.FileSystemObject")
                                        fso.DeleteFile(strTempFile)

                                    End If


                                Else
                                    If File.Exists(strTempFile) = True Then
                                        Shell("explorer " & Chr(34) & strTempFile & Chr(34), AppWinStyle.MaximizedFocus)
                                    End If


                                End If
                            End If


                        Else
                            If File.Exists(strSharedFolderPath & "\TDSMailManager\" & strModifiedFileName) = True Then
                                Shell("explorer " & Chr(34) & strSharedFolderPath & "\TDSMailManager\" & strModifiedFileName & Chr(34), AppWinStyle.MaximizedFocus)
                            End If
                        End If

                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns False for a name that contains any invalid file-name character, path separators
    ''' included, and for "." and "..". For example "x\y.pdf" is rejected, while an empty string
    ''' passes because IndexOfAny returns -1.
    ''' </summary>
    Private Function IsPlainFileName(ByVal strName As String) As Boolean
        Return strName.IndexOfAny(Path.GetInvalidFileNameChars()) < 0 AndAlso strName <> "." AndAlso strName <> ".."
    End Function

    ''' <summary>
    ''' Opens the online user guide through Explorer. Resume Next hides any failure to launch it.
    ''' </summary>
    Private Sub btnUserGuide_Click(sender As Object, e As EventArgs) Handles btnUserGuide.Click
        On Error Resume Next
        Shell("explorer https://vendor.example/Temp/TDS%20Mail%20Manager.pdf", AppWinStyle.MaximizedFocus)
    End Sub

End Class
