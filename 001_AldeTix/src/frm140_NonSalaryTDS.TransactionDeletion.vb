' Provides the non-salary TDS form's file-output setup, the Form 27A PDF launcher, transaction and
' challan deletion, and bulk PAN verification. OpenSaveDialog stores the chosen output folder in
' shared path variables such as str27APath and strCopyChallanPath, and btnF10_Click later looks
' for the PDF in str27APath. The delete handlers read transaction IDs from grid column 0 and
' tagged challan IDs from column 18. They then delete rows from the transaction table for the
' current tax year and reload the grid with LoadAllTransaction. PAN verification writes candidate
' PANs to a per-computer temp folder and calls ProcessPANNew. It then reads the ValidPAN.txt and
' InValidPAN.txt files from that folder to update the deductee master and flag invalid PANs.
Imports FarPoint.Win.Spread
Imports System.IO
Imports FarPoint.CalcEngine
Imports HtmlAgilityPack
Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Places the deductor group box at a fixed position and size, and brings it to the front so it
    ''' covers the other controls before it is shown.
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
    ''' Returns False on cancel or on any error up to the FileOpen call. On acceptance it sets the
    ''' shared path variables and leaves file number 2 open for output, returning True.
    ''' </summary>
    Function OpenSaveDialog(ByVal strName As String, ByVal strFormNo As String, Optional ByVal strTAN As String = "") As Boolean
        Dim StrFileName, strMessage As String
        StrFileName = ""
        ' Builds the default name prefix. With no TAN it is the uppercase first letter of each
        ' space-separated word, so "alpha beta gamma" gives "ABG" and empty words add nothing.
        ' Otherwise it is characters 3 to 5 of the TAN, uppercased. Only the first three
        ' characters of the prefix are used later.
        If frmAssesseeIndex.txtTAN.Text = "" Then
            StrFileName = ""
            For Each s In Split(strName, " ")
                StrFileName = StrFileName & UCase(Microsoft.VisualBasic.Left(s, 1))
            Next
        Else
            StrFileName = UCase(Microsoft.VisualBasic.Mid(frmAssesseeIndex.txtTAN.Text, 3, 3))
        End If
        strMessage = ""
        ' From here until the FileOpen call, any runtime error jumps to ErrExit, which returns
        ' False.
        On Error GoTo ErrExit
        Dim svDialog = New SaveFileDialog()
        svDialog.Filter = "Text Files (*.txt)|*.txt"
        svDialog.FilterIndex = 1
        svDialog.FileName = Microsoft.VisualBasic.Left(StrFileName, 3) & strFormNo
        If svDialog.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            OpenSaveDialog = False
        Else
            strMessage = svDialog.FileName
            ' When the dialog's result equals the bare default name, the file is placed in the
            ' root of C: with ".txt" added. For example, prefix "ABG" with form "140" becomes
            ' "C:\ABG140.txt".
            If Microsoft.VisualBasic.Left(StrFileName, 3) & strFormNo = strMessage Then
                strMessage = "C:\" & Microsoft.VisualBasic.Left(StrFileName, 3) & strFormNo & ".txt"
            End If
            Dim FilePath As String
            Dim InFileName As String = ""
            FilePath = strMessage
            ' The error report name follows the same prefix, for example "ABG140err.html".
            strErrorHTMLFileName = Microsoft.VisualBasic.Left(StrFileName, 3) & strFormNo & "err.html"
            strInFilePath = FilePath
            ' InFileName stays empty, so its length is 0 and Mid keeps the whole path. Both
            ' strErrorDirPath and strOutFilePath therefore hold the full chosen file path.
            strErrorDirPath = Microsoft.VisualBasic.Mid(FilePath, 1, Microsoft.VisualBasic.Len(FilePath) - Microsoft.VisualBasic.Len(InFileName))
            strOutFilePath = Microsoft.VisualBasic.Mid(FilePath, 1, Microsoft.VisualBasic.Len(FilePath) - Microsoft.VisualBasic.Len(InFileName))

            ' Cuts the chosen file's name off the end, so this is its folder. For example,
            ' "D:\Returns\ABC140.txt" leaves "D:\Returns\".
            strOutDirPath = Microsoft.VisualBasic.Mid(FilePath, 1, Microsoft.VisualBasic.Len(FilePath) - Microsoft.VisualBasic.Len(System.IO.Path.GetFileName(FilePath)))
            ' btnF10_Click looks for the generated Form 27A PDF in this folder.
            str27APath = strOutDirPath
            ' The challan copy goes to the folder of the chosen file.
            strCopyChallanPath = strOutDirPath
            ' Opening for output creates or truncates the file. It stays open as file number 2
            ' after this function returns.
            FileOpen(2, strMessage, OpenMode.Output)
            ' Once the file is open, errors are ignored, so a missing certificate file in the
            ' folder does not stop the function from returning True.
            On Error Resume Next
            My.Computer.FileSystem.DeleteFile(strOutDirPath & "e-mudhra.cer")
            OpenSaveDialog = True
        End If
