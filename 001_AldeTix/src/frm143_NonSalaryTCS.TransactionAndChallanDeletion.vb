' Serves a TCS return screen: it shows the deductor panel, lets the user pick the output text file
' and derives the shared output paths from it, opens the generated Form 27A PDF, and deletes
' transactions or challans. In this file str27APath is set only by OpenSaveDialog, and
' btnF10_Click looks for the PDF in that directory. The delete handlers read IDs from the grids
' and build SQL against a per-tax-year transaction table, quoted for MySQL or otherwise. They run
' it through Connect.RunSql after DataGateway.CheckDatabaseConnection, then reload the grids.
Imports AldeTix.TaxPro_TDS
Imports System
Imports System.IO
Imports System.IO.File
Imports System.IO.Directory
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports System.Type
Imports System.ComponentModel
Imports System.Data.DataTable
Imports System.Data.Common
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Win.GrpSort
Imports System.Drawing.Printing
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports System.Security.Cryptography
Imports OpenQA.Selenium
Imports OpenQA.Selenium.IE
Imports OpenQA.Selenium.Firefox
Imports OpenQA.Selenium.Interactions
Imports System.Runtime.InteropServices
Imports HtmlAgilityPack
Imports System.ServiceModel
Imports System.Web
Imports System.Web.Services
Imports System.Drawing.Color
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Security
Imports FarPoint.Win.Spread.Calc
Imports FarPoint.Excel
Imports OpenQA.Selenium.PhantomJS
Imports System.Text.RegularExpressions.Regex
Imports Individual = AldeTix.ChallanBalance.Individual

Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Brings the deductor panel to the front so it covers the other controls, at a fixed position
    ''' of 3,75 and a fixed size of 1010 by 624.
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
    ''' Returns True only once the chosen file is open for output as file number 2, which stays open
    ''' after return. Returns False on Cancel, or if an error reaches L1.
    ''' </summary>
    Public Function OpenSaveDialog(ByVal strName As String, ByVal strFormNo As String, Optional ByVal strTAN As String = "") As Boolean

        ' Open dialog box so user can specify name of file to be created
        On Error GoTo L1

        Dim Acronym As String = "", Word As Object
        Dim Words As Object
        Dim strTempOutPath As String = ""
        Dim strSavePath As String = ""
        Dim strFVULogFile As String = ""

        ' With no TAN, the acronym is the initials of strName, so "Alpha Beta Corp" gives "ABC".
        ' With a TAN, it is characters 3 to 5 uppercased, so "ABCD12345E" gives "CD1".
        If frmAssesseeIndex.txtTAN.Text = "" Then
            Acronym = ""
            Words = Split(strName, " ")
            ' Repeated spaces make empty words, and Left of an empty word adds nothing. An empty
            ' strName leaves the acronym empty, so the default name is just strFormNo.
            For Each Word In Words
                Acronym = Acronym & UCase(Microsoft.VisualBasic.Left(Word, 1))
            Next
        Else
            Acronym = UCase(Mid(frmAssesseeIndex.txtTAN.Text, 3, 3))
        End If

        ' From here until the file is opened, errors no longer jump to L1. A failed DeleteFile
        ' still returns True.
        On Error Resume Next
        Dim OpenSaveDialog1 As New SaveFileDialog()
        OpenSaveDialog1.Filter = "Text Files (*.txt)|*.txt"
        OpenSaveDialog1.FilterIndex = 1

        ' Only the first three acronym letters are used, so "ABCD" with form "27EQ" suggests
        ' "ABC27EQ".
        OpenSaveDialog1.FileName = Microsoft.VisualBasic.Left(Acronym, 3) & strFormNo
        If OpenSaveDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            OpenSaveDialog = False
            Exit Function
        Else
            strSavePath = OpenSaveDialog1.FileName
        End If

        ' If the dialog hands back the bare suggested name with no folder, the file goes to the
        ' root of C: with a .txt extension.
        If (Microsoft.VisualBasic.Left(Acronym, 3) & strFormNo = strSavePath) Then
            strSavePath = "C:\" & Microsoft.VisualBasic.Left(Acronym, 3) & strFormNo & ".txt"
        End If

        strTempOutPath = strSavePath
        ' Only a file name is stored here, not a path.
        strErrorHTMLFileName = Microsoft.VisualBasic.Left(Acronym, 3) & strFormNo & "err.html"
        strInFilePath = strTempOutPath
        ' strFVULogFile is still empty, so nothing is cut off and both values keep the full chosen
        ' path.
        strErrorDirPath = Mid$(strTempOutPath, 1, Len(strTempOutPath) - Len(strFVULogFile))
        strOutFilePath = Mid$(strTempOutPath, 1, Len(strTempOutPath) - Len(strFVULogFile))
        ' Cuts the chosen file's name off the end. "D:\Ret\CD127EQ.txt" gives "D:\Ret\".
        strOutDirPath = Mid$(strTempOutPath, 1, Len(strTempOutPath) - Len(System.IO.Path.GetFileName(strTempOutPath)))
        ' The Form 27A PDF and copied challans are expected in the same folder as the chosen file.
        str27APath = strOutDirPath
        strCopyChallanPath = strOutDirPath

        ' Closing number 2 first frees it if an earlier run left it open. Output mode then creates
        ' the file or empties an existing one.
        FileClose(2)
        On Error GoTo L1
        FileOpen(2, strSavePath, OpenMode.Output)

        On Error Resume Next
        ' Removes e-mudhra.cer from the output folder. With Resume Next, a missing file does not
        ' change the True result.
        My.Computer.FileSystem.DeleteFile(strOutDirPath & "e-mudhra.cer")

        OpenSaveDialog = True
