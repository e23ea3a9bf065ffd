' Handles several actions of the non-resident TDS screen: placing the deductor panel, choosing the
' output text file, opening the generated Form 27A PDF, deleting transactions and challans, and
' bulk PAN verification. OpenSaveDialog stores the output folder in str27APath, which btnF10
' reads, so the file must be chosen before the PDF button finds anything. The delete actions read
' IDs from the transaction and challan grids and run SQL against the per-year table
' TDS_NonResidentTDSTransaction_<FY>. The table name is quoted with brackets or backticks
' according to blnIsMySql. A transaction counts as deletable only while its tagged challan ID is
' 0, and deleting a challan resets that ID to 0, which makes its transactions deletable again.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Windows.Forms.DialogResult
Imports System.IO
Imports System.Security.Cryptography
Imports System.Math
Imports MySql.Data.MySqlClient

Partial Public Class frmNonSalaryNonResidence
    Inherits Form

    ''' <summary>
    ''' Shows the deductor group box at a fixed position and size. BringToFront puts it above any
    ''' controls that share that area.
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
    ''' Asks for the output text file, opens it for writing as file number 2 and stores the derived
    ''' paths in form fields that later steps read. Returns True once the file is open, and False on
    ''' cancel or when opening fails.
    ''' </summary>
    Public Function OpenSaveDialog(ByVal strName As String, ByVal strFormNo As String, Optional ByVal strTAN As String = "") As Boolean
        Dim strItem As Object, gsText As String = "", strFile As String = ""
        Dim strFileNotWithPath As String = "", strText As String = ""

        ' The prefix for the default file name comes from the TAN when frmAssesseeIndex has one,
        ' otherwise from the initials of strName.
        If frmAssesseeIndex.txtTAN.Text = "" Then
            gsText = ""
            ' Takes the first letter of each space-separated word: "alpha beta gamma delta" gives
            ' "ABGD", which is later cut to "ABG".
            For Each strItem In Split(strName, " ")
                gsText = gsText & UCase(Strings.Left(strItem, 1))
            Next
        Else
            ' Uses characters 3 to 5 of the TAN, in upper case.
            gsText = UCase(Mid(frmAssesseeIndex.txtTAN.Text, 3, 3))
        End If

        ' From here errors are ignored until the handler is switched to L1 before the file is
        ' opened.
        On Error Resume Next

        Dim mySaveFileDialog As SaveFileDialog = New SaveFileDialog


        mySaveFileDialog.Filter = "Text Files (*.txt)|*.txt"
        mySaveFileDialog.FilterIndex = 1
        ' The default name is the three-character prefix plus the form number, so "ABG" and "27Q"
        ' give "ABG27Q".
        mySaveFileDialog.FileName = Strings.Left(gsText, 3) & strFormNo

        ' CANCEL comes from the imported DialogResult enumeration. A cancelled dialog returns
        ' False without touching any path field.
        If mySaveFileDialog.ShowDialog() = CANCEL Then
            OpenSaveDialog = False
            Exit Function
        Else
            strText = mySaveFileDialog.FileName
            ' If the returned name is exactly the bare default with no folder, the file goes to
            ' the root of drive C with a .txt extension.
            If strText = (Strings.Left(gsText, 3) & strFormNo) Then
                strText = "C:\" & Strings.Left(gsText, 3) & strFormNo & ".txt"
            End If
            strFile = strText
            ' The error report name uses the same prefix, for example "ABG27Qerr.html".
            strErrorHTMLFileName = Strings.Left(gsText, 3) & strFormNo & "err.html"
            strInFilePath = strFile
            ' strFileNotWithPath is still empty, so the length subtracted is 0 and both
            ' strErrorDirPath and strOutFilePath receive the full chosen file path.
            strErrorDirPath = Mid(strFile, 1, Len(strFile) - Len(strFileNotWithPath))
            strOutFilePath = Mid(strFile, 1, Len(strFile) - Len(strFileNotWithPath))
            ' InStrRev finds the last backslash, so "C:\Out\ABG27Q.txt" gives "C:\Out\" with its
            ' trailing backslash. btnF10 relies on that backslash when it appends a file name to
            ' str27APath.
            strOutDirPath = Mid(strFile, 1, InStrRev(strFile, "\"))
            str27APath = strOutDirPath
            strCopyChallanPath = strOutDirPath
            ' Only the close and open of file number 2 report errors. A failure there goes to L1,
            ' shows a message and returns False.
            On Error GoTo L1
            ' Closing number 2 first frees it in case an earlier call left it open, because
            ' FileOpen raises an error for a number that is already in use.
            FileClose(2)
            ' Output mode creates the file or empties an existing one, and the file stays open
            ' here for later writes on number 2.
            FileOpen(2, strText, OpenMode.Output)
            ' Resume Next again, so deleting the certificate file from the output folder is
            ' skipped quietly when the file is absent or locked.
            On Error Resume Next
            My.Computer.FileSystem.DeleteFile(strOutDirPath & "e-mudhra.cer")

            OpenSaveDialog = True
L0:
            Exit Function
L1:
            MsgBox("Error at frmNonSalaryNonResidence : OpenSaveDialog " & vbCrLf & Err.Description, MsgBoxStyle.Information)
            OpenSaveDialog = False
            ' Resume L0 clears the error and leaves through Exit Function with False already set
            ' as the result.
            Resume L0
        End If
    End Function

    ''' <summary>
    ''' Builds the expected Form 27A PDF name from TAN, quarter and year and looks for it in
    ''' str27APath. For example, TAN T, quarter "Q2" and FY "2023-24" give
    ''' "27A_T_27Q_Q2_202324.pdf".
    ''' </summary>
    Private Sub btnF10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF10.Click
        Dim str26Q As String
        str26Q = "27A_" & frmAssesseeIndex.txtTAN.Text & "_27Q_" & cboQuarter.Text & "_" & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & ".pdf"
        ' With the Directory attribute, Dir matches plain files as well as folders, so a non-empty
        ' result means the PDF exists.
        If Dir(str27APath & str26Q, FileAttribute.Directory) <> "" Then
            ' The path is passed to Explorer in quotes so that spaces survive, and Explorer opens
            ' the PDF with its associated program.
            Shell("explorer """ & str27APath & str26Q & """", AppWinStyle.MaximizedFocus)

        Else
            MsgBox("Form 27A PDF file not present at " & str27APath & vbCrLf & "First generate the e-TDS FVU File then click this button", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected grid rows that have no tagged challan, sending one DELETE for each
    ''' qualifying row.
    ''' </summary>
    Private Sub DeleteTransactionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteTransactionToolStripMenuItem.Click
        Dim counter As Integer, lngTagedChallanID As Long, lngID As Long
        Dim strSQL As String
        Dim strTableName As String
        If MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        Else
            lngTagedChallanID = 0
            lngID = 0

            Dim filter As HideRowFilter
            ' GetIntersectedFilteredInRows gives the indexes of the rows that pass the active row
            ' filter. When it returns Nothing, the loop below walks every non-empty row instead.
            filter = sprTransDetails_Sheet1.RowFilter

            Dim intfilterList() As Integer = filter.GetIntersectedFilteredInRows

            If intfilterList Is Nothing Then
                For counter = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(counter) Then
                        ' Column 0 holds the record ID and column 19 the tagged challan ID. Val
                        ' turns blank cells into 0, so blank rows fail the ID test and are
                        ' skipped.
                        lngID = Val(sprTransDetails_Sheet1.Cells(counter, 0).Value)
                        lngTagedChallanID = Val(sprTransDetails_Sheet1.Cells(counter, 19).Value)
                        ' Only rows not tied to a challan are deleted, so a row tagged to challan
                        ' 7 stays. A positive ID is also required.
                        If lngTagedChallanID = 0 And lngID > 0 Then
                            strSQL = ""
                            If blnIsMySql = False Then
                                ' Each financial year has its own table, so the FY label is part
                                ' of the name, quoted with brackets for SQL Server or backticks
                                ' for MySQL.
                                strTableName = "[TDS_NonResidentTDSTransaction_" & lblFY.Text & "]"
                            Else
                                strTableName = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"
                            End If
                            strSQL = "Delete From " & strTableName & " Where ID=" & lngID
                            Call CheckDatabaseConnection()
                            RunSql(strSQL)
                        End If
                    End If
                Next
            Else
                ' The rules are the same as above, but counter indexes the filter list and the
                ' grid row is intfilterList(counter).
                For counter = 0 To intfilterList.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(intfilterList(counter)) Then

                        lngID = Val(sprTransDetails_Sheet1.Cells(intfilterList(counter), 0).Value)
                        lngTagedChallanID = Val(sprTransDetails_Sheet1.Cells(intfilterList(counter), 19).Value)
                        If lngTagedChallanID = 0 And lngID > 0 Then
                            strSQL = ""
                            If blnIsMySql = False Then
                                strTableName = "[TDS_NonResidentTDSTransaction_" & lblFY.Text & "]"
                            Else
                                strTableName = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"
                            End If
                            strSQL = "Delete From " & strTableName & " Where ID=" & lngID
                            Call CheckDatabaseConnection()
                            RunSql(strSQL)
                        End If
                    End If
                Next
            End If
            ' The message appears even when no row qualified. The grid is then reloaded so deleted
            ' rows disappear.
            MsgBox("Deletion Process Completed Successfully.")

            LoadAllTransaction(False)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the menu above, this ignores selection: every visible row without a tagged challan is
    ''' collected and removed with a single IN list.
    ''' </summary>
    Private Sub DeleteAllTransactionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllTransactionToolStripMenuItem.Click
        Dim counter As Integer, lngTagedChallanID As Long, lngID As Long, strSQL As String, strDeleteIDs As String
        Dim strTableName As String

        If MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        Else
            lngTagedChallanID = 0
            lngID = 0
            strDeleteIDs = ""


            Dim filter As HideRowFilter
            filter = sprTransDetails_Sheet1.RowFilter

            Dim intfilterList() As Integer = filter.GetIntersectedFilteredInRows

            If intfilterList Is Nothing Then
                For counter = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    lngID = Val(sprTransDetails_Sheet1.Cells(counter, 0).Value)
                    lngTagedChallanID = Val(sprTransDetails_Sheet1.Cells(counter, 19).Value)
                    If lngTagedChallanID = 0 And lngID > 0 Then
                        ' IDs are joined with ", " after the first, so IDs 12, 15 and 20 give "12,
                        ' 15, 20".
                        If strDeleteIDs = "" Then
                            strDeleteIDs = lngID
                        Else
                            strDeleteIDs = strDeleteIDs & ", " & lngID
                        End If
                    End If
                Next
            Else
                For counter = 0 To intfilterList.Length - 1
                    lngID = Val(sprTransDetails_Sheet1.Cells(intfilterList(counter), 0).Value)
                    lngTagedChallanID = Val(sprTransDetails_Sheet1.Cells(intfilterList(counter), 19).Value)
                    If lngTagedChallanID = 0 And lngID > 0 Then
                        If strDeleteIDs = "" Then
                            strDeleteIDs = lngID
                        Else
                            strDeleteIDs = strDeleteIDs & ", " & lngID
                        End If
                    End If
                Next
            End If

            ' With nothing to delete, the method leaves without a message or a reload, which also
            ' keeps an empty IN() out of the SQL.
            If strDeleteIDs = "" Then
                Exit Sub
            End If
            strSQL = ""

            If blnIsMySql = False Then
                strTableName = "[TDS_NonResidentTDSTransaction_" & lblFY.Text & "]"
            Else
                strTableName = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"
            End If
            strSQL = "Delete From " & strTableName & " Where ID IN(" & strDeleteIDs & ")"
            Call CheckDatabaseConnection()
            RunSql(strSQL)
            MsgBox("Deletion Process Completed Successfully.")

            LoadAllTransaction(False)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the challan in the active grid row and unlinks every transaction in this year's
    ''' table that was tagged to it.
    ''' </summary>
    Private Sub DeleteChallanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteChallanToolStripMenuItem.Click
        Dim lngChallanID As Long, strSQL As String, strTableName As String

        ' A quarter other than the first list entry must be chosen before anything is deleted.
        If cboQuarter.Text = "" Or cboQuarter.SelectedIndex = 0 Then
            MsgBox("Please select the Quarter before deleting any challan because one challan can be used in more than one quarter ", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If

        If MsgBox("This will delete Challan and also Taged Challan ID for the Related Transaction to this Challan will be clear (Challan may be used in this Quarter or in other quarter. Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        Else
            lngChallanID = 0
            ' The challan ID is read from column 1 of the active row. A blank or zero value means
            ' nothing happens after the confirmation.
            lngChallanID = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 1).Value)
            If lngChallanID > 0 Then

                strSQL = ""
                strTableName = "TDS_ComputationChallan"
                ' The challan row is removed by ID alone, with no quarter or year filter.
                strSQL = "Delete From " & strTableName & " Where ChallanID=" & lngChallanID
                Call CheckDatabaseConnection()
                RunSql(strSQL)

                If blnIsMySql = False Then
                    strTableName = "[TDS_NonResidentTDSTransaction_" & lblFY.Text & "]"
                Else
                    strTableName = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"
                End If
                ' Setting TagedChallanID to 0 and the status to NotPrepared puts the linked
                ' transactions back among those the delete menus accept. Only the current year's
                ' table is updated.
                strSQL = "Update " & strTableName & " Set TagedChallanID =0, ChallanStatus='NotPrepared' Where TagedChallanID=" & lngChallanID
                Call CheckDatabaseConnection()
                RunSql(strSQL)
                MsgBox("Deletion Process Completed Successfully.")
                ' Both grids are reloaded so the removed challan and the cleared tags show.
                Call LoadChallanDetails()
                Call LoadAllTransaction(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Collects distinct PANs for the current assessee, quarter and return type and checks their
    ''' format with CheckPan. It sends the well-formed ones through ProcessPANNew, records the
    ''' returned valid PANs as verified in TDS_DeducteeDetails and flags invalid ones in the
    ''' transactions. Temporary files live in a folder named after the computer.
    ''' </summary>
    Private Sub VerifyPANForSelectedQuarterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerifyPANForSelectedQuarterToolStripMenuItem.Click
        Dim strMsg As String, strSql As String, strPAN As String, strOldPAN As String
        Dim fsoRead As Object, readFile As Object, strName As String, strLineIn As String, blnPANProcessed As Boolean, strTranTableName As String, strInvalidPANList As String

        Dim rsCheck As DataTable, dr As DataRow
        ' A DEMO_EXPIRED license stops here, before the cursor changes or any file or database
        ' work begins.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Sample Soft Services, Sample City. 000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        strMsg = "Followig Procedure will be perform with this option." & vbNewLine + vbNewLine & "1. Distinct PAN will be collected from your TDS Details excluding PANAPPLIED, PANINVALID and PANNOTAVBL." & vbNewLine + vbNewLine & "2. PAN which are already verified in Deductee Master will be excluded." + vbNewLine + vbNewLine & "3. On Remaning PAN auto PAN Verification from ITD will be perform provided Internet is connected and availability of the response from ITD website" & vbNewLine + vbNewLine & "4. Verified PAN will be auto added in Deductee Master of respective Form." & vbNewLine + vbNewLine & "5. Invalid PAN mark with color in TDS Details." & vbNewLine + vbNewLine & "6. In case of Revised Return PAN check will be perform for records where Updation Mode is Selected." & vbNewLine + vbNewLine & "Do you want to continue?"

        If MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            If Not Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1") Then
                Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
            End If
            If blnIsMySql = False Then
                strTranTableName = "[TDS_NonResidentTDSTransaction_" & lblFY.Text & "]"
            Else
                strTranTableName = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"
            End If
            Call CheckNonResidentTDSTable("")

            ' Original returns take every matching row; other return types take only rows whose
            ' UpdationMode is Add, PanUpdate or Update. Both exclude the placeholder PAN values,
            ' empty PANs and PANs already marked PANVerified=1 for 27Q in the deductee master.
            If cboReturnType.Text = "Original" Then
                strSql = "Select Distinct PAN,DeducteeName From " & strTranTableName & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "' " & _
                " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & _
                " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='27Q' And PANVerified=1) order by PAN "
            Else
                strSql = "Select Distinct PAN,DeducteeName From " & strTranTableName & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'" & _
                       " And UpdationMode IN ('Add','PanUpdate','Update') And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & _
                       " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='27Q' And PANVerified=1) order by PAN "
            End If

            fsoRead = CreateObject("Scripting.FileSystemObject")
            ' Old files are removed first, so a ValidPAN.txt or InValidPAN.txt left by an earlier
            ' run is not read below as this run's response.
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
                My.Computer.FileSystem.DeleteFile(foundFile)
            Next foundFile


            strInvalidPANList = ""
            strOldPAN = ""
            Call CheckDatabaseConnection()
            If blnIsMySql = False Then
                Dim cn As SqlDataReader = GetReader(strSql)

                ' PANList.txt receives one "PAN-Name" line for each well-formed PAN.
                FileOpen(3, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\PANList.txt", OpenMode.Output)
                While cn.Read
                    strPAN = Trim(IIf(IsDBNull(cn("PAN")) = True, "", cn("PAN")))
                    strName = Trim(IIf(IsDBNull(cn("DeducteeName")) = True, "", cn("DeducteeName")))
                    lblStatus.Text = "TDS : Collecting PAN Record :" & strPAN
                    ' DoEvents lets the status label repaint while the reader loop runs.
                    Application.DoEvents()
                    ' Distinct works on the pair of PAN and name, so one PAN with two spellings
                    ' comes back twice. Ordering by PAN makes such rows adjacent and only the
                    ' first is kept, so names A and B for one PAN write a single line with A.
                    If strPAN = strOldPAN Then
                        GoTo GetNext
                    End If
                    strOldPAN = strPAN
                    blnPANProcessed = False
                    ' PANs that fail CheckPan skip the online step and go straight to the invalid
                    ' list, each prefixed with ^, so a PAN XYZ adds "^XYZ".
                    If CheckPan(strPAN) = True Then
                        PrintLine(3, strPAN & "-" & strName)
                    Else
                        strInvalidPANList = strInvalidPANList & "^" & strPAN
                    End If
GetNext:
                End While
                cn.Close()
            Else
                ' This mirrors the SQL Server loop with the MySQL reader, using the same duplicate
                ' skip and the same file layout.
                Dim da As MySqlDataReader = GetReaderMysql(strSql)
                FileOpen(3, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\PANList.txt", OpenMode.Output)
                While da.Read
                    strPAN = Trim(IIf(IsDBNull(da("PAN")) = True, "", da("PAN")))
                    strName = Trim(IIf(IsDBNull(da("DeducteeName")) = True, "", da("DeducteeName")))
                    lblStatus.Text = "TDS : Collecting PAN Record :" & strPAN
                    Application.DoEvents()

                    If strPAN = strOldPAN Then
                        GoTo GetNextPAN
                    End If

                    strOldPAN = strPAN

                    blnPANProcessed = False
                    If CheckPan(strPAN) = True Then
                        PrintLine(3, strPAN & "-" & strName)
                    Else
                        strInvalidPANList = strInvalidPANList & "^" & strPAN
                    End If
GetNextPAN:
                End While
                da.Close()
            End If
            ' File 3 is closed before ProcessPANNew so every line is written to disk first.
            FileClose(3)

            Me.lblStatus.Text = "PAN File submitted : Waiting Response..."
            ' When ProcessPANNew returns False, no table is updated and only the status label
            ' reports it.
            If ProcessPANNew(False) Then
                Me.lblStatus.Text = "PAN File : Response Received"
                strPAN = ""
                ' Dir returns a name only when the response file exists, so the master update runs
                ' only when valid PANs came back.
                If Dir(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\ValidPAN.txt", FileAttribute.Directory) <> "" Then
                    rsCheck = New DataTable

                    ' Loads every 27Q deductee row of the assessee. The same query text later lets
                    ' UpdateDataSet write back the changed and added rows.
                    strSql = "Select ID,AssesseeNo, FormNo,PAN,DeducteeName,PANVerified From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='27Q' "
                    Call CheckDatabaseConnection()
                    rsCheck = GetTable(strSql)
                    readFile = fsoRead.OpenTextFile(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\ValidPAN.txt", 1, 0)
                    While (Not readFile.AtEndOfStream)

                        strLineIn = readFile.ReadLine
                        strPAN = strLineIn
                        If strPAN <> "" Then
                            ' Each response line holds the 10-character PAN at the start and the
                            ' name from position 12, so "XXXXXXXXXX-NAME" gives PAN "XXXXXXXXXX"
                            ' and name "NAME".
                            strName = Mid(strLineIn, 12)
                            ' An existing row for the PAN is updated in place; otherwise a new row
                            ' is created. In both cases the name from the response replaces the
                            ' stored one.
                            If rsCheck.Select("PAN = '" & Strings.Left(strPAN, 10) & "'").Length = 0 Then
                                dr = rsCheck.NewRow
                            Else
                                dr = rsCheck.Select("PAN = '" & Strings.Left(strPAN, 10) & "'")(0)
                            End If
                            lblStatus.Text = "Updating Master for verified PAN :" & Strings.Left(strPAN, 10)
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("PAN") = Strings.Left(strPAN, 10)
                            dr("DeducteeName") = strName
                            dr("PANVerified") = 1
                            dr("FormNo") = "27Q"
                            ' A new row is still detached, so Select finds nothing and the row is
                            ' added. An existing row is already in the table and is not added
                            ' twice.
                            If rsCheck.Select("PAN = '" & Strings.Left(strPAN, 10) & "'").Length = 0 Then
                                rsCheck.Rows.Add(dr)
                            End If
                        End If
                    End While
                    readFile.Close()
                    UpdateDataSet(strSql, rsCheck)
                End If

                If Dir(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\InValidPAN.txt", FileAttribute.Directory) <> "" Then
                    readFile = fsoRead.OpenTextFile(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\InValidPAN.txt", 1, 0)
                    While (Not readFile.AtEndOfStream)
                        ' Lines are appended as read, with no separator added, after any PANs that
                        ' failed CheckPan.
                        strInvalidPANList = strInvalidPANList & readFile.ReadLine
                        Application.DoEvents()
                    End While
                    readFile.Close()
                End If
                lblStatus.Text = ""
                If strInvalidPANList <> "" Then
                    ' UpdatePANFlag receives the combined list, and the grid is reloaded so the
                    ' flagged entries show.
                    Call UpdatePANFlag(strInvalidPANList)
                    LoadAllTransaction(False)
                End If

                If strInvalidPANList = "" Then
                    MsgBox("Congratulation All PAN Verified excluding PANAPPLIED, PANINVALID and PANNOTAVBL", MsgBoxStyle.Information)
                Else
                    MsgBox("Invalid PANs are found in your TDS Annexure" + vbNewLine + "Use the PAN Flag Filter to know Invalid PAN Entries", MsgBoxStyle.Critical)
                End If

                lblStatus.Text = "PAN Verification Completed"
            Else
                lblStatus.Text = "PAN Verification Response not Received"
            End If
        End If
        ' The cursor is reset on every path after the license check, including when the user
        ' answers No.
        Me.Cursor = Cursors.Default
    End Sub

End Class
