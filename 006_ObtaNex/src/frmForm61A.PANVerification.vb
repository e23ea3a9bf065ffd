' Event handlers of the Form 61A screen that track unsaved edits and run PAN verification over the
' AIR transaction grid. Text and grid handlers raise blnForm61AChanged or
' blnForm61ATransactionChange and tag column 0 of each edited row with "1". Combo and edit events
' in columns 14 and 27 clear and reload the dependent cell in the next column. The verify button
' first saves pending edits, then writes distinct PANs from the year's transaction table to
' PANList.txt in a per-machine temp folder and calls ProcessPANNew. It then reads the ValidPAN,
' InValidPANNAME and InValidPAN files back, updates TDS_DeducteeDetails, colours column 5 of the
' grid and writes Y or N into column 61.
Option Explicit On

Imports FarPoint.Win.Spread

Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Math
Imports DataGateway
Imports Newtonsoft.Json
Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

#Region "Form61A"
    ''' <summary>
    ''' Selecting all text on entry lets typing replace the whole place value at once.
    ''' </summary>
    Private Sub txtPlace_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlace.Enter
        txtPlace.SelectAll()
    End Sub
    Private Sub txtPlace_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlace.TextChanged
        ' This handler only raises the flag; btnVerifyPAN_Click reads it to decide whether
        ' SaveForm61AInfo must run before verification.
        blnForm61AChanged = True
    End Sub
    Private Sub sprTranDetail_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles sprTranDetail.Change
        ' A Tag of "1" on column 0 marks the row as edited. Every grid edit handler here sets it
        ' together with blnForm61ATransactionChange, and btnVerifyPAN_Click uses that flag to call
        ' SaveTransDetailsNew first.
        blnForm61ATransactionChange = True
        sprTranDetail_Sheet1.Cells(e.Row, 0).Tag = "1"
    End Sub

    Private Sub sprTranDetail_ClipboardPasting(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles sprTranDetail.ClipboardPasting
        blnForm61ATransactionChange = True
        ' The paste event gives no row, so every row of the pasted block, from the active row
        ' down, is tagged.
        For r As Integer = sprTranDetail_Sheet1.ActiveRowIndex To Math.Min(sprTranDetail_Sheet1.ActiveRowIndex + Split(Clipboard.GetText().TrimEnd(ControlChars.Cr, ControlChars.Lf), vbLf).Length, sprTranDetail_Sheet1.RowCount) - 1
            ' The loop bound counts the pasted lines after trailing CR and LF are trimmed, clamped
            ' to the sheet size. With the active row 3 and clipboard text of three lines ending in
            ' CRLF, rows 3 to 5 are tagged. If the sheet has only 5 rows, Min(6,5)-1 stops the
            ' loop at row 4.
            sprTranDetail_Sheet1.Cells(r, 0).Tag = "1"
        Next
    End Sub

    Private Sub sprTranDetail_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprTranDetail.ComboCloseUp
        ' On Error Resume Next makes a failing lock or lookup call skip that statement and carry
        ' on, so the active-cell moves below still run.
        On Error Resume Next
        blnForm61ATransactionChange = True
        sprTranDetail_Sheet1.Cells(e.Row, 0).Tag = "1"
        ' Column 1 is acted on only for revised returns; LockCellForUpdationMode receives the row
        ' and the text chosen in column 1.
        If e.Column = 1 And cboReturnType.Text = "Revised" Then
            LockCellForUpdationMode(e.Row, sprTranDetail_Sheet1.Cells(e.Row, 1).Text)
        End If
        ' Column 15 depends on column 14. It is blanked first so a value for the old selection
        ' does not survive. LoadDistrictSpread then gets the upper-cased column 14 text, target
        ' column 15 and the row, and focus moves on to column 15.
        If e.Column = 14 Then
            sprTranDetail_Sheet1.Cells(e.Row, 15).Text = ""
            LoadDistrictSpread(UCase(sprTranDetail_Sheet1.Cells(e.Row, 14).Text), 15, e.Row)
            sprTranDetail_Sheet1.SetActiveCell(e.Row, e.Column + 1)
        End If
        ' This is the same cascade for column 27 into column 28, except that the text is passed
        ' without UCase.
        If e.Column = 27 Then
            sprTranDetail_Sheet1.Cells(e.Row, 28).Text = ""
            LoadDistrictSpread(sprTranDetail_Sheet1.Cells(e.Row, 27).Text, 28, e.Row)
            sprTranDetail_Sheet1.SetActiveCell(e.Row, e.Column + 1)
        End If
        ' This part only moves the cursor: the listed columns advance one column right, columns 16
        ' and 18 keep focus, and any other column exits. Columns 14 and 27 fall to Case Else
        ' because they were already advanced above. Revised returns also advance from column 1.
        If cboReturnType.Text = "Original" Then
            Select Case e.Column
                Case 6, 7, 15, 17, 19, 28
                    sprTranDetail_Sheet1.SetActiveCell(e.Row, e.Column + 1)
                Case 16, 18
                Case Else : Exit Sub
            End Select
        Else
            Select Case e.Column
                Case 1, 6, 7, 15, 17, 19, 28
                    sprTranDetail_Sheet1.SetActiveCell(e.Row, e.Column + 1)
                Case 16, 18
                Case Else : Exit Sub
            End Select
        End If
    End Sub
    Private Sub sprTranDetail_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprTranDetail.ComboSelChange
        ' The row is marked changed as soon as a combo selection changes, before the list closes.
        On Error Resume Next
        blnForm61ATransactionChange = True
        sprTranDetail_Sheet1.Cells(e.Row, 0).Tag = "1"
    End Sub
    Private Sub sprTranDetail_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprTranDetail.EditChange
        On Error Resume Next
        blnForm61ATransactionChange = True
        sprTranDetail_Sheet1.Cells(e.Row, 0).Tag = "1"
        ' In original returns, an edit in column 0 passes Val of that cell to LockCellForJTP;
        ' non-numeric text gives 0.
        If e.Column = 0 And cboReturnType.Text = "Original" Then
            LockCellForJTP(e.Row, Val(sprTranDetail_Sheet1.Cells(e.Row, 0).Value))
        End If
        ' These are the same column 14 and 27 cascades as in ComboCloseUp, but the active cell
        ' stays where it is, so typing is not interrupted.
        If e.Column = 14 Then
            sprTranDetail_Sheet1.Cells(e.Row, 15).Text = ""
            LoadDistrictSpread(UCase(sprTranDetail_Sheet1.Cells(e.Row, 14).Text), 15, e.Row)
        End If
        If e.Column = 27 Then
            sprTranDetail_Sheet1.Cells(e.Row, 28).Text = ""
            LoadDistrictSpread(sprTranDetail_Sheet1.Cells(e.Row, 27).Text, 28, e.Row)
        End If
    End Sub


    Private Sub btnNilReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNilReturn.Click
        ' The flag is set before GenerateAIRTxtFile runs; nothing in this handler resets it
        ' afterwards.
        bln61ANilReturn = True
        GenerateAIRTxtFile()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnVerifyPAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerifyPAN.Click
        ' Any runtime error jumps to L1, which shows the message and resumes at L0, so the cursor
        ' and the button are restored on that path too.
        On Error GoTo L1

        Me.Cursor = Cursors.WaitCursor

        ' Pending form and grid edits are saved first so that the PAN query reads from the
        ' database what is on screen.
        If blnForm61AChanged = True Then SaveForm61AInfo()
        If blnForm61ATransactionChange = True Then SaveTransDetailsNew()

        Me.Cursor = Cursors.WaitCursor
        btnVerifyPAN.Enabled = False
        Dim strTraces As String, strMsg As String

        strMsg = "Followig Procedure will be perform with this button" & vbCrLf & vbCrLf & _
                        "1. Distinct PAN will be collected from your AIR Transaction Details excluding INVALIDPAN,PANAPPLIED, PANINVALID , PANNOTAVBL and blank PAN" & vbCrLf & vbCrLf & _
                       "2. PAN which are already verified in Transaction PAN Master will be excluded." & vbCrLf & vbCrLf & _
                       "3. PAN Verification will be done using ITD/NSDL Link provided Internet Connection is working and proper response from respective website" & vbCrLf & vbCrLf & _
                        "4. Invalid PAN or PAN which is not Verified will be auto added to Transaction PAN Master for further PAN Verification using TRACES or without TRACES Login." & _
                        "5. Invalid PAN List will be shown to you with mark with color in AIR Transaction Details." & vbCrLf & vbCrLf & _
                       "6. In case of Revised Return PAN check will be perform for records where Revision Mode is Selected." & vbCrLf & vbCrLf & _
                       "Do you want to continue?"

        ' The error tab is put back at index 2 before the prompt, even if the user then declines.
        ' It is removed again only after a verification run finds no invalid PAN.
        If tab61A.Contains(TabPage3) = False Then tab61A.TabPages.Insert(2, TabPage3)

        If MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then

            ' Each machine works in its own folder, Temp\<computer name>-1 under the startup path,
            ' which keeps the PAN files of different machines apart.
            If System.IO.Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1") = False Then System.IO.Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")

            Dim strPan As String, stName As String, strTempPan As String, bln8BPan As Boolean
            ' The table name follows the financial-year label with hyphens turned into
            ' underscores; a label of 2016-17 gives AIR_Form_61A_Trans_Detail_2016_17.
            Dim stAIRTransDetail8B As String = "AIR_Form_61A_Trans_Detail_" & lblFY.Text.Replace("-", "_")

            CheckAIR_Form_61A_Trans_Detail_Table()

            ' Both queries drop placeholder PAN values and any PAN already marked PANVerified=1
            ' for form 61A in TDS_DeducteeDetails. Revised returns also keep only rows whose
            ' RevisionMode is Update or Add. Ordering by TPPAN places repeats of one PAN next to
            ' each other.
            If cboReturnType.Text = "Original" Then
                strTraces = "Select Distinct TPPAN,TPName From " & stAIRTransDetail8B & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "'  And TPPAN NOT IN ('INVALIDPAN','PANAPPLIED','PANINVALID','','PANNOTAVBL')  And TPPAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & lnAssesseeNo & " And FormNo='61A' And PANVerified=1)  order by TPPAN "
            Else
                strTraces = "Select Distinct TPPAN,TPName From " & stAIRTransDetail8B & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "'  And RevisionMode IN ('Update','Add') And TPPAN NOT IN ('INVALIDPAN','PANAPPLIED','PANINVALID','','PANNOTAVBL')  And TPPAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & lnAssesseeNo & " And FormNo='61A' And PANVerified=1)  order by TPPAN "
            End If

            ' objFSO is a late-bound Scripting.FileSystemObject used to read the result files line
            ' by line; the mode value 1 passed to OpenTextFile opens them for reading.
            Dim objFSO = CreateObject("Scripting.FileSystemObject"), strInvalidPanlist As String

            ' Old files are deleted so that a ValidPAN.txt or InValidPAN.txt left by an earlier
            ' run cannot be read as this run's response.
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
                My.Computer.FileSystem.DeleteFile(foundFile)
            Next

            strInvalidPanlist = ""
            strTempPan = ""

            ' The SQL Server and MySQL branches differ only in reader type; both write PANList.txt
            ' through file number 3.
            If blnIsMySql = False Then
                Dim dR As SqlDataReader

                'For Traces
                dR = Connect.GetReader(strTraces)
                FileOpen(3, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\PANList.txt", OpenMode.Output)
                While dR.Read
                    ' DBNull values become empty strings before trimming, so a null PAN or name
                    ' does not throw here.
                    strPan = Trim(IIf(IsDBNull(dR("TPPAN")) = True, "", dR("TPPAN")))
                    stName = Trim(IIf(IsDBNull(dR("TPName")) = True, "", dR("TPName")))

                    lblStatus.Text = "AIR Transaction : Collecting PAN Record :" & strPan
                    Application.DoEvents()

                    ' Because the rows come sorted by PAN, comparing with the previous PAN keeps
                    ' only the first row seen for each PAN. Rows (P1,X), (P1,Y), (P2,Z) write P1-X
                    ' and P2-Z. PANs failing CheckPan are not written to the file; each is
                    ' appended to the invalid list as ^PAN.
                    If strPan <> strTempPan Then
                        strTempPan = strPan : bln8BPan = False
                        If CheckPan(strPan) Then
                            PrintLine(3, strPan & "-" & stName)
                        Else
                            strInvalidPanlist = strInvalidPanlist & "^" & strPan
                        End If
                    End If
                End While
                dR.Close()
            Else
                Dim dRS As MySql.Data.MySqlClient.MySqlDataReader
                dRS = Connect.GetReaderMysql(strTraces)

                'For Traces
                FileOpen(3, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\PANList.txt", OpenMode.Output)
                While dRS.Read
                    strPan = Trim(IIf(IsDBNull(dRS("TPPAN")) = True, "", dRS("TPPAN")))
                    stName = Trim(IIf(IsDBNull(dRS("TPName")) = True, "", dRS("TPName")))

                    lblStatus.Text = "AIR Transaction : Collecting PAN Record :" & strPan
                    Application.DoEvents()

                    ' This branch uses the same de-duplication and CheckPan split as the SQL
                    ' Server branch.
                    If strPan <> strTempPan Then
                        strTempPan = strPan : bln8BPan = False
                        If CheckPan(strPan) Then
                            PrintLine(3, strPan & "-" & stName)
                        Else
                            strInvalidPanlist = strInvalidPanlist & "^" & strPan
                        End If
                    End If
                End While
                dRS.Close()
            End If

            ' File number 3 is closed before ProcessPANNew is called, so PANList.txt is fully
            ' written by then.
            FileClose(3)

            lblStatus.Text = "PAN File submitted : Waiting Response..."

            ' The result files are read only when ProcessPANNew(True) returns True. On False, no
            ' master update or grid colouring happens, yet the status still ends as completed.
            If ProcessPANNew(True) = True Then
                lblStatus.Text = "PAN File : Response Received"

                strPan = "" : Dim strTxtFile, strDiffName As String
                'OpenTextFile
                If Dir(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\ValidPAN.txt", FileAttribute.Directory) <> "" Then
                    Dim dt As New DataTable

                    strTraces = "Select ID,AssesseeNo, FormNo,PAN,DeducteeName,PANVerified From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='61A' "
                    dt = Connect.GetTable(strTraces)

                    Dim dRow As DataRow, mfile As Object
                    'OpenTextFile
                    mfile = objFSO.OpenTextFile(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\ValidPAN.txt", 1, 0)

                    Do While Not mfile.AtEndOfStream
                        strTxtFile = mfile.ReadLine
                        strPan = strTxtFile
                        If strPan <> "" Then
                            ' Each line holds the ten-character PAN, one separator character, then
                            ' the name. Left(…,10) gives the PAN and Mid(…,12) gives the name from
                            ' character 12 onward.
                            strDiffName = Mid(strPan, 12)
                            If dt.Select("PAN = '" & Microsoft.VisualBasic.Left(strPan, 10) & "'").Length = 0 Then
                                dRow = dt.NewRow
                            Else
                                dRow = dt.Select("PAN = '" & Microsoft.VisualBasic.Left(strPan, 10) & "'")(0)
                            End If

                            Application.DoEvents()
                            lblStatus.Text = "Updating Master for verified PAN :" & Microsoft.VisualBasic.Left(strPan, 10)
                            dRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dRow("PAN") = Microsoft.VisualBasic.Left(strPan, 10)
                            dRow("DeducteeName") = strDiffName
                            dRow("PANVerified") = 1
                            dRow("FormNo") = "61A"
                            ' This check runs after the row is filled. A new row is still absent
                            ' from the table and is added here, while a row found earlier is
                            ' already in the table and has only been edited.
                            If dt.Select("PAN = '" & Microsoft.VisualBasic.Left(strPan, 10) & "'").Length = 0 Then
                                dt.Rows.Add(dRow)
                            End If
                        End If
                    Loop

                    mfile.close()
                    Connect.UpdateDataSet(strTraces, dt)
                    dt.Dispose()
                End If

                ' This is the same merge as for ValidPAN.txt, but these PANs are stored with
                ' PANVerified 0, so a master row already verified is reset to unverified if its
                ' PAN appears here.
                If Dir(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\InValidPANNAME.txt", FileAttribute.Directory) <> "" Then
                    Dim dt1 As New DataTable

                    strTraces = "Select ID,AssesseeNo, FormNo,PAN,DeducteeName,PANVerified From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='61A' "
                    CheckDatabaseConnection()
                    dt1 = Connect.GetTable(strTraces)

                    Dim dRow As DataRow, mfile As Object
                    'OpenTextFile
                    mfile = objFSO.OpenTextFile(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\InValidPANNAME.txt", 1, 0)

                    Do While Not mfile.AtEndOfStream
                        strTxtFile = mfile.ReadLine
                        strPan = strTxtFile
                        If strPan <> "" Then
                            strDiffName = Mid(strPan, 12)
                            If dt1.Select("PAN = '" & Microsoft.VisualBasic.Left(strPan, 10) & "'").Length = 0 Then
                                dRow = dt1.NewRow
                            Else
                                dRow = dt1.Select("PAN = '" & Microsoft.VisualBasic.Left(strPan, 10) & "'")(0)
                            End If

                            Application.DoEvents()
                            lblStatus.Text = "Updating Master for verified PAN :" & Microsoft.VisualBasic.Left(strPan, 10)
                            dRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dRow("PAN") = Microsoft.VisualBasic.Left(strPan, 10)
                            dRow("DeducteeName") = strDiffName
                            dRow("PANVerified") = 0
                            dRow("FormNo") = "61A"
                            If dt1.Select("PAN = '" & Microsoft.VisualBasic.Left(strPan, 10) & "'").Length = 0 Then
                                dt1.Rows.Add(dRow)
                            End If
                        End If
                    Loop

                    mfile.close()
                    Connect.UpdateDataSet(strTraces, dt1)
                    dt1.Dispose()

                End If


                Dim objReadFile
                ' Lines are appended exactly as read, with no ^ added, so the Split below
                ' separates them only where the file's own lines carry a caret.
                If Dir(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\InValidPAN.txt", FileAttribute.Directory) <> "" Then
                    objReadFile = objFSO.OpenTextFile(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\InValidPAN.txt", 1, 0)
                    Do While Not objReadFile.AtEndOfStream
                        Dim strLine As String = objReadFile.ReadLine
                        strInvalidPanlist = strInvalidPanlist & strLine
                        Application.DoEvents()
                    Loop
                    objReadFile.Close()
                End If

                lblStatus.Text = ""
                If strInvalidPanlist <> "" Then
                    Dim chrFirst() As String, lnFirst As Long, lnUBound As Long
                    ' A list built from CheckPan failures starts with ^, so the first Split
                    ' element is empty. For ^P1^P2 the parts are empty, P1 and P2, so lnUBound is
                    ' 3. The sheet then gets 5 rows: row 0 holds the heading and rows 1 to 3 hold
                    ' the parts.
                    chrFirst = Split(strInvalidPanlist, "^")
                    lnUBound = chrFirst.Length()

                    sprError_Sheet1.Cells(0, 0).Text = "Following are the Invalid PAN or PAN Not Verified List in AIR Transaction Details "
                    sprError_Sheet1.RowCount = lnUBound + 2
                    For lnFirst = 0 To lnUBound - 1
                        sprError_Sheet1.Cells(lnFirst + 1, 0).Text = chrFirst(lnFirst)
                    Next
                    txtError.Text = "Following are the Invalid PAN List in AIR Transaction Details " & vbCrLf & vbCrLf & Replace(strInvalidPanlist, "^", vbCrLf) & vbCrLf

                    ' Column 5 holds each row's PAN. InStr is a case-insensitive substring test
                    ' against the whole list. An empty cell counts as found, because InStr returns
                    ' the start position for an empty search string, so such a row is marked pink
                    ' with N.
                    For lnFirst = 0 To sprTranDetail_Sheet1.NonEmptyRowCount - 1
                        Application.DoEvents()
                        lblStatus.Text = "AIR Transaction - Marking Color in Row :" & (lnFirst + 1)
                        If InStr(1, strInvalidPanlist, sprTranDetail_Sheet1.Cells(lnFirst, 5).Text, CompareMethod.Text) = 0 Then
                            ' For PANs not in the list, placeholder values turn pink with N. In
                            ' revised returns, only Add or Update rows turn green with Y and other
                            ' rows are left unchanged; in original returns, every other row turns
                            ' green with Y.
                            Select Case UCase(Trim(sprTranDetail_Sheet1.Cells(lnFirst, 5).Text))
                                Case "INVALIDPAN", "PANAPPLIED", "PANNOTAVBL", "PANINVALID"
                                    sprTranDetail_Sheet1.Cells(lnFirst, 5).BackColor = Color.LightPink
                                    sprTranDetail_Sheet1.Cells(lnFirst, 61).Text = "N"
                                Case Else
                                    If cboReturnType.Text = "Revised" Then
                                        If sprTranDetail_Sheet1.Cells(lnFirst, 1).Text = "Add" Or sprTranDetail_Sheet1.Cells(lnFirst, 1).Text = "Update" Then
                                            sprTranDetail_Sheet1.Cells(lnFirst, 5).BackColor = Color.PaleGreen
                                            sprTranDetail_Sheet1.Cells(lnFirst, 61).Text = "Y"
                                        End If
                                    Else
                                        sprTranDetail_Sheet1.Cells(lnFirst, 5).BackColor = Color.PaleGreen
                                        sprTranDetail_Sheet1.Cells(lnFirst, 61).Text = "Y"
                                    End If
                            End Select
                        Else
                            sprTranDetail_Sheet1.Cells(lnFirst, 5).BackColor = Color.LightPink
                            sprTranDetail_Sheet1.Cells(lnFirst, 61).Text = "N"
                        End If
                    Next
                Else
                    txtError.Text = ""

                    ' With no invalid PAN, each row is coloured by its own value alone. In revised
                    ' returns, any row with non-blank column 1 text is marked green, not only Add
                    ' and Update rows.
                    For lnFirst As Integer = 0 To sprTranDetail_Sheet1.NonEmptyRowCount - 1
                        Application.DoEvents()
                        lblStatus.Text = "AIR Transaction : Marking Color in Row :" & lnFirst + 1
                        Select Case UCase(Trim(sprTranDetail_Sheet1.Cells(lnFirst, 5).Text))
                            Case "INVALIDPAN", "PANAPPLIED", "PANNOTAVBL", "PANINVALID"
                                sprTranDetail_Sheet1.Cells(lnFirst, 5).BackColor = Color.LightPink
                                sprTranDetail_Sheet1.Cells(lnFirst, 61).Text = "N"
                            Case Else
                                If cboReturnType.Text = "Revised" Then
                                    If sprTranDetail_Sheet1.Cells(lnFirst, 1).Text.Trim <> "" Then
                                        sprTranDetail_Sheet1.Cells(lnFirst, 5).BackColor = Color.PaleGreen
                                        sprTranDetail_Sheet1.Cells(lnFirst, 61).Text = "Y"
                                    End If
                                Else
                                    sprTranDetail_Sheet1.Cells(lnFirst, 5).BackColor = Color.PaleGreen
                                    sprTranDetail_Sheet1.Cells(lnFirst, 61).Text = "Y"
                                End If
                        End Select
                    Next
                End If

                ' The tab showing txtError stays and is selected when something was reported;
                ' otherwise it is removed, undoing the insertion made before the prompt.
                If txtError.Text <> "" Then
                    tab61A.SelectTab(TabPage3)
                Else
                    tab61A.TabPages.Remove(TabPage3)
                End If

                If txtError.Text = "" Then
                    MsgBox("Congratulation All PAN Verified excluding INVALIDPAN, PANAPPLIED, PANINVALID and PANNOTAVBL", vbInformation)
                Else
                    ' Choosing Yes opens the master through btnDeducteeMaster_Click, then repeats
                    ' the L0 clean-up inline before returning.
                    If MsgBox("Invalid PAN or PAN which are not verified in Transaction Party PAN Master found in your AIR Transaction. PAN can be verified in Deductee Master with Following Steps : " & vbCrLf & _
                         "1. Open Deductee Master / Transaction Party PAN Master" & vbCrLf & _
                          "2. Do PAN Verification using Bulk PAN Verification button of without TRACES Login.  If it not works then do steps 3 and 4 otherwise follow steps 5 and 6 " & vbCrLf & _
                         "3. Login to TRACES by using Login TRACES button and enter the captcha and submitt it. After that minimize the Internet Explorer." & vbCrLf & _
                         "4. Click on PAN Verification button for PAN Verification." & vbCrLf & _
                         "5. After PAN Verification complted Save the Deductee Master / Transaction Party PAN Master and close it" & vbCrLf & _
                         "6. Now open the AIR Return Form and Click on PAN Verification it will check verified PAN in Transaction Party PAN Master and mark PAN which is not verified in Red color." & vbCrLf & _
                         "Do you want to open Transaction Party PAN Master?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
                        btnDeducteeMaster_Click(sender, e)
                        btnVerifyPAN.Enabled = True
                        Me.Cursor = Cursors.Default
                        lblStatus.Text = "PAN Verification Completed"
                        Exit Sub
                    End If
                End If

            End If

            ' This status is reached both after a completed verification and when ProcessPANNew
            ' returned False.
            lblStatus.Text = "PAN Verification Completed"
        End If

L0:
        Me.Cursor = Cursors.Default
        btnVerifyPAN.Enabled = True
        Exit Sub
L1:
        ' Resume L0 clears the error and runs the same clean-up as the normal exit.
        MsgBox("Error at frmForm61A : btnVerifyPAN_Click " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub

#End Region

End Class
