' Context-menu handlers for the salary TDS transaction grid: delete selected rows, delete all
' visible rows, clear challan tags, and verify PANs online. The grid handlers read the record ID
' from column 0 and the tagged challan ID from column 18. When the HideRowFilter returns a row
' list, only those rows are scanned; otherwise every non-empty row is. Each handler then builds
' SQL against the per-tax-year transaction table and reloads the grid through LoadAllTransaction.
' PAN verification writes a PAN list to a per-computer temp folder and hands it to ProcessPANNew.
' It then reads the ValidPAN.txt and InValidPAN.txt responses to update the deductee master and
' each transaction's PANFlag.
Imports System.IO
Imports System.IO.Compression
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

#Region "Menu Click Operation"

    ''' <summary>
    ''' Deletes selected grid rows one statement at a time. Only rows with a positive ID and no
    ''' tagged challan are deleted.
    ''' </summary>
    Private Sub DeleteTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteTransactionToolStripMenuItem.Click
        Dim intRow As Integer
        Dim lngTaggedChallanID As Long = 0
        Dim lngID As Long = 0
        Dim strSQL As String = ""
        Dim strTable As String

        If MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", vbQuestion + vbYesNo) = vbYes Then

            Dim rowFilter As HideRowFilter = DirectCast(Me.sprTransDetails_Sheet1.RowFilter, HideRowFilter)
            ' When the filter yields Nothing, every non-empty row index is scanned. Otherwise only
            ' the listed row indices are used, so rows hidden by a filter are never touched.
            Dim intOriginalRows As Integer() = rowFilter.GetIntersectedFilteredInRows()
            If intOriginalRows Is Nothing Then
                For intRow = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(intRow) Then

                        lngID = Val(sprTransDetails_Sheet1.Cells(intRow, 0).Value)
                        lngTaggedChallanID = Val(sprTransDetails_Sheet1.Cells(intRow, 18).Value)
                        ' Val of an empty cell is 0, so unsaved rows (ID 0) and challan-tagged
                        ' rows are both skipped. For example, ID 57 with column 18 equal to 0 is
                        ' deleted, while ID 57 with column 18 equal to 12 is kept.
                        If lngTaggedChallanID = 0 And lngID > 0 Then
                            strSQL = ""

                            If blnIsMySql = False Then
                                strTable = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
                            Else
                                strTable = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
                            End If

                            strSQL = "Delete From " & strTable & " Where ID=" & lngID

                            Call CheckDatabaseConnection()
                            Call RunSql(strSQL)
                        End If
                    End If
                Next
            Else
                For intRow = 0 To intOriginalRows.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(intOriginalRows(intRow)) Then

                        lngID = Val(sprTransDetails_Sheet1.Cells(intOriginalRows(intRow), 0).Value)
                        lngTaggedChallanID = Val(sprTransDetails_Sheet1.Cells(intOriginalRows(intRow), 18).Value)
                        If lngTaggedChallanID = 0 And lngID > 0 Then

                            If blnIsMySql = False Then
                                strTable = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
                            Else
                                strTable = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
                            End If

                            strSQL = "Delete From " & strTable & " Where ID=" & lngID
                            Call RunSql(strSQL)
                        End If
                    End If
                Next
            End If
            ' The completion message and reload run even when no row qualified for deletion.
            MsgBox("Deletion Process Completed Successfully.")
            Call LoadAllTransaction(False)
        End If

    End Sub

    ''' <summary>
    ''' Unlike the handler above, ignores the selection and takes every scanned row. Eligible IDs
    ''' are collected into one comma list and removed with a single statement.
    ''' </summary>
    Private Sub DeleteAllTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteAllTransactionToolStripMenuItem.Click
        Dim intRow As Integer
        Dim lngTaggedChallanID As Long = 0
        Dim lngID As Long = 0
        Dim strRecordIDs As String = ""
        Dim strSQL As String = ""
        Dim strTable As String

        If MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", vbQuestion + vbYesNo) = vbYes Then

            Dim rowFilter As HideRowFilter = DirectCast(Me.sprTransDetails_Sheet1.RowFilter, HideRowFilter)
            Dim intOriginalRows As Integer() = rowFilter.GetIntersectedFilteredInRows()
            If intOriginalRows Is Nothing Then
                For intRow = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

                    lngID = Val(sprTransDetails_Sheet1.Cells(intRow, 0).Value)
                    lngTaggedChallanID = Val(sprTransDetails_Sheet1.Cells(intRow, 18).Value)
                    If lngTaggedChallanID = 0 And lngID > 0 Then
                        ' Builds the IN list. For example, IDs 5, 9 and 12 give "5, 9, 12", which
                        ' produces "Where ID IN(5, 9, 12)".
                        If strRecordIDs = "" Then
                            strRecordIDs = lngID
                        Else
                            strRecordIDs = strRecordIDs & ", " & lngID
                        End If
                    End If

                Next
            Else
                For intRow = 0 To intOriginalRows.Length - 1

                    lngID = Val(sprTransDetails_Sheet1.Cells(intOriginalRows(intRow), 0).Value)
                    lngTaggedChallanID = Val(sprTransDetails_Sheet1.Cells(intOriginalRows(intRow), 18).Value)
                    If lngTaggedChallanID = 0 And lngID > 0 Then
                        If strRecordIDs = "" Then
                            strRecordIDs = lngID
                        Else
                            strRecordIDs = strRecordIDs & ", " & lngID
                        End If
                    End If

                Next
            End If

            ' With no eligible rows, no statement is run and neither the message nor the reload
            ' appears.
            If strRecordIDs <> "" Then
                strSQL = ""

                If blnIsMySql = False Then
                    strTable = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
                Else
                    strTable = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
                End If

                strSQL = "Delete From " & strTable & " Where ID IN(" & strRecordIDs & ")"

                Call CheckDatabaseConnection()
                Call RunSql(strSQL)

                MsgBox("Deletion Process Completed Successfully.")
                Call LoadAllTransaction(False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Requires both a quarter and a return type to be chosen before any tag is cleared.
    ''' </summary>
    Private Sub ClearChallanStatusForSelectedTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearChallanStatusForSelectedTransactionToolStripMenuItem.Click
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim intRow As Integer
        Dim strSelectedRecordID As String
        Dim strAllRecordIDs As String = ""
        Dim strSQL As String

        Dim strTable As String
        Dim rowFilter As HideRowFilter = DirectCast(Me.sprTransDetails_Sheet1.RowFilter, HideRowFilter)
        Dim intOriginalRows As Integer() = rowFilter.GetIntersectedFilteredInRows()

        Dim strNewAddedRecordIDs As String = ""

        If MsgBox("Do you want to Clear the Challan Status for the Selected Records. This may create the Balance amount in the Challan to which it relates.", vbQuestion + vbYesNo) = vbYes Then
            If cboReturnType.Text = "Revised" Then
                MsgBox("In case of Revised Return Challan status will be change only for the Newly Added Records only", MsgBoxStyle.Information)
            End If


            strAllRecordIDs = ""
            strNewAddedRecordIDs = ""
            ' Nothing happens unless a block or at least one range is selected in the sheet.
            If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
                If intOriginalRows Is Nothing Then
                    For intRow = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(intRow) = True Then


                            ' For Revised returns, only selected rows whose column 1 reads "Add"
                            ' are collected. For Original returns, every selected row is
                            ' collected. IDs are taken from the cell text of column 0.
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(intRow, 1).Text = "Add" Then
                                    If strNewAddedRecordIDs = "" Then
                                        strNewAddedRecordIDs = sprTransDetails_Sheet1.Cells(intRow, 0).Text
                                    Else
                                        strNewAddedRecordIDs = strNewAddedRecordIDs & ", " & sprTransDetails_Sheet1.Cells(intRow, 0).Text
                                    End If
                                End If
                            Else
                                If strNewAddedRecordIDs = "" Then
                                    strNewAddedRecordIDs = sprTransDetails_Sheet1.Cells(intRow, 0).Text
                                Else
                                    strNewAddedRecordIDs = strNewAddedRecordIDs & ", " & sprTransDetails_Sheet1.Cells(intRow, 0).Text
                                End If
                            End If

                        End If
                    Next

                Else
                    For intRow = 0 To intOriginalRows.Length - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(intOriginalRows(intRow)) = True Then

                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(intOriginalRows(intRow), 1).Text = "Add" Then
                                    If strNewAddedRecordIDs = "" Then
                                        strNewAddedRecordIDs = sprTransDetails_Sheet1.Cells(intOriginalRows(intRow), 0).Text
                                    Else
                                        strNewAddedRecordIDs = strNewAddedRecordIDs & ", " & sprTransDetails_Sheet1.Cells(intOriginalRows(intRow), 0).Text
                                    End If
                                End If
                            Else
                                If strNewAddedRecordIDs = "" Then
                                    strNewAddedRecordIDs = sprTransDetails_Sheet1.Cells(intOriginalRows(intRow), 0).Text
                                Else
                                    strNewAddedRecordIDs = strNewAddedRecordIDs & ", " & sprTransDetails_Sheet1.Cells(intOriginalRows(intRow), 0).Text
                                End If
                            End If

                        End If
                    Next
                End If


                If strNewAddedRecordIDs <> "" Then
                    If strNewAddedRecordIDs <> "" Then
                        If blnIsMySql = False Then
                            strTable = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"

                            ' Setting TagedChallanID to 0 detaches the collected transactions from
                            ' their challan in a single IN statement.
                            strSQL = "Update " & strTable & " Set TagedChallanID=0 Where ID IN(" & strNewAddedRecordIDs & ")"

                            Call RunSql(strSQL)
                        Else
                            strTable = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"

                            strSQL = "Update " & strTable & " Set TagedChallanID=0 Where ID IN(" & strNewAddedRecordIDs & ")"

                            Call RunSql(strSQL)
                        End If
                    End If

                End If
                Call LoadAllTransaction(False)

                MsgBox("Challan Status Updated for the selected records.")
            End If
        End If

    End Sub

    Private Sub VerifyPANForSelectedQuarterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerifyPANForSelectedQuarterToolStripMenuItem.Click
        ' An expired demo license stops verification before any file or database work.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Northwind Software Co., Lakeside. 0700-5550100, 0900555010", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim strSQL As String
        Dim strMsg As String

        Dim strTDSTable As String
        Dim strTDSDetailTable As String


        Dim strPANList As String
        Dim strReceivedPANList As String
        Dim dsDeduct As DataTable
        Dim drDeduct As DataRow
        Dim objF As Object
        Dim fso As Object
        Dim tsf As Object

        Dim blnPanVerified As Boolean


        Dim cnPAN As SqlClient.SqlDataReader
        Dim strPAN As String
        Dim strOldPAN As String
        Dim strName As String
        Dim strInvalidPANList As String

        Dim daPAN As MySql.Data.MySqlClient.MySqlDataReader

        Dim f


        ' The wait cursor is reset at the end of this handler. That reset is reached whether the
        ' user answers Yes or No.
        Me.Cursor = Cursors.WaitCursor

        strMsg = "Followig Procedure will be perform with this option." & vbCrLf & vbCrLf & _
            "1. Distinct PAN will be collected from your TDS Details excluding PANAPPLIED, PANINVALID and PANNOTAVBL." & vbCrLf & vbCrLf & _
            "2. PAN which are already verified in Deductee Master will be excluded." & vbCrLf & vbCrLf & _
            "3. On Remaning PAN auto PAN Verification from ITD will be perform provided Internet is connected and availability of the response from ITD website" & vbCrLf & vbCrLf & _
            "4. Verified PAN will be auto added in Deductee Master of respective Form." & vbCrLf & vbCrLf & _
            "5. Invalid PAN mark with color in TDS Details." & vbCrLf & vbCrLf & _
            "6. In case of Revised Return PAN check will be perform for records where Updation Mode is Selected." & vbCrLf & vbCrLf & _
            "Do you want to continue?"

        If MsgBox(strMsg, vbQuestion + vbYesNo) = vbYes Then
            ' Uses a per-computer folder under the startup path. Its existing files are deleted
            ' first, so ValidPAN.txt and InValidPAN.txt left from an earlier run cannot be
            ' mistaken for the new response.
            If Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1") = False Then
                Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
            End If

            If blnIsMySql = False Then
                strTDSTable = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
            Else
                strTDSTable = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
            End If

            Call CheckTDSSalaryTDSComputationTable("")
            ' Collects distinct PAN and name pairs for this assessee, quarter and return type.
            ' Placeholder PANs, empty PANs and PANs already marked verified for form 24Q are
            ' excluded. Revised returns further limit this to rows with UpdationMode Add,
            ' PanUpdate or Update.
            If cboReturnType.Text = "Original" Then
                strSQL = ""
                strSQL = "Select Distinct PAN,EmployeeName From " & strTDSTable & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'  And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL')  And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='24Q' And PANVerified=1) order by PAN "
            Else
                strSQL = ""
                strSQL = "Select Distinct PAN,EmployeeName From " & strTDSTable & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "' And UpdationMode IN ('Add','PanUpdate','Update') And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL')  And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='24Q' And PANVerified=1) order by PAN "
            End If


            ' The late-bound FileSystemObject is used later to read the response files line by
            ' line.
            objF = CreateObject("Scripting.FileSystemObject")

            For Each f In My.Computer.FileSystem.GetFiles(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-" & "1")
                My.Computer.FileSystem.DeleteFile(f)
            Next

            strOldPAN = ""
            strInvalidPANList = ""
            Call CheckDatabaseConnection()
            If blnIsMySql = False Then
                cnPAN = GetReader(strSQL)
                ' File number 3 receives one "PAN-Name" line per PAN that passes CheckPan. The
                ' same PAN can come back with several names. Since the query orders by PAN,
                ' comparing with strOldPAN writes only the first name for each PAN.
                FileOpen(3, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\PANList.txt", OpenMode.Output)
                Do While cnPAN.Read
                    strPAN = Trim(IIf(IsDBNull(cnPAN("PAN")) = True, "", cnPAN("PAN")))
                    strName = Trim(IIf(IsDBNull(cnPAN("EmployeeName")) = True, "", cnPAN("EmployeeName")))

                    lblStatus.Text = "TDS : Collecting PAN Record :" & strPAN
                    Application.DoEvents()

                    If strPAN <> strOldPAN Then
                        strOldPAN = strPAN
                        blnPanVerified = False
                        If CheckPan(strPAN) = True Then
                            PrintLine(3, strPAN & "-" & strName)
                        Else
                            ' PANs that fail CheckPan locally are not sent. They are kept in a
                            ' caret-prefixed list, so "^A^B" holds two PANs.
                            strInvalidPANList = strInvalidPANList & "^" & strPAN
                        End If

                    End If
                Loop
                cnPAN.Close()
            Else
                ' MySQL path with the same logic as the SQL Server reader above.
                daPAN = GetReaderMysql(strSQL)
                FileOpen(3, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\PANList.txt", OpenMode.Output)
                Do While daPAN.Read
                    strPAN = Trim(IIf(IsDBNull(daPAN("PAN")) = True, "", daPAN("PAN")))
                    strName = Trim(IIf(IsDBNull(daPAN("EmployeeName")) = True, "", daPAN("EmployeeName")))

                    lblStatus.Text = "TDS : Collecting PAN Record :" & strPAN
                    Application.DoEvents()

                    If strPAN <> strOldPAN Then
                        strOldPAN = strPAN
                        blnPanVerified = False
                        If CheckPan(strPAN) = True Then
                            PrintLine(3, strPAN & "-" & strName)
                        Else
                            strInvalidPANList = strInvalidPANList & "^" & strPAN
                        End If

                    End If
                Loop
                daPAN.Close()
            End If

            ' The list file must be closed before ProcessPANNew runs so the whole list is on disk.
            FileClose(3)

            lblStatus.Text = "PAN File submitted : Waiting Response..."


            ' Only a True result leads to reading the response files. Otherwise only the status
            ' label changes.
            If ProcessPANNew(False) = True Then
                lblStatus.Text = "PAN File : Response Received"
                strReceivedPANList = ""
                strPANList = ""

                ' With FileAttribute.Directory, Dir also returns the names of ordinary files, so a
                ' non-empty result means ValidPAN.txt exists.
                If Dir(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\ValidPAN.txt", FileAttribute.Directory) <> "" Then
                    dsDeduct = New DataTable

                    strSQL = "Select ID,AssesseeNo, FormNo,PAN,DeducteeName,PANVerified From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='24Q' "
                    Call CheckDatabaseConnection()
                    dsDeduct = GetTable(strSQL)

                    Dim tsv = objF.OpenTextFile(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\ValidPAN.txt", 1, 0)

                    Do Until tsv.AtEndOfStream = True
                        f = tsv.ReadLine
                        strReceivedPANList = f
                        If strReceivedPANList <> "" Then
                            ' Each response line holds the 10-character PAN, one separator
                            ' character, and then the name from position 12.
                            strName = Mid(strReceivedPANList, 12)
                            ' A master row for an existing PAN is updated in place. Otherwise a
                            ' new row is built. The second Select still finds no match for a new
                            ' row because the row is not attached yet, so it is added only once.
                            If dsDeduct.Select("PAN = '" & Microsoft.VisualBasic.Left(strReceivedPANList, 10) & "'").Length = 0 Then
                                drDeduct = dsDeduct.NewRow
                            Else
                                drDeduct = dsDeduct.Select("PAN = '" & Microsoft.VisualBasic.Left(strReceivedPANList, 10) & "'")(0)
                            End If
                            lblStatus.Text = "Updating Master for verified PAN :" & Microsoft.VisualBasic.Left(strReceivedPANList, 10)
                            drDeduct("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drDeduct("PAN") = Microsoft.VisualBasic.Left(strReceivedPANList, 10)
                            drDeduct("DeducteeName") = strName
                            drDeduct("PANVerified") = 1
                            drDeduct("FormNo") = "24Q"
                            If dsDeduct.Select("PAN = '" & Microsoft.VisualBasic.Left(strReceivedPANList, 10) & "'").Length = 0 Then
                                dsDeduct.Rows.Add(drDeduct)
                            End If
                        End If

                    Loop
                    tsv.Close()

                    ' Writes both updated and newly added master rows back through the same SELECT
                    ' text they were loaded with.
                    Call UpdateDataSet(strSQL, dsDeduct)
                End If


                If Dir(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\InValidPAN.txt", FileAttribute.Directory) <> "" Then

                    tsf = objF.OpenTextFile(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\InValidPAN.txt", 1, 0)

                    Do Until tsf.AtEndOfStream = True
                        ' Invalid PANs returned by the service are appended as read to the list
                        ' built from failed local checks.
                        strInvalidPANList = strInvalidPANList + tsf.ReadLine
                        Application.DoEvents()
                    Loop
                    tsf.Close()
                End If

                lblStatus.Text = ""
                ' PAN flags are rewritten and the grid reloaded only when at least one PAN was
                ' found invalid.
                If strInvalidPANList <> "" Then
                    Call UpdatePANFlag(strInvalidPANList)
                    Call LoadAllTransaction(False)
                End If

                If strInvalidPANList = "" Then
                    MsgBox("Congratulation All PAN Verified excluding PANAPPLIED, PANINVALID and PANNOTAVBL", MsgBoxStyle.Information)
                Else
                    MsgBox("Invalid PANs are found in your TDS / Salary Annexure" & vbCrLf & "Use the PAN Flag Filter to know Invalid PAN Entries", MsgBoxStyle.Critical)
                End If


                lblStatus.Text = "PAN Verification Completed"
            Else
                lblStatus.Text = "PAN Verification Response not Received"
            End If


        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Turns the caret-separated list into the inside of a quoted SQL IN list. Quotes are doubled,
    ''' and for MySQL backslashes are doubled too. For example, "^AAA^B'B" splits into "", "AAA" and
    ''' "B'B", and joins to "','AAA','B''B". The caller wraps this into ('','AAA','B''B').
    ''' </summary>
    Private Function BuildPANInList(ByVal strPANList As String) As String
        Dim strItems As String() = strPANList.Split("^"c)
        For intIndex As Integer = 0 To strItems.Length - 1
            If blnIsMySql = True Then
                strItems(intIndex) = strItems(intIndex).Replace("\", "\\")
            End If
            strItems(intIndex) = strItems(intIndex).Replace("'", "''")
        Next
        Return String.Join("','", strItems)
    End Function

    ''' <summary>
    ''' Uses two passes over the same scope as the collection query, without excluding
    ''' already-verified PANs. PANs outside the invalid list get PANFlag 'Y', and PANs inside it get
    ''' 'N'. The placeholder PANs keep their existing flag.
    ''' </summary>
    Private Sub UpdatePANFlag(ByVal strInvalidPANList As String)
        Dim strSQL As String
        Dim strTable As String
        Dim strPANInList As String = BuildPANInList(strInvalidPANList)

        If blnIsMySql = False Then
            strTable = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
        Else
            strTable = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
        End If

        Call CheckTDSSalaryTDSComputationTable("")
        If cboReturnType.Text = "Original" Then
            ' Original returns cover every row of the quarter. Revised returns cover only rows
            ' with UpdationMode Add, PanUpdate or Update, matching the PAN collection query.
            strSQL = "Update " & strTable & " Set PANFlag='Y' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'  And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL')  And PAN Not IN( '" & strPANInList & "')  "
        Else
            strSQL = "Update " & strTable & " Set PANFlag='Y' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "' And UpdationMode IN ('Add','PanUpdate','Update') And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL')  And PAN Not IN('" & strPANInList & "')  "
        End If

        Call CheckDatabaseConnection()
        Call RunSql(strSQL)

        If cboReturnType.Text = "Original" Then
            ' Runs after the 'Y' pass, so a PAN in the invalid list always ends with 'N' for rows
            ' in scope.
            strSQL = "Update " & strTable & " Set PANFlag='N' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'  And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL')  And PAN IN( '" & strPANInList & "')  "
        Else
            strSQL = "Update " & strTable & " Set PANFlag='N' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "' And UpdationMode IN ('Add','PanUpdate','Update') And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL')  And PAN IN('" & strPANInList & "')  "
        End If

        Call RunSql(strSQL)


    End Sub

#End Region

End Class