ExitFunc:
        Exit Function
ErrExit:
        OpenSaveDialog = False
        Resume ExitFunc
    End Function
    ''' <summary>
    ''' Opens the Form 27A PDF named "&lt;TAN&gt;_140_&lt;Quarter&gt;_&lt;first four and last two
    ''' characters of lblFY&gt;.pdf" in the folder chosen by OpenSaveDialog.
    ''' </summary>
    Private Sub btnF10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF10.Click
        Dim strfinalPath As String

        strfinalPath = frmAssesseeIndex.txtTAN.Text & "_" & "140" & "_" & cboQuarter.Text & "_" & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & ".pdf"

        ' Dir returns a non-empty string only when the path exists. If str27APath was never set,
        ' the name is checked relative to the current directory.
        If Dir(str27APath & strfinalPath, vbDirectory) <> "" Then
            Shell("explorer """ & str27APath & strfinalPath & """", AppWinStyle.MaximizedFocus)
        Else
            MsgBox("Form 27A PDF file not present at " & str27APath & vbCrLf & "First generate the e-TDS FVU File then click this button", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Deletes each selected grid row whose challan column is zero and whose ID is positive,
    ''' running one DELETE per row. Val turns blank or non-numeric cells into 0, so such rows are
    ''' skipped.
    ''' </summary>
    Private Sub DeleteTransactionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteTransactionToolStripMenuItem.Click
        If (MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", vbQuestion + vbYesNo) <> vbYes) Then Exit Sub
        Dim lngChallanID, lngTransactionRowID As Long
        Dim abcd As Integer
        lngChallanID = 0 : lngTransactionRowID = 0
        ' The sheet's RowFilter must be a HideRowFilter for this cast and the following call to
        ' succeed.
        Dim rowFilter As HideRowFilter = CType(sprTransDetails_Sheet1.RowFilter, HideRowFilter)

        Dim filteredRows() As Integer = rowFilter.GetIntersectedFilteredInRows
        ' Nothing is treated as no active filter, so every row up to NonEmptyRowCount is scanned.
        ' Otherwise only the sheet row indexes that pass the filter are checked.
        If filteredRows Is Nothing Then
            For abcd = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.IsAnyCellInRowSelected(abcd) Then
                    lngTransactionRowID = Val(sprTransDetails_Sheet1.Cells(abcd, 0).Value)
                    ' Column 18 holds the tagged challan ID. A non-zero value means the
                    ' transaction is tied to a challan and is kept.
                    lngChallanID = Val(sprTransDetails_Sheet1.Cells(abcd, 18).Value)

                    If lngChallanID = 0 And lngTransactionRowID > 0 Then
                        Dim strCmd As String = ""
                        Dim TableNameTransaction As String

                        ' The table is per tax year. Its name is quoted with brackets for SQL
                        ' Server and with backticks for MySQL.
                        If (blnIsMySql = False) Then
                            TableNameTransaction = "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
                        Else
                            TableNameTransaction = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
                        End If

                        ' The ID is a Long, so only a number is placed into the SQL text.
                        strCmd = "Delete From " & TableNameTransaction & " Where ID=" & lngTransactionRowID
                        CheckDatabaseConnection()
                        RunSql(strCmd)
                    End If
                End If
            Next
        Else
            ' Process the filtered rows.
            For abcd = 0 To filteredRows.Length - 1
                ' filteredRows holds actual sheet row indexes, so the selection is tested on the
                ' visible filtered row, not on the loop counter.
                If sprTransDetails_Sheet1.IsAnyCellInRowSelected(filteredRows(abcd)) Then
                    lngTransactionRowID = Val(sprTransDetails_Sheet1.Cells(filteredRows(abcd), 0).Value)
                    lngChallanID = Val(sprTransDetails_Sheet1.Cells(filteredRows(abcd), 18).Value)

                    If lngChallanID = 0 And lngTransactionRowID > 0 Then
                        Dim strCmd As String = ""
                        Dim TableNameTransaction As String

                        If (blnIsMySql = False) Then
                            TableNameTransaction = "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
                        Else
                            TableNameTransaction = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
                        End If

                        strCmd = "Delete From " & TableNameTransaction & " Where ID=" & lngTransactionRowID
                        CheckDatabaseConnection()
                        RunSql(strCmd)
                    End If
                End If
            Next
        End If
        ' The message appears even when no row qualified. The reload then refreshes the grid from
        ' the database.
        MsgBox("Deletion Process Completed Successfully.")
        LoadAllTransaction(False)
    End Sub

    ''' <summary>
    ''' Ignores the selection and removes every qualifying row, all rows or only filtered ones, in a
    ''' single DELETE. For example, IDs 5 and 9 with no challan and ID 7 tagged to challan 3 give
    ''' "Where ID IN(5, 9)".
    ''' </summary>
    Private Sub DeleteAllTransactionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllTransactionToolStripMenuItem.Click
        If (MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", vbQuestion + vbYesNo) <> vbYes) Then Exit Sub
        Dim lngChallanID, lngTransactionRowID As Long
        Dim abcd As Integer
        lngChallanID = 0 : lngTransactionRowID = 0

        Dim rowFilter As HideRowFilter = CType(sprTransDetails_Sheet1.RowFilter, HideRowFilter)

        Dim filteredRows() As Integer = rowFilter.GetIntersectedFilteredInRows

        Dim ids As String = ""
        If filteredRows Is Nothing Then
            ' No filter is active.
            For abcd = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                lngTransactionRowID = Val(sprTransDetails_Sheet1.Cells(abcd, 0).Value)
                lngChallanID = Val(sprTransDetails_Sheet1.Cells(abcd, 18).Value)

                If lngChallanID = 0 And lngTransactionRowID > 0 Then
                    If ids = "" Then
                        ' The Long ID is converted implicitly to text to start the comma-separated
                        ' list.
                        ids = lngTransactionRowID
                    Else
                        ids = ids & ", " & lngTransactionRowID
                    End If
                End If
            Next
        Else
            ' Process the filtered rows.
            For abcd = 0 To filteredRows.Length - 1
                lngTransactionRowID = Val(sprTransDetails_Sheet1.Cells(filteredRows(abcd), 0).Value)
                lngChallanID = Val(sprTransDetails_Sheet1.Cells(filteredRows(abcd), 18).Value)

                If lngChallanID = 0 And lngTransactionRowID > 0 Then
                    If ids = "" Then
                        ids = lngTransactionRowID
                    Else
                        ids = ids & ", " & lngTransactionRowID
                    End If
                End If
            Next
        End If

        ' When no row qualifies, no SQL runs and no message is shown.
        If ids <> "" Then
            Dim strCmd As String = ""
            Dim TableNameTransaction As String

            If (blnIsMySql = False) Then
                TableNameTransaction = "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
            Else
                TableNameTransaction = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
            End If

            strCmd = "Delete From " & TableNameTransaction & " Where ID IN(" & ids & ")"
            CheckDatabaseConnection()
            RunSql(strCmd)
            MsgBox("Deletion Process Completed Successfully.")
            LoadAllTransaction(False)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the challan in the active row of the challan grid, then untags every transaction in
    ''' this year's table that referenced it. The untagging is not limited by quarter.
    ''' </summary>
    Private Sub DeleteChallanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteChallanToolStripMenuItem.Click
        ' SelectedIndex 0 counts as no quarter selected.
        If cboQuarter.Text = "" Or cboQuarter.SelectedIndex = 0 Then
            MsgBox("Please select the Quarter before deleting any challan because one challan can be used in more than one quarter ", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If
        If (MsgBox("This will delete Challan and also Taged Challan ID for the Related Transaction to this Challan will be clear (Challan may be used in this Quarter or in other quarter. Do you want to continue?", vbQuestion + vbYesNo) <> vbYes) Then Exit Sub

        Dim lngChallanID As Long = 0
        ' Column 1 of the active challan row holds the challan ID. A blank or zero ID makes the
        ' handler end silently.
        lngChallanID = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 1).Value)
        If lngChallanID > 0 Then
            Dim strCmd As String = ""
            Dim TableName As String = "TDS_ComputationChallan"
            ' The challan table is shared across years, so its name carries no tax-year suffix or
            ' quoting.
            strCmd = "Delete From " & TableName & " Where ChallanID=" & lngChallanID
            CheckDatabaseConnection()

            RunSql(strCmd)

            If (blnIsMySql = False) Then
                TableName = "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
            Else
                TableName = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
            End If

            ' Tagged transactions revert to TagedChallanID 0 and 'NotPrepared', the same state
            ' that the transaction delete handlers accept for deletion.
            strCmd = "Update " & TableName & " Set TagedChallanID =0, ChallanStatus='NotPrepared' Where TagedChallanID=" & lngChallanID
            CheckDatabaseConnection()

            RunSql(strCmd)
            MsgBox("Deletion Process Completed Successfully.")
            ' Both grids are reloaded because the challan list and the transaction tags changed.
            LoadChallanDetails()
            LoadAllTransaction(False)
        End If
    End Sub

    Private Sub VerifyPANForSelectedQuarterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerifyPANForSelectedQuarterToolStripMenuItem.Click
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Sample Softworks, Sampletown. 000-0000000, 0000000000", vbInformation)
            Exit Sub
        End If
        ' The wait cursor is set before the confirmation. ErrExit restores it when the user
        ' declines.
        Me.Cursor = Cursors.WaitCursor
        Dim strMessage As String

        Dim strSQL, strList, strPAN, strOldPAN, strDeducteeName As String
        Dim blnFound As Boolean
        Dim dr As DataRow

        strMessage = "Followig Procedure will be perform with this option." & vbCrLf & vbCrLf & _
                    "1. Distinct PAN will be collected from your TDS Details excluding PANAPPLIED, PANINVALID and PANNOTAVBL." & vbCrLf & vbCrLf & _
                    "2. PAN which are already verified in Deductee Master will be excluded." & vbCrLf & vbCrLf & _
                    "3. On Remaning PAN auto PAN Verification from ITD will be perform provided Internet is connected and availability of the response from ITD website" & vbCrLf & vbCrLf & _
                    "4. Verified PAN will be auto added in Deductee Master of respective Form." & vbCrLf & vbCrLf & _
                    "5. Invalid PAN mark with color in TDS Details." & vbCrLf & vbCrLf & _
                    "6. In case of Revised Return PAN check will be perform for records where Updation Mode is Selected." & vbCrLf & vbCrLf & _
                    "Do you want to continue?"
        If MsgBox(strMessage, vbYesNo + vbQuestion) <> vbYes Then GoTo ErrExit

        ' A temp folder named after the computer keeps each machine's PAN request and response
        ' files apart.
        If (Not System.IO.Directory.Exists(Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1")) Then
            System.IO.Directory.CreateDirectory(Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1")
        End If

        Dim TableNameTransaction As String
        If (blnIsMySql = False) Then
            TableNameTransaction = "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
        Else
            TableNameTransaction = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
        End If

        CheckTDSNonSalaryTDSTransactionTable("")
        ' Both queries skip placeholder and blank PANs and any PAN already marked verified for
        ' this assessee under FormNo '26Q'. Revised returns also require an UpdationMode of Add,
        ' PanUpdate or Update.
        If cboReturnType.Text = "Original" Then
            strSQL = "Select Distinct PAN,DeducteeName From " & TableNameTransaction & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(cboReturnType.Text, "'", "''") & "'  And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL')  And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='26Q' And PANVerified=1) order by PAN "
        Else
            strSQL = "Select Distinct PAN,DeducteeName From " & TableNameTransaction & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(cboReturnType.Text, "'", "''") & "' And UpdationMode IN ('Add','PanUpdate','Update') And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL')  And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='26Q' And PANVerified=1) order by PAN "
        End If

        Dim fs
        ' The late-bound FileSystemObject is used only to read the response files line by line.
        fs = CreateObject("Scripting.FileSystemObject")

        ' Clears the temp folder so ValidPAN.txt or InValidPAN.txt left from an earlier run is not
        ' read as this run's response.
        For Each foundfile As String In My.Computer.FileSystem.GetFiles(Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1")
            My.Computer.FileSystem.DeleteFile(foundfile)
        Next

        strList = ""
        strPAN = ""
        CheckDatabaseConnection()

        If blnIsMySql = False Then
            Dim rd As SqlClient.SqlDataReader
            rd = GetReader(strSQL)
            ' File number 3 receives one "<PAN>-<name>" line for each PAN that passes CheckPan.
            FileOpen(3, System.Windows.Forms.Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1\PANList.txt", OpenMode.Output)
            While rd.Read
                strOldPAN = Trim(IIf(IsDBNull(rd.Item("PAN")) = True, "", rd.Item("PAN")))
                strDeducteeName = Trim(IIf(IsDBNull(rd.Item("DeducteeName")) = True, "", rd.Item("DeducteeName")))
                lblStatus.Text = "TDS : Collecting PAN Record :" & strOldPAN
                ' DoEvents lets the status label repaint while rows are read.
                Application.DoEvents()
                ' Rows come ordered by PAN, and DISTINCT covers PAN and name together, so one PAN
                ' can repeat with different names. Comparing with the previous PAN keeps only its
                ' first row.
                If strOldPAN <> strPAN Then
                    strPAN = strOldPAN : blnFound = False
                    If (CheckPan(strOldPAN) = True) Then
                        PrintLine(3, strOldPAN & "-" & strDeducteeName)
                    Else
                        ' PANs that fail CheckPan are not sent. They gather in strList with a "^"
                        ' before each, so two rejected PANs P and Q give "^P^Q".
                        strList = strList & "^" & strOldPAN
                    End If
                End If
            End While
            rd.Close()
        Else
            Dim rd As MySql.Data.MySqlClient.MySqlDataReader
            rd = GetReaderMysql(strSQL)
            FileOpen(3, System.Windows.Forms.Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1\PANList.txt", OpenMode.Output)
            While rd.Read
                strOldPAN = Trim(IIf(IsDBNull(rd.Item("PAN")) = True, "", rd.Item("PAN")))
                strDeducteeName = Trim(IIf(IsDBNull(rd.Item("DeducteeName")) = True, "", rd.Item("DeducteeName")))
                lblStatus.Text = "TDS : Collecting PAN Record :" & strOldPAN
                Application.DoEvents()
                If strOldPAN <> strPAN Then
                    strPAN = strOldPAN : blnFound = False
                    If (CheckPan(strOldPAN) = True) Then
                        PrintLine(3, strOldPAN & "-" & strDeducteeName)
                    Else
                        strList = strList & "^" & strOldPAN
                    End If
                End If
            End While
            rd.Close()
        End If
        ' The request file is closed before ProcessPANNew so its contents are written out first.
        FileClose(3)
        lblStatus.Text = "PAN File submitted : Waiting Response..."
        ' Only a True result leads to reading the response files. Otherwise the locally rejected
        ' PANs are still flagged and the routine ends at ErrExit.
        If ProcessPANNew(False) = True Then
            lblStatus.Text = "PAN File : Response Received"
            strOldPAN = ""

            ' Each ValidPAN.txt line holds the 10-character PAN in positions 1 to 10 and the
            ' deductee name from position 12 onward.
            If Dir(Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1\" & "ValidPAN.txt", vbDirectory) <> "" Then
                Dim ds As New DataTable
                ' Loads this assessee's 26Q deductee rows. The same SELECT is later passed to
                ' UpdateDataSet to write the changes back.
                strSQL = "Select ID,AssesseeNo, FormNo,PAN,DeducteeName,PANVerified From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='26Q' "
                CheckDatabaseConnection()
                ds = GetTable(strSQL)

                Dim f1
                f1 = fs.OpenTextFile(Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1\" & "ValidPAN.txt", 1, 0)

                While Not (f1.AtEndOfStream)
                    Dim s As String = f1.ReadLine
                    strOldPAN = s
                    If strOldPAN <> "" Then
                        strDeducteeName = Mid(strOldPAN, 12)
                        ' An existing row for the PAN is updated in place. Otherwise a new row is
                        ' filled and added. A PAN repeated in the file finds the row added by its
                        ' first line, so it is not added twice.
                        If ds.Select("PAN = '" & Microsoft.VisualBasic.Left(strOldPAN, 10) & "'").Length = 0 Then
                            dr = ds.NewRow
                        Else
                            dr = ds.Select("PAN = '" & Microsoft.VisualBasic.Left(strOldPAN, 10) & "'")(0)
                        End If
                        lblStatus.Text = "Updating Master for verified PAN :" & Microsoft.VisualBasic.Left(strOldPAN, 10)
                        dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr.Item("PAN") = Microsoft.VisualBasic.Left(strOldPAN, 10)
                        dr.Item("DeducteeName") = strDeducteeName
                        dr.Item("PANVerified") = 1
                        dr.Item("FormNo") = "26Q"

                        If ds.Select("PAN = '" & Microsoft.VisualBasic.Left(strOldPAN, 10) & "'").Length = 0 Then
                            ds.Rows.Add(dr)
                        End If
                    End If
                End While
                f1.Close()

                ' Saves both the modified and the newly added deductee rows in one call.
                UpdateDataSet(strSQL, ds)
            End If
            If Dir(Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1\" & "InValidPAN.txt", vbDirectory) <> "" Then
                Dim f1
                f1 = fs.OpenTextFile(Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1\" & "InValidPAN.txt", 1, 0)

                While Not (f1.AtEndOfStream)
                    ' Lines from InValidPAN.txt are appended as they stand, with no "^" added,
                    ' unlike PANs rejected by CheckPan.
                    strList = strList + f1.ReadLine
                    Application.DoEvents()
                End While
                f1.Close()
            End If

            lblStatus.Text = ""

            ' Invalid PANs, whether rejected locally or reported in InValidPAN.txt, are flagged
            ' through UpdatePANFlag, and the grid is reloaded to show the flags.
            If strList <> "" Then
                UpdatePANFlag(strList)
                LoadAllTransaction(False)
            End If
            If strList = "" Then
                MsgBox("Congratulation All PAN Verified excluding PANAPPLIED, PANINVALID and PANNOTAVBL", vbInformation)
            Else
                MsgBox("Invalid PANs are found in your TDS Annexure" & vbCrLf & "Use the PAN Flag Filter to know Invalid PAN Entries", vbCritical)
            End If
        Else
            If strList <> "" Then
                UpdatePANFlag(strList)
                LoadAllTransaction(False)
            End If
            GoTo ErrExit
        End If
        lblStatus.Text = "PAN Verification Completed"
        Me.Cursor = Cursors.Default
        Exit Sub
' Reached by GoTo when the user declines and when ProcessPANNew does not return True. Both paths
' show this status and restore the cursor.
ErrExit:
        lblStatus.Text = "PAN Verification Response not Received"
        Me.Cursor = Cursors.Default
        Exit Sub
    End Sub

End Class
