' Lays out the deductor panel, chooses and opens the output text file for a return, opens a
' generated Form 27A PDF, and deletes transactions or challans. OpenSaveDialog fills shared path
' fields such as str27APath and strOutDirPath, and btnF10_Click later reads str27APath to find the
' PDF, so the dialog has to be confirmed first. The delete handlers build SQL against a table
' named per financial year from lblFY, quoted with brackets unless blnIsMySql is set, in which
' case backticks are used. They call CheckDatabaseConnection before each RunSql and then reload
' the grids.
Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread.Model
Imports System.Data.SqlClient
Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports FarPoint.Excel


Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Docks the deductor group at a fixed position and size over the form and makes it visible.
    ''' </summary>
    Private Sub ShowDeductorInfo()
        grpDeductorInfo.BringToFront()
        grpDeductorInfo.Left = 3
        grpDeductorInfo.Top = 75
        grpDeductorInfo.Width = 1010
        grpDeductorInfo.Height = 624
        grpDeductorInfo.Visible = True
    End Sub

    Public Function OpenSaveDialog(strName As String, strFormNo As String, Optional strTAN As String = "") As Boolean
        'Opening a file based upon user choice
        On Error GoTo L1
        Dim strDeductorAbb, strFilepath, strDestPath As String
        Dim SArray, Item As Object
        ' Without a TAN, the abbreviation is the upper-cased first letter of each space-separated
        ' word, so "Acme Steel Traders" gives "AST". With a TAN, it is characters 3 to 5, so
        ' "ABCDE..." gives "CDE".
        If frmAssesseeIndex.txtTAN.Text = "" Then
            strDeductorAbb = ""
            SArray = Split(strName, " ")
            For Each Item In SArray
                strDeductorAbb = strDeductorAbb & UCase(Strings.Left(Item, 1))
            Next
        Else
            strDeductorAbb = UCase(Mid(frmAssesseeIndex.txtTAN.Text, 3, 3))
        End If
        ' Errors up to opening the output file still go to L1, so the function returns True only
        ' once the dialog is confirmed and the file is open.
        On Error GoTo L1
        Dim sf As New SaveFileDialog
        sf.Filter = "Text Files (*.txt)|*.txt"
        sf.FilterIndex = 1
        ' The suggested name is up to three abbreviation letters plus the form number, for example
        ' "AST" and "27EQ" give "AST27EQ".
        sf.FileName = Strings.Left(strDeductorAbb, 3) & strFormNo
        If sf.ShowDialog() = DialogResult.Cancel Then
            Return False
        Else
            strFilepath = sf.FileName
        End If
        ' If the dialog returns only the bare suggested name with no folder, the file goes to the
        ' root of C: with a .txt extension.
        If Strings.Left(strDeductorAbb, 3) & strFormNo = strFilepath Then
            strFilepath = "C:\" & Strings.Left(strDeductorAbb, 3) & strFormNo & ".txt"
        End If
        Dim strOppFilepath As String
        strOppFilepath = strFilepath

        strErrorHTMLFileName = Strings.Left(strDeductorAbb, 3) & strFormNo & "err.html"
        strInFilePath = strOppFilepath
        ' strDestPath is never assigned, so its length is 0 and both this field and strOutFilePath
        ' receive the whole chosen path.
        strErrorDirPath = Mid(strOppFilepath, 1, Len(strOppFilepath) - Len(strDestPath))
        strOutFilePath = Mid(strOppFilepath, 1, Len(strOppFilepath) - Len(strDestPath))
        ' This strips the chosen file name with its extension. For example,
        ' "D:\Returns\ABC27EQ.txt" minus "ABC27EQ.txt" gives "D:\Returns\".
        strOutDirPath = Mid(strOppFilepath, 1, Len(strOppFilepath) - Len(Path.GetFileName(strOppFilepath)))
        str27APath = strOutDirPath
        strCopyChallanPath = strOutDirPath
        ' Output mode creates the file or empties an existing one, and the file is left open under
        ' file number 2 when the function returns.
        FileOpen(2, strFilepath, OpenMode.Output)
        ' From here on errors are ignored, so a missing certificate file does not turn a
        ' successful open into a False result.
        On Error Resume Next
        My.Computer.FileSystem.DeleteFile(strOutDirPath & "e-mudhra.cer")
        OpenSaveDialog = True
L0:
        Exit Function
L1:
        MsgBox("frmNonSalaryTCS - OpenSaveDialog :" & vbCrLf & Err.Description)
        OpenSaveDialog = False
        ' After the error message, Resume L0 leaves the function with the False set just above.
        Resume L0
    End Function

    Private Sub btnF10_Click(sender As System.Object, e As System.EventArgs) Handles btnF10.Click
        'Form 27A View PDF
        On Error GoTo L1
        Dim Str27APDFName As String
        ' The name joins the TAN, the quarter and a year code made from the first four and last
        ' two characters of lblFY.
        Str27APDFName = "27A_" & frmAssesseeIndex.txtTAN.Text & "_27EQ_" & Me.cboQuarter.Text & "_" & Strings.Left(Me.lblFY.Text, 4) & Strings.Right(Me.lblFY.Text, 2) & ".pdf"
        ' Dir returns an empty string when nothing matches, and passing the PDF path to explorer
        ' opens it with its associated program.
        If Dir(str27APath & Str27APDFName, FileAttribute.Directory) <> "" Then
            Shell("explorer """ & str27APath & Str27APDFName & """", vbMaximizedFocus)
        Else
            MsgBox("Form 27A PDF file not present at " & str27APath & vbCrLf & "First generate the e-TDS FVU File then click this button", MsgBoxStyle.Information)
        End If
L0:
        Exit Sub
L1:
        MsgBox("frmNonSalaryTCS - btnF10_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    Private Sub DeleteTransactionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteTransactionToolStripMenuItem.Click
        On Error GoTo L1
        If MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", vbQuestion + vbYesNo) <> vbYes Then
            Exit Sub
        End If
        Dim n As Integer
        Dim ChallanID, GridRecordID As Long
        Dim sql As String
        ChallanID = 0
        GridRecordID = 0
        Dim objHide As HideRowFilter
        Dim Rows() As Integer
        objHide = Me.sprTransDetails_Sheet1.RowFilter
        ' This returns Nothing when no filter is active, and then every non-empty row is scanned.
        ' Otherwise only the rows left visible by the filter are checked, using their sheet
        ' indices.
        Rows = CType(objHide, DefaultRowFilter).GetIntersectedFilteredInRows()
        If Rows Is Nothing Then
            For n = 0 To Me.sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If Me.sprTransDetails_Sheet1.IsAnyCellInRowSelected(n) Then
                    GridRecordID = Val(Me.sprTransDetails_Sheet1.Cells(n, 0).Value)
                    ChallanID = Val(Me.sprTransDetails_Sheet1.Cells(n, 19).Value)
                    ' Column 0 holds the record ID and column 19 the tagged challan. Val turns a
                    ' blank cell into 0, so a blank challan counts as untagged. Each selected,
                    ' untagged row is deleted with its own statement.
                    If ChallanID = 0 And GridRecordID > 0 Then
                        sql = ""
                        Dim TableName As String
                        If blnIsMySql = False Then
                            TableName = "[TDS_NonSalaryTCSTransaction_" & Me.lblFY.Text & "]"
                        Else
                            TableName = "`TDS_NonSalaryTCSTransaction_" & Me.lblFY.Text & "`"
                        End If
                        sql = "Delete From " & TableName & " Where ID=" & GridRecordID
                        CheckDatabaseConnection()
                        RunSql(sql)
                    End If
                End If
            Next
        Else
            For n = 0 To Rows.Length - 1
                ' Rows(n) is a sheet row index, so the selection test and the cell reads use it
                ' rather than n.
                If Me.sprTransDetails_Sheet1.IsAnyCellInRowSelected(Rows(n)) Then
                    GridRecordID = Val(Me.sprTransDetails_Sheet1.Cells(Rows(n), 0).Value)
                    ChallanID = Val(Me.sprTransDetails_Sheet1.Cells(Rows(n), 19).Value)
                    If ChallanID = 0 And GridRecordID > 0 Then
                        sql = ""
                        Dim TableName As String
                        If blnIsMySql = False Then
                            TableName = "[TDS_NonSalaryTCSTransaction_" & Me.lblFY.Text & "]"
                        Else
                            TableName = "`TDS_NonSalaryTCSTransaction_" & Me.lblFY.Text & "`"
                        End If
                        sql = "Delete From " & TableName & " Where ID=" & GridRecordID
                        CheckDatabaseConnection()
                        RunSql(sql)
                    End If
                End If
            Next
        End If
        ' The message appears even when no row qualified. The reload then refreshes the grid from
        ' the database.
        MsgBox("Deletion Process Completed Successfully.", vbOKOnly)
        LoadAllTransaction(False)
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS : DeleteTransactionToolStripMenuItem_Click " & vbCrLf & Err.Description, vbInformation + vbOKOnly)
        Resume L0
    End Sub

    ''' <summary>
    ''' Unlike the single delete, this ignores the selection and takes every untagged row that is
    ''' visible under the current filter.
    ''' </summary>
    Private Sub DeleteAllTransactionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteAllTransactionToolStripMenuItem.Click
        On Error GoTo L1
        If MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", vbQuestion + vbYesNo) <> vbYes Then
            Exit Sub
        End If
        Dim n As Integer
        Dim ChallanID, GridRecordID As Long
        Dim sql, strTransID As String
        ChallanID = 0
        GridRecordID = 0
        strTransID = ""
        Dim objHide As HideRowFilter
        Dim Rows() As Integer
        objHide = Me.sprTransDetails_Sheet1.RowFilter
        Rows = CType(objHide, DefaultRowFilter).GetIntersectedFilteredInRows()
        If Rows Is Nothing Then
            For n = 0 To Me.sprTransDetails_Sheet1.NonEmptyRowCount - 1
                GridRecordID = Val(Me.sprTransDetails_Sheet1.Cells(n, 0).Value)
                ChallanID = Val(Me.sprTransDetails_Sheet1.Cells(n, 19).Value)
                If ChallanID = 0 And GridRecordID > 0 Then
                    If strTransID = "" Then
                        ' The Long is converted to text implicitly. IDs 12, 15 and 20 build "12,
                        ' 15, 20", which becomes one statement ending in "IN(12, 15, 20)".
                        strTransID = GridRecordID
                    Else
                        strTransID = strTransID & ", " & GridRecordID
                    End If
                End If
            Next
        Else
            For n = 0 To Rows.Length - 1
                GridRecordID = Val(Me.sprTransDetails_Sheet1.Cells(Rows(n), 0).Value)
                ChallanID = Val(Me.sprTransDetails_Sheet1.Cells(Rows(n), 19).Value)
                If ChallanID = 0 And GridRecordID > 0 Then
                    If strTransID = "" Then
                        strTransID = GridRecordID
                    Else
                        strTransID = strTransID & ", " & GridRecordID
                    End If
                End If
            Next
        End If
        ' When no row qualifies, no SQL runs, no message appears and the grid is not reloaded.
        If strTransID <> "" Then
            sql = ""
            Dim TableName As String
            If blnIsMySql = False Then
                TableName = "[TDS_NonSalaryTCSTransaction_" & Me.lblFY.Text & "]"
            Else
                TableName = "`TDS_NonSalaryTCSTransaction_" & Me.lblFY.Text & "`"
            End If
            sql = "Delete From " & TableName & " Where ID IN(" & strTransID & ")"
            CheckDatabaseConnection()
            RunSql(sql)
            MsgBox("Deletion Process Completed Successfully.", vbOKOnly)
            LoadAllTransaction(False)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS : DeleteAllTransactionToolStripMenuItem_Click " & vbCrLf & Err.Description, vbInformation + vbOKOnly)
        Resume L0
    End Sub

    Private Sub DeleteChallanToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteChallanToolStripMenuItem.Click
        On Error GoTo L1
        ' Index 0 of the quarter list is treated the same as an empty quarter, so a real quarter
        ' must be chosen.
        If Me.cboQuarter.Text = "" Or Me.cboQuarter.SelectedIndex = 0 Then
            MsgBox("Please select the Quarter before deleting any challan because one challan can be used in more than one quarter ", vbInformation)
            Me.cboQuarter.Focus()
            Exit Sub
        End If
        If MsgBox("This will delete Challan and also Taged Challan ID for the Related Transaction to this Challan will be clear (Challan may be used in this Quarter or in other quarter. Do you want to continue?", vbQuestion + vbYesNo) <> vbYes Then
            Exit Sub
        End If
        Dim ChallanID As Long
        Dim sql, TableName As String
        ChallanID = 0
        ' The challan ID is read from column 1 of the challan grid's active row. A blank or
        ' non-numeric cell gives 0, and then nothing is deleted.
        ChallanID = Val(Me.sprChallan_Sheet1.Cells(Me.sprChallan_Sheet1.ActiveRowIndex, 1).Value)
        If ChallanID > 0 Then
            sql = ""
            TableName = "TDS_ComputationChallan"
            ' The challan table is a single table shared across years and is named without
            ' quoting, unlike the per-year transaction table.
            sql = "Delete From " & TableName & " Where ChallanID=" & ChallanID
            CheckDatabaseConnection()
            RunSql(sql)
            If blnIsMySql = False Then
                TableName = "[TDS_NonSalaryTCSTransaction_" & Me.lblFY.Text & "]"
            Else
                TableName = "`TDS_NonSalaryTCSTransaction_" & Me.lblFY.Text & "`"
            End If
            ' Every transaction in this year's table that is tagged to the challan is reset to
            ' untagged and 'NotPrepared', whatever its quarter.
            sql = "Update " & TableName & " Set TagedChallanID =0, ChallanStatus='NotPrepared' Where TagedChallanID=" & ChallanID
            CheckDatabaseConnection()
            RunSql(sql)
            MsgBox("Deletion Process Completed Successfully.", vbOKOnly)
            ' Both grids are reloaded because the challan list and the transaction tags have both
            ' changed.
            LoadChallanDetails()
            LoadAllTransaction(False)
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS : DeleteChallanToolStripMenuItem_Click " & vbCrLf & Err.Description, vbInformation + vbOKOnly)
        Resume L0
    End Sub

End Class
