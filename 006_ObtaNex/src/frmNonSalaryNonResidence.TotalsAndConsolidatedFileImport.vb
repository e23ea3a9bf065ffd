' Recomputes the amount-paid, TDS and challan totals under the two spread sheets, colours rows by
' their status, and shows or clears the transaction under the active row when the transaction grid
' is clicked or its selection changes. The import handler reads a caret-delimited 27Q return file
' (.txt or consolidated .tds) line by line. It checks the FH and BH header records, deletes the
' stored rows for this assessee, return type and quarter, and loads the matching tables. CD and DD
' records then go to ReadChallanDetails and ReadDeducteeDetails, which fill those tables before
' they are written back. Because the BH record sets lblFY, the table name and both queries, it has
' to come before any CD or DD record.
Imports System.IO
Imports System.Resources
Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts each total as an empty string, which Val reads as 0. Each row then adds to the
    ''' running text, so "1500" plus a cell of 250 becomes "1750".
    ''' </summary>
    Private Sub CalculateTDSAndChallanTotal()

        Dim lnCnt As Integer

        txtAmtPaidTotal.Text = ""
        txtTDSTotal.Text = ""
        txtChallanTotal.Text = ""

        ' Only rows up to NonEmptyRowCount are visited, so trailing blank rows add nothing to the
        ' totals.
        For lnCnt = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

            ' Rows with a value other than "0" or empty in column 19 are shaded pale green. Rows
            ' with "0" or empty are reset to white, so a new pass clears earlier shading.
            Select Case sprTransDetails_Sheet1.Cells(lnCnt, 19).Text
                Case "0", ""
                    sprTransDetails_Sheet1.Rows(lnCnt).BackColor = Color.White
                Case Else
                    sprTransDetails_Sheet1.Rows(lnCnt).BackColor = Color.PaleGreen
            End Select

            ' Column 36 picks the colour of column 3 from the legend labels. Any value other than
            ' "N", "Y" or empty leaves the cell's colour as it was.
            Select Case sprTransDetails_Sheet1.Cells(lnCnt, 36).Text

                Case "N"
                    sprTransDetails_Sheet1.Cells(lnCnt, 3).BackColor = lblPartialMAtch.BackColor
                Case "Y"
                    sprTransDetails_Sheet1.Cells(lnCnt, 3).BackColor = lblMatch.BackColor
                Case ""
                    sprTransDetails_Sheet1.Cells(lnCnt, 3).BackColor = Color.Transparent
            End Select

            txtAmtPaidTotal.Text = Val(txtAmtPaidTotal.Text) + Val(sprTransDetails_Sheet1.Cells(lnCnt, 10).Value)
            txtTDSTotal.Text = Val(txtTDSTotal.Text) + Val(sprTransDetails_Sheet1.Cells(lnCnt, 14).Value)

        Next

        ' Combo entries 0 and 1, no selection, empty text or "All" sum every challan row. Any
        ' other entry maps to challan sheet row SelectedIndex - 2, so entry 4 reads row 2.
        If cboChallanID.SelectedIndex = -1 Or cboChallanID.Text = "" Or cboChallanID.Text = "All" Or cboChallanID.SelectedIndex = 1 Then

            For lnCnt = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1

                txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(lnCnt, 10).Value)

            Next

        Else

            txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(cboChallanID.SelectedIndex - 2, 10).Value)

        End If

    End Sub

    ''' <summary>
    ''' Uses ActiveRowIndex rather than the event's cell. Column 0 holds the transaction number, and
    ''' a row whose column 0 is not positive clears the transaction panel instead.
    ''' </summary>
    Private Sub sprTransDetails_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprTransDetails.CellClick

        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            ' blnShowTransaction is True only for the length of the ShowTransaction call and is
            ' reset right after it.
            blnShowTransaction = True
            ShowTransaction(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value))
            blnShowTransaction = False
        Else
            ClearTransaction()
        End If

    End Sub

    ''' <summary>
    ''' Same logic as the click handler, so moving the selection with the keyboard also updates the
    ''' panel.
    ''' </summary>
    Private Sub sprTransDetails_SelectionChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles sprTransDetails.SelectionChanged

        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            blnShowTransaction = True
            ShowTransaction(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value))
            blnShowTransaction = False
        Else
            ClearTransaction()
        End If

    End Sub


    Private Sub btnImportTextFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportTextFile.Click

        Dim objFileBrowse As OpenFileDialog
        Dim strFilePath As String
        Dim strSelectedFile As String
        Dim strPath As String

        Dim objStreamReader As StreamReader
        Dim strLineToRead As String
        Dim lnLineCounter As Long
        Dim blnExit As Boolean

        Dim strQuery As String
        Dim strChallanConsQuery As String
        Dim strsql As String

        Dim strTableName As String
        Dim datConsTable As New DataTable
        Dim datChallanConsTable As New DataTable
        Dim lnRowCount As Long
        Dim lnSaveCntr As Long
        ' The array size is irrelevant, because each Split below replaces it with one element per
        ' field.
        Dim arrCalan(100) As String

        objFileBrowse = New OpenFileDialog

        ' The default folder is the shared path plus "TDS Consolidate File" plus the financial
        ' year. Each level is created if it is missing.
        strPath = TaxPro_TDS.strSharedFolderPath & "\" & "TDS Consolidate File"
        If Directory.Exists(strPath) = False Then
            Directory.CreateDirectory(strPath)
        End If

        strPath = strPath & "\" & lblFY.Text
        If Directory.Exists(strPath) = False Then
            Directory.CreateDirectory(strPath)
        End If

        ' Expected name is TAN_, then the first four and last two characters of the year, _27Q_,
        ' the quarter text and .tds. For example, year "2014-2015" and quarter Q1 give
        ' <TAN>_201415_27Q_Q1.tds.
        strFilePath = strPath & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Strings.Right(lblFY.Text, 2) & "_27Q_" & cboQuarter.Text & ".tds"

        ' Revised returns first offer the file at the expected path, with its timestamp, if Dir
        ' finds it. Answering No, or having no such file, opens a browser limited to .tds files.
        If cboReturnType.Text = "Revised" Then
            If Dir(strFilePath) <> "" Then
                Select Case MsgBox("File Available is " & vbCrLf & strFilePath & vbCrLf & " Of Date " & FileDateTime(strFilePath) & vbCrLf & "Do you want to continue with the same ? Press No to manualy browse the file.", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                    Case MsgBoxResult.Yes
                        strSelectedFile = strFilePath
                        objStreamReader = File.OpenText(strFilePath)
                    Case MsgBoxResult.No
                        objFileBrowse.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                        objFileBrowse.FilterIndex = 1
                        If objFileBrowse.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                            Exit Sub
                        Else
                            strSelectedFile = objFileBrowse.FileName
                            objStreamReader = File.OpenText(objFileBrowse.FileName)
                        End If
                End Select
            Else
                objFileBrowse.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                objFileBrowse.FilterIndex = 1
                If objFileBrowse.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                Else
                    strSelectedFile = objFileBrowse.FileName
                    objStreamReader = File.OpenText(objFileBrowse.FileName)
                End If
            End If
        Else
            ' Other return types may pick a .txt or a .tds file, and .txt is the default filter.
            objFileBrowse.Filter = "TDS Text Files (*.txt)| *.txt|TDS Consolidated Files (*.tds)| *.tds"
            objFileBrowse.FilterIndex = 1
            If objFileBrowse.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                strSelectedFile = objFileBrowse.FileName
                objStreamReader = File.OpenText(objFileBrowse.FileName)
            End If
        End If


        ' The Finally block closes the reader on every exit from here on, including a declined
        ' confirmation and each Exit Sub after a failed check.
        Try
        If MsgBox("This will clear Challan Details and TDS Transaction for the Selected Criterion from the Database." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "TaxPro Forms") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The extension is compared without regard to case, so ".TDS" is also a consolidated file.
        If strSelectedFile.EndsWith(".tds", StringComparison.OrdinalIgnoreCase) = True Then
            strTypeOfFile = "Consolidate"
        Else
            strTypeOfFile = "Text"
        End If

        ' Both counters start at -1 so the first CD or DD record is numbered 0 after its
        ' increment.
        lnDeducteeDetailRecordNo = -1
        lnChallanRecordNo = -1

        lnLineCounter = 1
        blnExit = False
        strTableName = ""

        Do While objStreamReader.EndOfStream = False

            ' Lets the form repaint and respond while a large file is read.
            Application.DoEvents()

            strLineToRead = objStreamReader.ReadLine()

            'Line Read Successfully
            If strLineToRead <> "" Then

                ' Blank lines are skipped. Field 1 of each line is the record type that selects
                ' the branch below.
                arrCalan = Split(strLineToRead, "^")

                Select Case Trim(arrCalan(1))
                    Case "FH"
                        ' An FH record with "C" in field 3 is rejected.
                        If arrCalan(3) = "C" Then
                            MsgBox("Not Original Return FVU File. Please select Original Return FVU file .", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                            Exit Sub
                        End If

                        ' Field 4 is shown as characters 1-2, 3-4 and the last four joined by
                        ' dashes, turning ddmmyyyy into dd-mm-yyyy.
                        If cboReturnType.Text = "Revised" And arrCalan(4) <> "" Then
                            MsgBox("This is the Consolidated TDS File of Date " & Strings.Left(arrCalan(4), 2) & "-" & Mid(arrCalan(4), 3, 2) & "-" & Strings.Right(arrCalan(4), 4) & vbCrLf & "Make sure this file is the latest downloaded consolidated TDS file to avoid any inconveyance in Rejection of TDS Return", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        End If
                        txtConsolidateHash.Text = arrCalan(14)

                    Case "BH"
                        ' The BH record must carry the master TAN in field 12, form 27Q in field
                        ' 4, and a six-digit year code in field 15 no smaller than "201415". That
                        ' last test is a string comparison, so "201314" fails it.
                        If arrCalan(12) <> frmAssesseeIndex.txtTAN.Text.Trim Then
                            MsgBox("TAN Present in File is not matching with the TAN given in Master Index. File will not be imported.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                            Exit Sub
                        End If

                        If arrCalan(4) <> "27Q" Then
                            MsgBox("Not 27Q File. Could not load the File.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                            Exit Sub
                        End If

                        If arrCalan(15) < "201415" Then
                            MsgBox("This file is of FY before 2013-14 and this is New Form. Please select proper Financial Year from Main Index and then open the Form", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                            Exit Sub
                        End If

                        If cboReturnType.Text = "Revised" Then

                            ' A revised return needs field 7 to be filled. If the receipt number
                            ' in field 8 equals the last saved receipt, the user must confirm
                            ' before going on.
                            If arrCalan(7) = "" Then
                                MsgBox("File selected is not a consolidated file. Consolidated file can be request from the NSDL website with your TAN login option.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                                Exit Sub
                            End If

                            Dim strTempReceiptNo As String
                            strTempReceiptNo = arrCalan(8)
                            If arrCalan(8) = txtPreviousReceiptNo.Text Then
                                If MsgBox("Warning : Receipt No. of Last Accepted Return present in consolidate file is same as that of Last Saved/Processed Return." & vbCrLf & " If your previously submitted return is Accepted partially of completely then it is mandatory to use the latest consolidate file" & vbCrLf & " Otherwiese if your receipt no is not matching with last accepted receipt non of any batch(C1 to C9)then it may be rejected" & vbCrLf & " Do you want to continue", MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.No Then
                                    Exit Sub
                                End If
                            End If
                        End If

                        'The financial year is used in table names and queries, so it must be digits only
                        If Not System.Text.RegularExpressions.Regex.IsMatch(Strings.Left(arrCalan(16), 4) & Strings.Right(arrCalan(16), 2), "^[0-9]{6}$") Then
                            MsgBox("Financial Year present in File is not valid. File will not be imported.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                            Exit Sub
                        End If

                        ' Field 16 such as "201516" becomes "2015-2016", which names the yearly
                        ' transaction table.
                        lblFY.Text = Strings.Left(arrCalan(16), 4) & "-20" & Strings.Right(arrCalan(16), 2)

                        ReadBatchHeader(arrCalan)

                        ' SQL Server takes square brackets and MySQL takes backticks, because the
                        ' table name contains a hyphen.
                        If TaxPro_TDS.blnIsMySql = False Then
                            strTableName = "[TDS_NonResidentTDSTransaction_" & lblFY.Text & "]"
                        Else
                            strTableName = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"
                        End If

                        If blnExit = False Then
                            CheckNonResidentTDSTable("")

                            ' Transaction rows are removed for this assessee, return type and
                            ' quarter. The challan table has no year in its name, so its delete
                            ' also filters by FY.
                            strsql = "Delete From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"

                            DataGateway.CheckDatabaseConnection()
                            Connect.RunSql(strsql)

                            CheckTDSComputationChallanTable()
                            strsql = "Delete From " & "TDS_ComputationChallan" & " Where FY ='" & lblFY.Text & "' And  AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"

                            DataGateway.CheckDatabaseConnection()
                            Connect.RunSql(strsql)
                        End If

                        If blnExit = False Then

                            ' strQuery and strChallanConsQuery are kept because UpdateDataSet
                            ' later uses the same queries to write the filled tables back.
                            strQuery = "Select * From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'"
                            datConsTable = Connect.GetTable(strQuery)

                            strChallanConsQuery = "Select * From " & "TDS_ComputationChallan" & " Where FY ='" & lblFY.Text & "' And  AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                            datChallanConsTable = Connect.GetTable(strChallanConsQuery)
                        End If

                    Case "CD"
                        If blnExit = False Then

                            ' The counter rises before ReadChallanDetails runs, so that call sees
                            ' the 0-based index of the current challan.
                            lnChallanRecordNo = lnChallanRecordNo + 1

                            ReadChallanDetails(arrCalan, datChallanConsTable)

                            'Update the table
                            Connect.UpdateDataSet(strChallanConsQuery, datChallanConsTable)

                            ' Reads the highest ChallanID for this assessee, year, quarter and
                            ' return type into lnFileChallanID. isnull and ifnull are the SQL
                            ' Server and MySQL forms of the same fallback to 0. A null still
                            ' reaching the reader becomes "" and then 0 through Val.
                            If TaxPro_TDS.blnIsMySql = False Then
                                strsql = "Select isnull(Max(ChallanID),0) as CID From TDS_ComputationChallan " & _
                                     " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
                                Dim rsCnt As SqlClient.SqlDataReader
                                rsCnt = Connect.GetReader(strsql)
                                If rsCnt.Read = True Then
                                    lnFileChallanID = Val(IIf(IsDBNull(rsCnt("CID")) = True, "", rsCnt("CID")))
                                Else
                                    lnFileChallanID = 0
                                End If
                                rsCnt.Close()
                            Else

                                strsql = "Select ifnull(Max(ChallanID),0) as CID From TDS_ComputationChallan " & _
                                   " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'"
                                Dim rsCntMy As MySql.Data.MySqlClient.MySqlDataReader
                                rsCntMy = Connect.GetReaderMysql(strsql)
                                If rsCntMy.Read = True Then
                                    lnFileChallanID = Val(IIf(IsDBNull(rsCntMy("CID")) = True, "", rsCntMy("CID")))
                                Else
                                    lnFileChallanID = 0
                                End If
                                rsCntMy.Close()
                            End If

                        End If

                    Case "DD"
                        If blnExit = False Then

                            lnDeducteeDetailRecordNo = lnDeducteeDetailRecordNo + 1

                            ReadDeducteeDetails(arrCalan, datConsTable)

                            If blnExit = False Then

                                ' Deductee rows are saved in batches of 2000. For example, index
                                ' 1999 gives 0 and no save. Index 2000 gives 1, saves, and sets
                                ' lnSaveCntr to 1. Index 4000 gives 2 and saves again.
                                lnRowCount = Int(lnDeducteeDetailRecordNo / 2000)

                                If lnRowCount > 0 And lnSaveCntr <> lnRowCount Then
                                    Connect.UpdateDataSet(strQuery, datConsTable)
                                    lnSaveCntr = lnRowCount
                                End If
                            End If
                        End If

                End Select
            End If

            lnLineCounter = lnLineCounter + 1
        Loop

        ' Writes the deductee rows added since the last batch save.
        If blnExit = False Then
            'Update the table
            Connect.UpdateDataSet(strQuery, datConsTable)
        End If

        If blnExit = False Then
            ' Saves the deductor details and reloads both grids from the database, so the screen
            ' shows what was stored.
            SaveDeductorInfo()

            LoadChallanDetails()
            LoadAllTransaction(False)
        End If

        ' AddDeducteeToDeducteeMaster runs outside the blnExit checks.
        AddDeducteeToDeducteeMaster()

        lblStatus.Text = "File Imported Successfully"
        ' Stores the path built from TAN, year and quarter before the import, whichever file was
        ' actually read.
        strConsolidateFilePath27Q = strFilePath
        Finally
            objStreamReader.Close()
        End Try


    End Sub


End Class
