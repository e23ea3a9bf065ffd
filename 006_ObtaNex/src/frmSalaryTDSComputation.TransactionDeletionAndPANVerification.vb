' Context-menu handlers for a salary TDS transaction grid, covering three tasks: deleting
' transactions whose column 18 value is zero, clearing the tagged challan on selected rows, and
' verifying PANs. Each handler walks the spread sheet sprTransDetails_Sheet1, either across every
' non-empty row or across only the rows the active row filter leaves visible. It builds SQL
' against a per-year table whose name ends in lblFY's text, quoted with brackets or backticks
' depending on blnIsMySql, and then reloads the grid through LoadAllTransaction(False). PAN
' verification writes PANList.txt into a per-machine temp folder, calls ProcessPANNew, and then
' reads ValidPAN.txt and InValidPAN.txt back to update the deductee master and the transaction
' flags.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Security
Imports System.Security.Principal

Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes each selected row whose ID in column 0 is positive and whose column 18 value is
    ''' zero, issuing one DELETE per qualifying row.
    ''' </summary>
    Private Sub DeleteTransactionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteTransactionToolStripMenuItem.Click
        On Error GoTo EventErrHand
        ' Answering No skips all work and reaches EventExit without any message.
        If MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim iRowNo As Integer
            Dim lngTDS, lngID As Long
            lngTDS = 0 : lngID = 0
            ' The row filter is cast to HideRowFilter and then to DefaultRowFilter to get the
            ' indices of rows that pass the filter; the code treats Nothing as "no filter active"
            ' and then scans every row instead.
            Dim iNonFilteredView As HideRowFilter = DirectCast(sprTransDetails_Sheet1.RowFilter, HideRowFilter)
            Dim arrIntersectedFilteredInRows As Integer() = DirectCast(iNonFilteredView, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows

            If arrIntersectedFilteredInRows Is Nothing Then
                ' NonEmptyRowCount bounds the scan, so rows after the last non-empty row are never
                ' examined.
                For iRowNo = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(iRowNo) = True Then

                        ' Val returns 0 for blank or non-numeric text, so such rows fail the ID >
                        ' 0 test and are skipped; text "45" gives 45.
                        lngID = Val(sprTransDetails_Sheet1.Cells(iRowNo, 0).Value)
                        lngTDS = Val(sprTransDetails_Sheet1.Cells(iRowNo, 18).Value)

                        ' For example, ID 45 with 0 in column 18 is deleted, while ID 45 with 1500
                        ' in column 18 is kept.
                        If lngTDS = 0 And lngID > 0 Then
                            Dim strsql As String = ""
                            Dim stTable As String
                            If blnIsMySql = False Then
                                ' The table is chosen per year by appending lblFY's text to the
                                ' base name: brackets quote it for SQL Server, backticks for
                                ' MySQL.
                                stTable = "[TDS_SalaryTDSTransaction_" & Me.lblFY.Text & "]"
                            Else
                                stTable = "`TDS_SalaryTDSTransaction_" & Me.lblFY.Text & "`"
                            End If
                            ' lngID is a Long, so only digits reach the WHERE clause.
                            strsql = "Delete From " & stTable & " Where ID=" & lngID
                            CheckDatabaseConnection()
                            Call RunSql(strsql)

                        End If
                    End If
                Next iRowNo
            Else
                ' In this branch iRowNo indexes the filter array, and the actual sheet row is
                ' arrIntersectedFilteredInRows(iRowNo).
                For iRowNo = 0 To arrIntersectedFilteredInRows.Length - 1

                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(arrIntersectedFilteredInRows(iRowNo)) = True Then

                        lngID = Val(sprTransDetails_Sheet1.Cells(arrIntersectedFilteredInRows(iRowNo), 0).Value)
                        lngTDS = Val(sprTransDetails_Sheet1.Cells(arrIntersectedFilteredInRows(iRowNo), 18).Value)

                        If lngTDS = 0 And lngID > 0 Then
                            Dim strsql As String
                            Dim stTable As String
                            If blnIsMySql = False Then
                                stTable = "[TDS_SalaryTDSTransaction_" & Me.lblFY.Text & "]"
                            Else
                                stTable = "`TDS_SalaryTDSTransaction_" & Me.lblFY.Text & "`"
                            End If
                            strsql = "Delete From " & stTable & " Where ID=" & lngID
                            Call RunSql(strsql)
                        End If
                    End If
                Next iRowNo
            End If
            ' Shown even when no row qualified and nothing was deleted.
            MsgBox("Deletion Process Completed Successfully.")
            ' Reloads the grid so deleted rows disappear from the sheet.
            Call LoadAllTransaction(False)
        End If
EventExit:
        Exit Sub
EventErrHand:
        ' Resume EventExit clears the error state and leaves through the common exit.
        MsgBox("Error at frmSalaryTDSComputation : DeleteTransactionToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EventExit
    End Sub

    ''' <summary>
    ''' Applies the same ID &gt; 0 and zero column 18 rules as the single-row delete, but ignores
    ''' selection: it gathers every qualifying row's ID and removes them all in one DELETE.
    ''' </summary>
    Private Sub DeleteAllTransactionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteAllTransactionToolStripMenuItem.Click
        On Error GoTo EventErrHand
        If MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim iRowNo As Integer
            Dim lngTDS, lngID As Long
            lngTDS = 0 : lngID = 0
            ' Comma-separated list of IDs for the IN clause.
            Dim griIDs As String = ""
            Dim iNonFilteredView As HideRowFilter = DirectCast(sprTransDetails_Sheet1.RowFilter, HideRowFilter)
            Dim arrIntersectedFilteredInRows As Integer() = DirectCast(iNonFilteredView, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows

            If arrIntersectedFilteredInRows Is Nothing Then
                For iRowNo = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

                    lngID = Val(sprTransDetails_Sheet1.Cells(iRowNo, 0).Value)
                    lngTDS = Val(sprTransDetails_Sheet1.Cells(iRowNo, 18).Value)

                    If lngTDS = 0 And lngID > 0 Then
                        If griIDs = "" Then
                            ' The first ID is assigned by implicit Long-to-String conversion, and
                            ' later IDs are prefixed with ", "; IDs 7, 9 and 12 give "7, 9, 12".
                            griIDs = lngID
                        Else
                            griIDs = griIDs & ", " & lngID
                        End If
                    End If
                Next iRowNo
            Else
                For iRowNo = 0 To arrIntersectedFilteredInRows.Length - 1

                    lngID = Val(sprTransDetails_Sheet1.Cells(arrIntersectedFilteredInRows(iRowNo), 0).Value)
                    lngTDS = Val(sprTransDetails_Sheet1.Cells(arrIntersectedFilteredInRows(iRowNo), 18).Value)

                    If lngTDS = 0 And lngID > 0 Then
                        If griIDs = "" Then
                            griIDs = lngID
                        Else
                            griIDs = griIDs & ", " & lngID
                        End If
                    End If
                Next iRowNo
            End If

            ' When no row qualifies, no SQL runs, no message appears and the grid is not reloaded.
            If griIDs <> "" Then
                Dim strsql As String = ""
                Dim stTable As String

                If blnIsMySql = False Then
                    stTable = "[TDS_SalaryTDSTransaction_" & Me.lblFY.Text & "]"
                Else
                    stTable = "`TDS_SalaryTDSTransaction_" & Me.lblFY.Text & "`"
                End If
                ' With the list above, the statement ends in "Where ID IN(7, 9, 12)".
                strsql = "Delete From " & stTable & " Where ID IN(" & griIDs & ")"
                CheckDatabaseConnection()
                Call RunSql(strsql)
                MsgBox("Deletion Process Completed Successfully.")
                Call LoadAllTransaction(False)
            End If

        End If
EventExit:
        Exit Sub
EventErrHand:
        MsgBox("Error at frmSalaryTDSComputation : DeleteAllTransactionToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EventExit
    End Sub

    ''' <summary>
    ''' Sets TagedChallanID to 0 for the selected rows in a single UPDATE, which is how this handler
    ''' detaches them from their challan.
    ''' </summary>
    Private Sub ClearChallanStatusForSelectedTransactionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClearChallanStatusForSelectedTransactionToolStripMenuItem.Click
        On Error GoTo EventErrHand
        ' Both the quarter and the return type must be chosen; Or evaluates both tests, and
        ' SelectedIndex -1 means no choice.
        If Me.cboQuarter.SelectedIndex = -1 Or Me.cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim iRowNo As Integer
        Dim strIDs As String
        Dim iNonFilteredView As HideRowFilter = DirectCast(sprTransDetails_Sheet1.RowFilter, HideRowFilter)
        Dim arrIntersectedFilteredInRows As Integer() = DirectCast(iNonFilteredView, FarPoint.Win.Spread.DefaultRowFilter).GetIntersectedFilteredInRows

        ' Answering No ends the handler with no update and no reload.
        If MsgBox("Do you want to Clear the Challan Status for the Selected Records. This may create the Balance amount in the Challan to which it relates.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            If cboReturnType.Text = "Revised" Then
                MsgBox("In case of Revised Return Challan status will be change only for the Newly Added Records only", MsgBoxStyle.Information)
            End If

            Dim strSQL As String
            Dim strChallanID As String = ""
            Dim strIDsNew As String = ""

            ' With no block and no cell selection, nothing is updated, the grid is not reloaded
            ' and no message appears.
            If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
                If arrIntersectedFilteredInRows Is Nothing Then
                    For iRowNo = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(iRowNo) = True Then

                            ' For a Revised return, only rows whose column 1 text is "Add" are
                            ' collected; for any other return type, every selected row is
                            ' collected.
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(iRowNo, 1).Text = "Add" Then
                                    If strIDsNew = "" Then
                                        ' Val followed by CLng reduces the cell text to a
                                        ' whole-number string, so "15" adds "15" to the list.
                                        strIDsNew = CStr(CLng(Val(sprTransDetails_Sheet1.Cells(iRowNo, 0).Text)))
                                    Else
                                        strIDsNew = strIDsNew & ", " & CStr(CLng(Val(sprTransDetails_Sheet1.Cells(iRowNo, 0).Text)))
                                    End If
                                End If
                            Else
                                If strIDsNew = "" Then
                                    strIDsNew = CStr(CLng(Val(sprTransDetails_Sheet1.Cells(iRowNo, 0).Text)))
                                Else
                                    strIDsNew = strIDsNew & ", " & CStr(CLng(Val(sprTransDetails_Sheet1.Cells(iRowNo, 0).Text)))
                                End If
                            End If
                        End If
                    Next iRowNo
                Else
                    ' Same collection rules as above, applied only to the visible rows listed by
                    ' the filter.
                    For iRowNo = 0 To arrIntersectedFilteredInRows.Length - 1

                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(arrIntersectedFilteredInRows(iRowNo)) = True Then

                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(arrIntersectedFilteredInRows(iRowNo), 1).Text = "Add" Then
                                    If strIDsNew = "" Then
                                        strIDsNew = CStr(CLng(Val(sprTransDetails_Sheet1.Cells(arrIntersectedFilteredInRows(iRowNo), 0).Text)))
                                    Else
                                        strIDsNew = strIDsNew & ", " & CStr(CLng(Val(sprTransDetails_Sheet1.Cells(arrIntersectedFilteredInRows(iRowNo), 0).Text)))
                                    End If
                                End If
                            Else
                                If strIDsNew = "" Then
                                    strIDsNew = CStr(CLng(Val(sprTransDetails_Sheet1.Cells(arrIntersectedFilteredInRows(iRowNo), 0).Text)))
                                Else
                                    strIDsNew = strIDsNew & ", " & CStr(CLng(Val(sprTransDetails_Sheet1.Cells(arrIntersectedFilteredInRows(iRowNo), 0).Text)))
                                End If
                            End If
                        End If
                    Next iRowNo
                End If

                ' The UPDATE runs only when at least one ID was collected; both dialects use the
                ' same statement apart from the table quoting.
                If strIDsNew <> "" Then
                    If strIDsNew <> "" Then
                        If blnIsMySql = False Then
                            strSQL = "Update [TDS_SalaryTDSTransaction_" & Me.lblFY.Text & "] Set TagedChallanID=0 Where ID IN(" & strIDsNew & ")"
                            Call RunSql(strSQL)
                        Else
                            strSQL = "Update `TDS_SalaryTDSTransaction_" & Me.lblFY.Text & "` Set TagedChallanID=0 Where ID IN(" & strIDsNew & ")"
                            Call RunSql(strSQL)
                        End If
                    End If

                End If

                ' Reload and message still run when selected rows exist but none qualify, for
                ' example a Revised return with no "Add" rows selected.
                Call LoadAllTransaction(False)
                MsgBox("Challan Status Updated for the selected records.")

            End If
        End If

EventExit:
        Exit Sub
EventErrHand:
        MsgBox("Error at frmSalaryTDSComputation : ClearChallanStatusForSelectedTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EventExit
    End Sub

    ''' <summary>
    ''' Collects distinct unverified PANs for the chosen quarter and return type, writes the
    ''' well-formed ones to a file, and hands that file to ProcessPANNew. It then records verified
    ''' PANs in TDS_DeducteeDetails and passes locally rejected and returned-invalid PANs to
    ''' UpdatePANFlag.
    ''' </summary>
    Private Sub VerifyPANForSelectedQuarterToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VerifyPANForSelectedQuarterToolStripMenuItem.Click
        On Error GoTo EventErrHand
        ' Declared outside both database branches so the error handler can close whichever reader
        ' is open.
        Dim rdrPAN As IDataReader = Nothing
        ' An expired demo licence stops the handler before the cursor is changed, so no cursor
        ' reset is needed on this path.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Sample Vendor Co., Sampletown. 555-0100, 555-0199", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Restored at EventExit, which both the normal path and the error path reach.
        Cursor = Cursors.WaitCursor

        Dim strMsg As String = "Followig Procedure will be perform with this option." & vbCrLf & vbCrLf & _
        "1. Distinct PAN will be collected from your TDS Details excluding PANAPPLIED, PANINVALID and PANNOTAVBL." & vbCrLf & vbCrLf & _
        "2. PAN which are already verified in Deductee Master will be excluded." & vbCrLf & vbCrLf & _
        "3. On Remaning PAN auto PAN Verification from ITD will be perform provided Internet is connected and availability of the response from ITD website" & vbCrLf & vbCrLf & _
        "4. Verified PAN will be auto added in Deductee Master of respective Form." & vbCrLf & vbCrLf & _
        "5. Invalid PAN mark with color in TDS Details." & vbCrLf & vbCrLf & _
        "6. In case of Revised Return PAN check will be perform for records where Updation Mode is Selected." & vbCrLf & vbCrLf & _
        "Do you want to continue?"

        If MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' The working folder is named after the computer, so each machine gets its own folder
            ' under the startup path.
            If Not Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1") Then
                Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
            End If

            Dim strSQL, strSQLArr, strPAN, strPanOld, strDName As String
            Dim oFs, StreamPAN As Object
            Dim blnPanAdded As Boolean

            Dim stTable As String

            If blnIsMySql = False Then
                stTable = "[TDS_SalaryTDSTransaction_" & Me.lblFY.Text & "]"
            Else
                stTable = "`TDS_SalaryTDSTransaction_" & Me.lblFY.Text & "`"
            End If

            CheckTDSSalaryTDSComputationTable("")

            ' Both queries drop placeholder and empty PANs, as well as PANs already marked
            ' PANVerified=1 for this assessee and form 24Q in the deductee master. The Revised
            ' query also limits rows to UpdationMode Add, PanUpdate or Update.
            If Me.cboReturnType.Text = "Original" Then
                strSQLArr = "Select Distinct PAN,EmployeeName From " & stTable & " Where AssesseeNo =" & Str(Me.lblAssesseeNo.Text) & " And Quarter ='" & Replace(Me.cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(Me.cboReturnType.Text, "'", "''") & "' " & _
                " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & _
                " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & Str(Me.lblAssesseeNo.Text) & " And FormNo='24Q' And PANVerified=1) order by PAN "
            Else
                strSQLArr = "Select Distinct PAN,EmployeeName From " & stTable & " Where AssesseeNo =" & Str(Me.lblAssesseeNo.Text) & " And Quarter ='" & Replace(Me.cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(Me.cboReturnType.Text, "'", "''") & "' And UpdationMode IN ('Add','PanUpdate','Update')" & _
                    " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & _
                    " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & Str(Me.lblAssesseeNo.Text) & " And FormNo='24Q' And PANVerified=1) order by PAN "
            End If

            Dim strPanStatus As String
            ' Late-bound FileSystemObject, used later to read the response files line by line.
            oFs = CreateObject("Scripting.FileSystemObject")

            ' Clears earlier output, so ValidPAN.txt or InValidPAN.txt left from a previous run
            ' cannot be mistaken for this run's response.
            For Each sFile As String In My.Computer.FileSystem.GetFiles(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
                My.Computer.FileSystem.DeleteFile(sFile)
            Next

            strPanStatus = ""
            strPanOld = ""

            Call CheckDatabaseConnection()
            If blnIsMySql = False Then
                Dim ADOrsArr As SqlDataReader
                Dim blnPANDeducteeMasterAdd As Boolean
                ' rdrPAN holds the same reader so the error handler can close it.
                ADOrsArr = GetReader(strSQLArr)
                rdrPAN = ADOrsArr

                ' File number 3 stays open for the whole read loop and is closed after it, or in
                ' the error handler.
                FileOpen(3, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1" & "\PANList.txt", OpenMode.Output)

                Do While ADOrsArr.Read

                    ' DBNull becomes an empty string before trimming.
                    strPAN = Trim(IIf(IsDBNull(ADOrsArr("PAN")) = True, "", ADOrsArr("PAN")))
                    strDName = Trim(IIf(IsDBNull(ADOrsArr("EmployeeName")) = True, "", ADOrsArr("EmployeeName")))

                    lblStatus.Text = "TDS : Collecting PAN Record :" & strPAN
                    ' DoEvents lets the status label repaint during a long read.
                    Application.DoEvents()

                    ' DISTINCT over PAN and EmployeeName can return one PAN twice with different
                    ' names. Ordering by PAN makes the repeats adjacent, so this comparison writes
                    ' each PAN once, with the first name seen.
                    If strPAN <> strPanOld Then
                        strPanOld = strPAN
                        blnPanAdded = False
                        ' PANs that pass CheckPan are written as "PAN-Name" lines; the rest are
                        ' appended to strPanStatus with a "^" prefix, so rejected P1 and P2 give
                        ' "^P1^P2".
                        If CheckPan(strPAN) = True Then
                            PrintLine(3, strPAN & "-" & strDName)
                        Else
                            strPanStatus = strPanStatus & "^" & strPAN
                        End If
                    End If

                Loop
                ADOrsArr.Close()
            Else
                Dim ADOrsArr As MySql.Data.MySqlClient.MySqlDataReader
                Dim blnPANDeducteeMasterAdd As Boolean
                ADOrsArr = GetReaderMysql(strSQLArr)
                rdrPAN = ADOrsArr
                FileOpen(3, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1" & "\PANList.txt", OpenMode.Output)
                Do While ADOrsArr.Read

                    strPAN = Trim(IIf(IsDBNull(ADOrsArr("PAN")) = True, "", ADOrsArr("PAN")))
                    strDName = Trim(IIf(IsDBNull(ADOrsArr("EmployeeName")) = True, "", ADOrsArr("EmployeeName")))

                    lblStatus.Text = "TDS : Collecting PAN Record :" & strPAN
                    Application.DoEvents()

                    If strPAN <> strPanOld Then
                        strPanOld = strPAN
                        blnPanAdded = False
                        If CheckPan(strPAN) = True Then
                            PrintLine(3, strPAN & "-" & strDName)
                        Else
                            strPanStatus = strPanStatus & "^" & strPAN
                        End If
                    End If

                Loop
                ADOrsArr.Close()
            End If

            ' Closing the file before ProcessPANNew runs ensures all written lines reach disk.
            FileClose(3)

            lblStatus.Text = "PAN File submitted : Waiting Response..."

            ' A False result only sets the status label; no master or flag update happens.
            If ProcessPANNew(False) = True Then
                lblStatus.Text = "PAN File : Response Received"
                strPAN = ""
                ' Dir returns a non-empty name only when the response file exists.
                If Dir(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1" & "\ValidPAN.txt", FileAttribute.Directory) <> "" Then
                    Dim dtTable As New DataTable
                    Dim ADORs As DataRow
                    Dim strDeducteeName As String

                    ' Loads every 24Q deductee row for this assessee; UpdateDataSet later uses the
                    ' same SQL to write the edited table back.
                    strSQLArr = "Select ID,AssesseeNo, FormNo,PAN,DeducteeName,PANVerified From TDS_DeducteeDetails Where AssesseeNo = " & Str(Me.lblAssesseeNo.Text) & " And FormNo='24Q' "
                    Call CheckDatabaseConnection()
                    dtTable = GetTable(strSQLArr)

                    StreamPAN = oFs.OpenTextFile(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1" & "\ValidPAN.txt", 1, 0)

                    Do While Not StreamPAN.AtEndOfStream
                        Dim strPanReading As String = StreamPAN.ReadLine
                        strPAN = strPanReading

                        If strPAN <> "" Then
                            ' Each response line holds a 10-character PAN, one separator
                            ' character, then the name, so "XXXXXXXXXX-NAME" yields PAN
                            ' "XXXXXXXXXX" and name "NAME".
                            strDeducteeName = Mid(strPAN, 12)

                            ' An existing master row for the PAN is updated in place; otherwise a
                            ' new row is prepared.
                            If dtTable.Select("PAN = '" & Microsoft.VisualBasic.Left(strPAN, 10) & "'").Length = 0 Then
                                ADORs = dtTable.NewRow
                            Else
                                ADORs = dtTable.Select("PAN = '" & Microsoft.VisualBasic.Left(strPAN, 10) & "'")(0)
                            End If

                            lblStatus.Text = "Updating Master for verified PAN :" & Microsoft.VisualBasic.Left(strPAN, 10)

                            ADORs.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            ADORs.Item("PAN") = Microsoft.VisualBasic.Left(strPAN, 10)
                            ADORs.Item("DeducteeName") = strDeducteeName
                            ADORs.Item("PANVerified") = 1
                            ADORs.Item("FormNo") = "24Q"
                            ' A new row is not yet in the table, so this second lookup still finds
                            ' nothing and the row is added exactly once; existing rows are already
                            ' in the table.
                            If dtTable.Select("PAN = '" & Microsoft.VisualBasic.Left(strPAN, 10) & "'").Length = 0 Then
                                dtTable.Rows.Add(ADORs)
                            End If
                        End If

                    Loop
                    StreamPAN.Close()
                    ' Persists both the edited rows and the added rows in one call.
                    Call UpdateDataSet(strSQLArr, dtTable)
                End If

                If Dir(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1" & "\InValidPAN.txt", FileAttribute.Directory) <> "" Then
                    Dim StreamPANInvalid As Object
                    StreamPANInvalid = oFs.OpenTextFile(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1" & "\InValidPAN.txt", 1, 0)

                    Do While Not StreamPANInvalid.AtEndOfStream
                        ' Each invalid-response line is appended to the locally rejected PANs
                        ' exactly as read.
                        strPanStatus = strPanStatus + (StreamPANInvalid.ReadLine)
                        Application.DoEvents()
                    Loop
                    StreamPANInvalid.Close()
                End If
                lblStatus.Text = ""
                ' Flags are written and the grid reloaded only when at least one PAN was rejected
                ' or returned as invalid.
                If strPanStatus <> "" Then
                    Call UpdatePANFlag(strPanStatus)
                    Call LoadAllTransaction(False)
                End If
                If strPanStatus = "" Then
                    MsgBox("Congratulation All PAN Verified excluding PANAPPLIED, PANINVALID and PANNOTAVBL", MsgBoxStyle.Information)
                Else
                    MsgBox("Invalid PANs are found in your TDS / Salary Annexure" & vbCrLf & "Use the PAN Flag Filter to know Invalid PAN Entries", MsgBoxStyle.Critical)
                End If
                lblStatus.Text = "PAN Verification Completed"
            Else
                lblStatus.Text = "PAN Verification Response not Received"
            End If
        End If

EventExit:
        ' Both the normal path and the error path pass through here, so the wait cursor is always
        ' cleared.
        Cursor = Cursors.Default
        Exit Sub

EventErrHand:
        ' Closes the output file and any open reader before reporting, so a retry can reopen file
        ' number 3 and the folder's files can be deleted.
        FileClose(3)
        If rdrPAN IsNot Nothing AndAlso Not rdrPAN.IsClosed Then rdrPAN.Close()
        MsgBox("frmSalaryTDSComputation - btnVerifyPAN_Click :" & vbCrLf & Err.Description)
        Resume EventExit
    End Sub
End Class