L0:
        Exit Function
L1:
        OpenSaveDialog = False
        Resume L0
    End Function

    Private Sub btnF10_Click(sender As System.Object, e As System.EventArgs) Handles btnF10.Click
        On Error GoTo L1

        Dim strFileName As String

        ' The name is TAN, "_143_", the quarter text, then the first four and last two characters
        ' of lblFY, ending in ".pdf".
        strFileName = frmAssesseeIndex.txtTAN.Text & "_143_" & cboQuarter.Text & "_" & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & ".pdf"

        ' Dir returns an empty string when nothing matches, and VB treats that as equal to
        ' Nothing, so a missing PDF shows the message.
        If Dir(str27APath & strFileName, vbDirectory) = Nothing Then
            MsgBox("Form 27A PDF file not present at " & str27APath & vbCrLf & "First generate the e-TDS FVU File then click this button", vbInformation)
            Exit Sub
        End If

        ' The path is wrapped in quotes so folders with spaces reach explorer as one argument.
        ' Explorer then opens the PDF with its associated program.
        Shell("explorer """ & str27APath & strFileName & """", AppWinStyle.MaximizedFocus)

L0:
        Exit Sub
L1:
        MsgBox("frm143_NonSalaryTCS - btnF10_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    Private Sub DeleteTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteTransactionToolStripMenuItem.Click

        On Error GoTo L1
        Dim intI As Integer = 0, intRows() As Integer
        Dim lngNewChallanID As Long = 0, lngTransactionID As Long = 0

        ' Answering No leaves the table untouched.
        If MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", vbYesNo + vbQuestion) = vbNo Then
            Exit Sub
        End If

        ' GetIntersectedFilteredInRows gives Nothing when no rows are filtered in. In that case
        ' every non-empty row is scanned. A filter that is not a DefaultRowFilter makes the cast
        ' fail and jumps to L1.
        Dim rowFilter As FarPoint.Win.Spread.HideRowFilter = sprTransDetails_Sheet1.RowFilter
        intRows = CType(rowFilter, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows()
        If intRows Is Nothing Then
            For intI = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.IsAnyCellInRowSelected(intI) = True Then
                    ' Column 0 holds the transaction ID and column 19 the challan ID. Val turns
                    ' blank or non-numeric cells into 0, so such rows are skipped.
                    lngTransactionID = Val(sprTransDetails_Sheet1.Cells(intI, 0).Value)
                    lngNewChallanID = Val(sprTransDetails_Sheet1.Cells(intI, 19).Value)
                    If lngNewChallanID = 0 And lngTransactionID > 0 Then
                        Dim strSQLQuery As String = ""
                        Dim strTR27AQCTableName As String = ""

                        ' The table name carries the tax year. It is wrapped in square brackets
                        ' unless blnIsMySql is set, when backticks are used.
                        If blnIsMySql = False Then
                            strTR27AQCTableName = "[" & "TDSForm143_NonSalaryTCSTransaction" & "_" & strTaxYear & "]"
                        Else
                            strTR27AQCTableName = "`" & "TDSForm143_NonSalaryTCSTransaction" & "_" & strTaxYear & "`"
                        End If

                        ' Each selected row gets its own DELETE. If one fails, rows already
                        ' deleted stay deleted, and the grid is not reloaded.
                        strSQLQuery = "Delete From " & strTR27AQCTableName & " Where ID=" & lngTransactionID

                        DataGateway.CheckDatabaseConnection()

                        Connect.RunSql(strSQLQuery)
                    End If
                End If
            Next intI

        Else
            For intI = 0 To intRows.Length - 1
                ' intRows holds sheet row indexes, so only visible rows that are also selected are
                ' considered.
                If sprTransDetails_Sheet1.IsAnyCellInRowSelected(intRows(intI)) = True Then
                    lngTransactionID = Val(sprTransDetails_Sheet1.Cells(intRows(intI), 0).Value)
                    lngNewChallanID = Val(sprTransDetails_Sheet1.Cells(intRows(intI), 19).Value)
                    If lngNewChallanID = 0 And lngTransactionID > 0 Then
                        Dim strSQLQuery As String = ""
                        Dim strTR27AQCTableName As String = ""

                        If blnIsMySql = False Then
                            strTR27AQCTableName = "[" & "TDSForm143_NonSalaryTCSTransaction" & "_" & strTaxYear & "]"
                        Else
                            strTR27AQCTableName = "`" & "TDSForm143_NonSalaryTCSTransaction" & "_" & strTaxYear & "`"
                        End If

                        strSQLQuery = "Delete From " & strTR27AQCTableName & " Where ID=" & lngTransactionID

                        DataGateway.CheckDatabaseConnection()

                        Connect.RunSql(strSQLQuery)
                    End If
                End If
            Next intI
        End If

        ' The message appears even when no row qualified. The grid is then reloaded from the
        ' database.
        MsgBox("Deletion Process Completed Successfully.")
        LoadAllTransaction(False)
L0:
        Exit Sub

L1:
        MsgBox("Error at frm143_NonSalaryTCS : DeleteTransactionToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub DeleteAllTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteAllTransactionToolStripMenuItem.Click

        On Error GoTo L1
        Dim intI As Integer = 0, intRows() As Integer
        Dim lngNewChallanID As Long = 0, lngTransactionID As Long = 0, strTransactionID As String = ""

        If MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", vbYesNo + vbQuestion) = vbNo Then
            Exit Sub
        End If

        Dim rowFilter As FarPoint.Win.Spread.HideRowFilter = sprTransDetails_Sheet1.RowFilter
        intRows = CType(rowFilter, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows()
        If intRows Is Nothing Then
            ' Unlike the single-row handler, selection is ignored: every qualifying row is
            ' gathered.
            For intI = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                lngTransactionID = Val(sprTransDetails_Sheet1.Cells(intI, 0).Value)
                lngNewChallanID = Val(sprTransDetails_Sheet1.Cells(intI, 19).Value)
                If lngNewChallanID = 0 And lngTransactionID > 0 Then
                    If strTransactionID = "" Then
                        ' IDs build up as a comma list, so rows with IDs 5, 9 and 12 give "5, 9,
                        ' 12".
                        strTransactionID = lngTransactionID
                    Else
                        strTransactionID = strTransactionID & ", " & lngTransactionID
                    End If
                End If
            Next intI

        Else
            For intI = 0 To intRows.Length - 1
                lngTransactionID = Val(sprTransDetails_Sheet1.Cells(intRows(intI), 0).Value)
                lngNewChallanID = Val(sprTransDetails_Sheet1.Cells(intRows(intI), 19).Value)
                If lngNewChallanID = 0 And lngTransactionID > 0 Then
                    If strTransactionID = "" Then
                        strTransactionID = lngTransactionID
                    Else
                        strTransactionID = strTransactionID & ", " & lngTransactionID
                    End If
                End If
            Next
        End If

        ' When nothing qualifies, no query runs and no message or reload follows.
        If strTransactionID <> "" Then
            Dim strSQLQuery As String = ""
            Dim strTR27AQCTableName As String = ""

            If blnIsMySql = False Then
                strTR27AQCTableName = "[" & "TDSForm143_NonSalaryTCSTransaction" & "_" & strTaxYear & "]"
            Else
                strTR27AQCTableName = "`" & "TDSForm143_NonSalaryTCSTransaction" & "_" & strTaxYear & "`"
            End If

            ' One statement removes the whole list, so the database either handles it in a single
            ' call or the error goes to L1.
            strSQLQuery = "Delete From " & strTR27AQCTableName & " Where ID IN(" & strTransactionID & ")"

            DataGateway.CheckDatabaseConnection()

            Connect.RunSql(strSQLQuery)

            MsgBox("Deletion Process Completed Successfully.")
            LoadAllTransaction(False)
        End If
L0:
        Exit Sub

L1:
        MsgBox("Error at frm143_NonSalaryTCS : DeleteAllTransactionToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub DeleteChallanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteChallanToolStripMenuItem.Click

        On Error GoTo L1
        Dim lngChallanID As Long = 0

        ' A blank quarter or the first entry counts as no quarter. The quarter is only a gate here
        ' and does not appear in either query.
        If cboQuarter.Text = "" Or cboQuarter.SelectedIndex = 0 Then
            MsgBox("Please select the Quarter before deleting any challan because one challan can be used in more than one quarter ", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If

        If MsgBox("This will delete Challan and also Taged Challan ID for the Related Transaction to this Challan will be clear (Challan may be used in this Quarter or in other quarter. Do you want to continue?", vbYesNo + vbQuestion) = vbNo Then
            Exit Sub
        End If

        ' The challan ID is read from column 1 of the active row of the challan grid.
        lngChallanID = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 1).Value)

        If lngChallanID > 0 Then
            Dim strSQLQuery As String = ""
            ' This challan table has no tax-year suffix and no quoting.
            Dim strTR27AQCTableName As String = "TDS_ComputationChallan"

            ' The challan row is deleted first. If the following update fails, transactions still
            ' carry the deleted challan's ID.
            strSQLQuery = "Delete From " & strTR27AQCTableName & " Where ChallanID=" & lngChallanID

            DataGateway.CheckDatabaseConnection()

            Connect.RunSql(strSQLQuery)

            If blnIsMySql = False Then
                strTR27AQCTableName = "[" & "TDSForm143_NonSalaryTCSTransaction" & "_" & strTaxYear & "]"
            Else
                strTR27AQCTableName = "`" & "TDSForm143_NonSalaryTCSTransaction" & "_" & strTaxYear & "`"
            End If

            ' Every transaction of this tax year tagged to the challan, in any quarter, goes back
            ' to untagged with status NotPrepared.
            strSQLQuery = "Update " & strTR27AQCTableName & " Set TagedChallanID =0, ChallanStatus='NotPrepared' Where TagedChallanID=" & lngChallanID

            DataGateway.CheckDatabaseConnection()

            Connect.RunSql(strSQLQuery)

            MsgBox("Deletion Process Completed Successfully.")
            ' Both grids are reloaded because the challan list and the transactions' tags have
            ' both changed.
            LoadChallanDetails()
            LoadAllTransaction(False)
        End If
L0:
        Exit Sub

L1:
        MsgBox("Error at frm143_NonSalaryTCS : DeleteChallanToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
