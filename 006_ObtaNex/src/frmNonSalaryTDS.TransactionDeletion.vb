' Handles the output-file, Form 27A and deletion actions of the non-salary TDS form.
' OpenSaveDialog picks the return's text file and leaves file number 2 open for output. It also
' fills the shared path fields, and btnF10 later looks in str27APath for the 27A PDF. The three
' delete handlers build SQL against a per-year transaction table named from lblFY, quoting it by
' blnIsMySql, and then reload the grids. Only transactions whose challan ID is 0 are deleted, and
' deleting a challan resets its transactions to that state.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports RestSharp
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports System.ServiceModel.Channels
Imports System.IO.Compression

Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the deductor group box at a fixed position and size and brings it in front of the other
    ''' controls, so it covers the working area of the form.
    ''' </summary>
    Private Sub ShowDeductorInfo()
        grpDeductorInfo.BringToFront()
        grpDeductorInfo.Left = 3
        grpDeductorInfo.Top = 75
        grpDeductorInfo.Width = 1010
        grpDeductorInfo.Height = 624
        grpDeductorInfo.Visible = True
    End Sub


    ''' <summary>
    ''' Returns True only after the user confirms a file name and that file is opened as file number
    ''' 2. Returns False on Cancel or on any error before the open, and the handler at L1 reports
    ''' the error.
    ''' </summary>
    Public Function OpenSaveDialog(ByVal strName As String, ByVal strFormNo As String, Optional ByVal strTAN As String = "") As Boolean
        On Error GoTo L1

        Dim strCompanyInitials As String = ""
        Dim strEachWord As Object
        Dim arrName As Object
        Dim strFileName As String = ""
        Dim myOFD1 As SaveFileDialog
        Dim strTemp As String
        Dim strNameOnly As String

        strFileName = ""
        strCompanyInitials = ""
        strTemp = ""
        strNameOnly = ""

        'Extract the Company Initials which is to be included in the FVU file name
        'Take the first letter of first words of the assessee name as Initials

        If My.Forms.frmAssesseeIndex.txtTAN.Text = "" Then
            ' With no TAN entered, the initials are the first letter of each space-separated word,
            ' e.g. "Shree Ram Traders" gives "SRT". Repeated spaces produce empty words, which add
            ' nothing.
            strCompanyInitials = ""
            arrName = Split(strName, " ")

            For Each strEachWord In arrName
                strCompanyInitials = strCompanyInitials & UCase(Microsoft.VisualBasic.Left(strEachWord, 1))
            Next
        Else
            ' With a TAN entered, the initials are characters 3 to 5 of the TAN in upper case,
            ' e.g. "ABCD12345E" gives "CD1".
            strCompanyInitials = UCase(Mid(My.Forms.frmAssesseeIndex.txtTAN.Text, 3, 3))
        End If

        ' Errors up to opening the output file still go to L1, so the function returns True only
        ' once the dialog is confirmed and the file is open.
        On Error GoTo L1
        myOFD1 = New SaveFileDialog()
        myOFD1.Filter = "Text Files (*.txt)|*.txt"
        myOFD1.FilterIndex = 1
        ' The suggested name uses at most three initials followed by the form number, e.g. "SRT"
        ' and "26Q" give "SRT26Q". The dialog filter supplies the .txt type.
        myOFD1.FileName = Microsoft.VisualBasic.Left(strCompanyInitials, 3) & strFormNo
        If myOFD1.ShowDialog() = DialogResult.Cancel Then
            OpenSaveDialog = False
            Exit Function
        End If

        strTemp = myOFD1.FileName

        ' If the dialog hands back exactly the bare suggestion with no folder, the file is placed
        ' in the root of C: with a .txt extension.
        If (Microsoft.VisualBasic.Left(strCompanyInitials, 3) & strFormNo) = strTemp Then
            strTemp = "C:\" & Microsoft.VisualBasic.Left(strCompanyInitials, 3) & strFormNo & ".txt"
        End If

        strFileName = strTemp

        'Extract file name and path
        strErrorHTMLFileName = Microsoft.VisualBasic.Left(strCompanyInitials, 3) & strFormNo & "err.html"

        ' The input path holds the full path of the chosen file, including its name.
        strInFilePath = strFileName

        strErrorDirPath = Mid(strFileName, 1, Len(strFileName) - Len(strNameOnly))
        strOutFilePath = Mid(strFileName, 1, Len(strFileName) - Len(strNameOnly))

        ' strOutDirPath drops the chosen file name with its extension. For example,
        ' "D:\Returns\SRT26Q.txt" minus "SRT26Q.txt" leaves "D:\Returns\".
        strOutDirPath = Mid(strFileName, 1, Len(strFileName) - Len(System.IO.Path.GetFileName(strFileName)))

        ' The 27A PDF folder and the challan copy folder both become the output folder. btnF10
        ' relies on str27APath being set here.
        str27APath = strOutDirPath
        strCopyChallanPath = strOutDirPath
        ' Output mode creates or empties the file. File number 2 stays open after this function
        ' returns, so the caller writes the return through it and closes it.
        FileOpen(2, strTemp, OpenMode.Output)

        'Delete the existing certificate file
        On Error Resume Next
        ' Resume Next is set first so that a missing certificate file does not turn an already
        ' opened output file into a False result.
        My.Computer.FileSystem.DeleteFile(strOutDirPath & "e-mudhra.cer")

        OpenSaveDialog = True
L0:
        Exit Function
L1:
        ' Shows the error text, sets the result to False, and Resume L0 clears the error before
        ' leaving.
        MsgBox("Error at frmNonSalaryTDS : OpenSaveDialog " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        OpenSaveDialog = False
        Resume L0
    End Function

    ''' <summary>
    ''' The PDF name is built from the TAN, the quarter text, and the first four plus the last two
    ''' characters of the financial-year label.
    ''' </summary>
    Private Sub btnF10_Click(sender As Object, e As EventArgs) Handles btnF10.Click
        'Open 27A  PDF file
        On Error GoTo L1
        Dim Source As String

        Source = "27A_" & My.Forms.frmAssesseeIndex.txtTAN.Text & "_" & "26Q_" & Me.cboQuarter.Text & "_" & Microsoft.VisualBasic.Left(Me.lblFY.Text, 4) & Microsoft.VisualBasic.Right(Me.lblFY.Text, 2) & ".pdf"

        ' Dir$ returns an empty string when nothing exists at the path. Otherwise Explorer is
        ' started on the file so its default viewer opens it.
        If Dir$(str27APath & Source, FileAttribute.Directory) <> "" Then
            Shell("explorer """ & str27APath & Source & """", AppWinStyle.MaximizedFocus)
        Else
            ' If OpenSaveDialog has not run yet, str27APath is still empty and the message shows
            ' no folder.
            MsgBox("Form 27A PDF file not present at " & str27APath & vbCrLf & "First generate the e-TDS FVU File then click this button", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information)
        End If
L0:
        Exit Sub
L1:
        MsgBox("frmNonSalaryTDS - btnF10_Click :" & vbCrLf & Err.Description, MsgBoxStyle.OkOnly)
        Resume L0
    End Sub


    ''' <summary>
    ''' Deletes selected grid rows one at a time with a separate DELETE for each. A row qualifies
    ''' only when its ID in column 0 is positive and its challan ID in column 18 is 0.
    ''' </summary>
    Private Sub DeleteTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteTransactionToolStripMenuItem.Click
        On Error GoTo L1

        Dim j As Integer
        Dim lngChallanID As Long = 0
        Dim lngTranID As Long = 0
        Dim rowIndexArray As Integer()

        If MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", vbYesNo + vbQuestion) = vbNo Then
            Exit Sub
        End If

        ' When the intersected filtered-in row list is Nothing, every non-empty row is checked by
        ' position. Otherwise only the row indexes in that array are checked.
        Dim tempFilter As HideRowFilter = CType(sprTransDetails_Sheet1.RowFilter, HideRowFilter)

        rowIndexArray = CType(tempFilter, DefaultRowFilter).GetIntersectedFilteredInRows()
        If rowIndexArray Is Nothing Then
            For j = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.IsAnyCellInRowSelected(j) = True Then
                    ' Val turns blank or non-numeric cells into 0, so those rows fail the ID test
                    ' and are skipped.
                    lngTranID = Val(sprTransDetails_Sheet1.Cells(j, 0).Value) 'ID
                    lngChallanID = Val(sprTransDetails_Sheet1.Cells(j, 18).Value) 'Challan ID
                    If lngChallanID = 0 And lngTranID > 0 Then
                        Dim strSQL1 As String = ""
                        Dim strTable1 As String
                        ' The table name carries the financial-year label. Square brackets quote
                        ' it for the OleDb database and backticks quote it for MySQL.
                        If blnIsMySql = False Then
                            strTable1 = "[TDS_NonSalaryTDSTransaction_" & Me.lblFY.Text & "]"
                        Else
                            strTable1 = "`TDS_NonSalaryTDSTransaction_" & Me.lblFY.Text & "`"
                        End If
                        strSQL1 = "Delete From " & strTable1 & " Where ID=" & lngTranID
                        ' The connection is checked before each single-row delete.
                        Call CheckDatabaseConnection()
                        RunSql(strSQL1)
                    End If
                End If
            Next
        Else
            For j = 0 To rowIndexArray.Length - 1
                If sprTransDetails_Sheet1.IsAnyCellInRowSelected(rowIndexArray(j)) = True Then
                    lngTranID = Val(sprTransDetails_Sheet1.Cells(rowIndexArray(j), 0).Value) 'ID
                    lngChallanID = Val(sprTransDetails_Sheet1.Cells(rowIndexArray(j), 18).Value) 'Challan ID
                    If lngChallanID = 0 And lngTranID > 0 Then
                        Dim strSQL1 As String = ""
                        Dim strTable1 As String
                        If blnIsMySql = False Then
                            strTable1 = "[TDS_NonSalaryTDSTransaction_" & Me.lblFY.Text & "]"
                        Else
                            strTable1 = "`TDS_NonSalaryTDSTransaction_" & Me.lblFY.Text & "`"
                        End If
                        strSQL1 = "Delete From " & strTable1 & " Where ID=" & lngTranID
                        Call CheckDatabaseConnection()
                        RunSql(strSQL1)
                    End If
                End If
            Next
        End If

        ' This message appears even when no row qualified, and the transaction grid is then
        ' reloaded.
        MsgBox("Deletion Process Completed Successfully.", vbOKOnly)
        Call LoadAllTransaction(False)
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : DeleteTransactionToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Ignores the selection and collects every qualifying ID from the non-empty or filtered-in
    ''' rows into one list. The list goes into a single DELETE … IN statement, e.g. IDs 5, 9 and 12
    ''' give "IN(5, 9, 12)".
    ''' </summary>
    Private Sub DeleteAllTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteAllTransactionToolStripMenuItem.Click
        On Error GoTo L1

        Dim j As Integer
        Dim lngChallanID As Long = 0
        Dim lngTranID As Long = 0
        Dim strTranIDs As String = ""
        Dim rowIndexArray As Integer()

        If MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", vbYesNo + vbQuestion) = vbNo Then
            Exit Sub
        End If

        Dim tempFilter As HideRowFilter = CType(sprTransDetails_Sheet1.RowFilter, HideRowFilter)

        rowIndexArray = CType(tempFilter, DefaultRowFilter).GetIntersectedFilteredInRows()
        If rowIndexArray Is Nothing Then
            For j = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                lngTranID = Val(sprTransDetails_Sheet1.Cells(j, 0).Value) 'ID
                lngChallanID = Val(sprTransDetails_Sheet1.Cells(j, 18).Value) 'Challan ID
                If lngChallanID = 0 And lngTranID > 0 Then
                    If strTranIDs = "" Then
                        ' The first ID goes in without a leading comma. The Long value is
                        ' converted to text by the assignment.
                        strTranIDs = lngTranID
                    Else
                        strTranIDs = strTranIDs & ", " & lngTranID
                    End If
                End If
            Next
        Else
            For j = 0 To rowIndexArray.Length - 1
                lngTranID = Val(sprTransDetails_Sheet1.Cells(rowIndexArray(j), 0).Value) 'ID
                lngChallanID = Val(sprTransDetails_Sheet1.Cells(rowIndexArray(j), 18).Value) 'Challan ID
                If lngChallanID = 0 And lngTranID > 0 Then
                    If strTranIDs = "" Then
                        strTranIDs = lngTranID
                    Else
                        strTranIDs = strTranIDs & ", " & lngTranID
                    End If
                End If
            Next
        End If


        ' When no row qualifies, nothing runs and no message is shown.
        If strTranIDs <> "" Then
            Dim strSQL1 As String = ""
            Dim strTable1 As String
            If blnIsMySql = False Then
                strTable1 = "[TDS_NonSalaryTDSTransaction_" & Me.lblFY.Text & "]"
            Else
                strTable1 = "`TDS_NonSalaryTDSTransaction_" & Me.lblFY.Text & "`"
            End If
            strSQL1 = "Delete From " & strTable1 & " Where ID IN(" & strTranIDs & ")"
            Call CheckDatabaseConnection()
            RunSql(strSQL1)
            MsgBox("Deletion Process Completed Successfully.", vbOKOnly)
            Call LoadAllTransaction(False)
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : DeleteAllTransactionToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Deletes the challan on the active row of the challan grid, then clears that challan from
    ''' every transaction of the current year that is tagged with it.
    ''' </summary>
    Private Sub DeleteChallanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteChallanToolStripMenuItem.Click
        On Error GoTo L1

        Dim lngChallanID As Long = 0
        Dim strTable As String
        Dim strSQL As String = ""

        ' Index 0 of the quarter list counts as no quarter chosen, the same as empty text.
        If Me.cboQuarter.Text = "" Or Me.cboQuarter.SelectedIndex = 0 Then
            MsgBox("Please select the Quarter before deleting any challan because one challan can be used in more than one quarter ", MsgBoxStyle.Information)
            Me.cboQuarter.Focus()
            Exit Sub
        End If


        If MsgBox("This will delete Challan and also Taged Challan ID for the Related Transaction to this Challan will be clear (Challan may be used in this Quarter or in other quarter. Do you want to continue?", vbYesNo + vbQuestion) = vbNo Then
            Exit Sub
        End If
        ' The challan ID comes from column 1 of the active row. A blank cell gives 0, and then the
        ' handler exits silently.
        lngChallanID = Val(Me.sprChallan_Sheet1.Cells(Me.sprChallan_Sheet1.ActiveRowIndex, 1).Value)
        If lngChallanID > 0 Then
            ' The challan table name has no year suffix or quoting, so the same name is used for
            ' both databases.
            strTable = "TDS_ComputationChallan"
            strSQL = "Delete From " & strTable & " Where ChallanID=" & lngChallanID
            Call CheckDatabaseConnection()
            RunSql(strSQL)

            If blnIsMySql = False Then
                strTable = "[TDS_NonSalaryTDSTransaction_" & Me.lblFY.Text & "]"
            Else
                strTable = "`TDS_NonSalaryTDSTransaction_" & Me.lblFY.Text & "`"
            End If

            ' Resetting the tag to 0 with status NotPrepared makes these transactions qualify
            ' again for the two transaction-delete actions. Only the table for the displayed
            ' financial year is updated.
            strSQL = "Update " & strTable & " Set TagedChallanID =0, ChallanStatus='NotPrepared'" & " Where TagedChallanID=" & lngChallanID
            Call CheckDatabaseConnection()
            RunSql(strSQL)

            MsgBox("Deletion Process Completed Successfully.", vbOKOnly)
            ' Both grids are reloaded because the challan list and the transaction tags have
            ' changed.
            Call LoadChallanDetails()
            Call LoadAllTransaction(False)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : DeleteChallanToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
