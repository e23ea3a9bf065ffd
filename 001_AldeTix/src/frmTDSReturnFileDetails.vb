' Keeps one assessee's register of TDS return filings for one financial year in a FarPoint
' spreadsheet bound to the TDS_ReturnDetails table, and lets the user edit, save, delete, print
' and export it. Rows can also be filled from four other sources: an Excel template,
' acknowledgement PDFs parsed by clsReadAckPdF, a TRACES statement-status page read through
' browser automation, and filed-form data fetched through TaxProUtility. Each of those paths
' writes to TDS_ReturnDetails and then calls LoadReturnDetails, which rebuilds the grid and its
' button cells. Every handler therefore relies on the column positions fixed by that method's
' query. The grid paths take the assessee from lblAssesseeNo, the PDF, TRACES and API paths use
' lnAssesseeNo, and the Excel import resolves it from each row's TAN.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.IO
Imports Microsoft
Imports TPITTDSTools

Public Class frmTDSReturnFileDetails
    Dim dtRetDetails As DataTable
    Dim strSQL As String
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        ' Resets the shared TaxPro_TDS flag before closing so it is not left raised after this
        ' form is gone.
        TaxPro_TDS.blnCallFromReturnDetails = False
        Me.Close()
    End Sub
    Private Sub frmTDSReturnFileDetails_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        On Error GoTo L1
        ' Background and button images are borrowed from frmAssesseeIndex so this form matches it;
        ' the hover handlers below swap each button between that button's Image and
        ' BackgroundImage.
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Me.BackColor = frmAssesseeIndex.BackColor
        cboFY.Items.AddRange(strFYList)
        ' Starts on the FY selected in frmAssesseeIndex; if this text selects a list item,
        ' cboFY_SelectedIndexChanged may load the grid before the explicit call below.
        cboFY.Text = frmAssesseeIndex.cboFY.Text
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnImportExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnUpdateStatus.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        ' Keeps the grid 50 pixels narrower than the form.
        sprReturnDetails.Width = Me.Width - 50
        Call LoadReturnDetails()
        ' The assessee name is appended after the grid loads; any error above jumps to L1, shows
        ' the message and resumes at L0, so the title is left unchanged if loading fails.
        Me.Text = Me.Text & "- " & strAssesseeName
L0:
        Exit Sub
L1:
        MsgBox("frmTDSReturnFileDetails - frmTDSReturnFileDetails_Load  :" & vbCrLf & Err.Description)
        Resume L0
    End Sub
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim drow As DataRow
        Dim strSQL, strTName, strRefRcptNo As String
        Dim dttrans As DataTable
        Dim blnAdd As Boolean
        Dim RRno As Long
        ' Disabled for the duration of the save so a second click cannot start another pass over
        ' the same rows.
        btnSave.Enabled = False
        ' Loads the same assessee/FY slice the grid shows, so each loaded grid ID should be
        ' present in dttrans; an ID missing from it makes Select return an empty array and the (0)
        ' index throws.
        strSQL = "Select * From TDS_ReturnDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FY ='" & cboFY.Text & "'"
        dttrans = Connect.GetTable(strSQL)
        ' Walks rows only up to the last non-empty one, so the blank rows appended by
        ' LoadReturnDetails are skipped unless the user typed in them.
        For i = 0 To sprReturnDetails_Sheet1.NonEmptyRowCount - 1

            ' Val turns an empty ID cell into 0, marking a row the user typed as new; a loaded row
            ' carries its database ID.
            RRno = Val(sprReturnDetails_Sheet1.Cells(i, 0).Value) 'record no
            If RRno = 0 Then                            'Check for New Rrecord or an Update
                blnAdd = True
                drow = dttrans.NewRow()
            Else
                blnAdd = False
                drow = dttrans.Select("ID=" & RRno)(0)
            End If
            drow("AssesseeNo") = Val(lblAssesseeNo.Text)
            drow("FY") = cboFY.Text
            ' Grid columns map by position to the query in LoadReturnDetails; columns 9 to 11 hold
            ' the receipt buttons and status and are not written back here, so the receipt copy is
            ' changed only by the button and menu handlers.
            drow("TDSForm") = sprReturnDetails_Sheet1.Cells(i, 1).Value
            drow("Quarter") = sprReturnDetails_Sheet1.Cells(i, 2).Text
            drow("ReturnStatus") = sprReturnDetails_Sheet1.Cells(i, 3).Text
            drow("AckNo") = sprReturnDetails_Sheet1.Cells(i, 4).Text
            drow("ReturnDate") = sprReturnDetails_Sheet1.Cells(i, 5).Text
            drow("ReceiptNo") = sprReturnDetails_Sheet1.Cells(i, 6).Text
            drow("CorrectionType") = sprReturnDetails_Sheet1.Cells(i, 7).Text
            drow("Remarks") = sprReturnDetails_Sheet1.Cells(i, 8).Text
            drow("TRACESReturnStatus") = sprReturnDetails_Sheet1.Cells(i, 12).Text
            drow("TRACESStatusAsOn") = sprReturnDetails_Sheet1.Cells(i, 13).Text
            drow("TRACESRemarks") = sprReturnDetails_Sheet1.Cells(i, 14).Text
            ' A row from NewRow must be added to the table to be saved, while a row taken from
            ' Select already belongs to it and only needs its values changed.
            If blnAdd Then
                dttrans.Rows.Add(drow)
            End If
        Next
        ' Passes the same select text so Connect.UpdateDataSet can write the added and edited rows
        ' of dttrans back; the grid is then reloaded and the form closes.
        Connect.UpdateDataSet(strSQL, dttrans)
        LoadReturnDetails()
        Me.Close()
        btnSave.Enabled = True
    End Sub
    Public Sub LoadReturnDetails()
        Dim drow As DataRow
        Dim i As Integer
        Dim dtTemp As DataTable
        Dim strSQL As String

        Cursor.Current = Cursors.WaitCursor
        ' Two empty literal columns sit at positions 9 and 11 as placeholders for button cells,
        ' with ReceiptStatus between them at 10. The rest are 0 ID, 1 form, 2 quarter, 3 return
        ' status, 4 ack no, 5 return date, 6 receipt no, 7 correction type, 8 remarks, and 12 to
        ' 14 TRACES status, status date and remarks. Every other handler reads cells by these
        ' indexes.
        strSQL = "Select ID,TDSForm,Quarter,ReturnStatus,AckNo,ReturnDate,ReceiptNo,CorrectionType,Remarks,'',ReceiptStatus,'',TRACESReturnStatus,TRACESStatusAsOn,TRACESRemarks From TDS_ReturnDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FY ='" & cboFY.Text & "' Order by ID"
        dtTemp = Connect.GetTable(strSQL)
        ' Clearing rows first drops the old button cell types and row colours before the new table
        ' is bound.
        sprReturnDetails_Sheet1.Rows.Count = 0
        sprReturnDetails.DataSource = dtTemp


        ' Ten blank rows follow the bound data for typing new entries, which btnSave_Click treats
        ' as new because they have no ID.
        sprReturnDetails_Sheet1.Rows.Count = sprReturnDetails_Sheet1.Rows.Count + 10

        Dim btn As New ButtonCellType
        btn.ButtonColor = Color.PaleGreen
        btn.Text = "Open"
        Dim btnSave As New ButtonCellType
        btnSave.Text = "Save"
        ' Column 11 becomes an "Open" button when column 10 says a receipt PDF is stored,
        ' otherwise a "Save" button for attaching one; the two ButtonCellType objects are shared
        ' by all rows.
        For i = 0 To sprReturnDetails_Sheet1.NonEmptyRowCount - 1
            If sprReturnDetails_Sheet1.Cells(i, 10).Text = "Open" Then
                sprReturnDetails_Sheet1.Cells(i, 11).CellType = btn
            Else
                sprReturnDetails_Sheet1.Cells(i, 11).CellType = btnSave
            End If
            ' Highlights rows whose TRACES status, as written by UpdateReturnFileDetails, is
            ' exactly "Processed Without Defaults".
            If sprReturnDetails_Sheet1.Cells(i, 12).Text = "Processed Without Defaults" Then
                sprReturnDetails_Sheet1.Rows(i).BackColor = Color.PaleGreen

            End If
        Next
    End Sub

    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        ' PrintSpreadSheet receives a header naming the FY; the /c and /n sequences are passed to
        ' that helper as they stand.
        Call PrintSpreadSheet(sprReturnDetails, strAssesseeName, "/cTDS Return File Details for F.Y. " & cboFY.Text & "/n")
L0:
        Exit Sub
L1:
        MsgBox("frmTDSReturnFileDetails - btnPreview_Click  :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    Private Sub btnExportToExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnExportToExcel.Click
        On Error GoTo L1
        Call ExportSpreadsheetToExcel(sprReturnDetails)
L0:
        Exit Sub
L1:
        MsgBox("frmTDSReturnFileDetails - btnExportToExcel_Click  :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    Private Sub sprReturnDetails_ButtonClicked(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprReturnDetails.ButtonClicked
        Dim retrecId As Long
        ' Column 0 holds the record ID; Val gives 0 for a blank row, which the column 11 branch
        ' uses to choose between updating a stored record and creating one from the PDF.
        retrecId = Val(sprReturnDetails_Sheet1.Cells(e.Row, 0).Value)
        ' Both button columns use column 10 as the receipt state: empty means no stored PDF,
        ' "Open" means ReceiptCopy holds one.
        If e.Column = 9 Then
            If sprReturnDetails_Sheet1.Cells(e.Row, 10).Text = "" Then
                ' The cell becomes an "Open" button only when OnLineUploadByChrome returns True.
                If OnLineUploadByChrome(e.Row) Then
                    Dim btn As New ButtonCellType
                    btn.ButtonColor = Color.PaleGreen
                    btn.Text = "Open"
                    sprReturnDetails_Sheet1.Cells(e.Row, 9).CellType = btn
                    sprReturnDetails_Sheet1.Cells(e.Row, 10).Text = "Open"
                End If
            ElseIf sprReturnDetails_Sheet1.Cells(e.Row, 10).Text = "Open" Then
                Dim dt As DataTable
                Dim strSql As String
                Dim dr As DataRow
                Dim strArr() As Byte
                ' Reads only the binary column for this ID; dt.Rows(0) needs the ID to exist,
                ' which holds for rows loaded from the table.
                strSql = "Select ReceiptCopy from TDS_ReturnDetails Where ID =" & retrecId.ToString
                dt = Connect.GetTable(strSql)
                dr = dt.Rows(0)
                ' A null or empty ReceiptCopy converts to an empty string, so nothing is written
                ' or opened.
                If dr("ReceiptCopy").ToString <> "" Then
                    strArr = dr("ReceiptCopy")
                    Dim Upperbound As Long
                    Dim fs As FileStream = Nothing
                    Dim dirpath As String
                    ' UBound gives the last index, so Upperbound + 1 below is the byte count: a
                    ' 1,000-byte PDF has UBound 999 and all 1,000 bytes are written.
                    Upperbound = UBound(strArr)
                    ' Always writes Receipt.pdf in a per-computer folder under the application's
                    ' Temp directory. The old file is deleted first because OpenOrCreate does not
                    ' truncate, and a shorter new PDF would otherwise keep trailing bytes from the
                    ' earlier one.
                    dirpath = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\Receipt.pdf"
                    If Not Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1") Then
                        Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
                    End If
                    If System.IO.File.Exists(dirpath) Then
                        My.Computer.FileSystem.DeleteFile(dirpath)
                    End If
                    fs = New FileStream(dirpath, FileMode.OpenOrCreate, FileAccess.Write)
                    fs.Write(strArr, 0, Upperbound + 1)
                    fs.Close()
                    ' Explorer opens the written file with the system's default PDF handler.
                    Shell("explorer " & dirpath, AppWinStyle.MaximizedFocus)
                End If
            End If
        ElseIf e.Column = 11 Then
            ' With no stored receipt the user picks an acknowledgement PDF. From the uses below,
            ' the array from clsReadAckPdF.ImportFile holds 0 receipt no, 1 ack no, 2 form, 3 FY
            ' start, 4 quarter, 5 return status and 6 date.
            If sprReturnDetails_Sheet1.Cells(e.Row, 10).Text = "" Then
                Dim ofd As New OpenFileDialog
                ofd.DefaultExt = ".pdf"
                ofd.Filter = "PDF File (*.pdf)|*.pdf"
                ' Cancelling the dialog leaves the row untouched.
                If ofd.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                Dim MyFilePath As String = ofd.FileName
                Dim ReadAckPdF As New clsReadAckPdF
                Dim strArrData() As String
                strArrData = ReadAckPdF.ImportFile(MyFilePath)
                Dim dt As DataTable
                Dim dr As DataRow
                Dim strSql As String
                ' For a blank row retrecId is 0, so this query returns no rows but still gives dt
                ' the table's columns for the NewRow below.
                strSql = "Select * from TDS_ReturnDetails Where ID =" & retrecId.ToString
                dt = Connect.GetTable(strSql)
                ' An existing record gets the PDF bytes and the status "Open" saved at once,
                ' without waiting for btnSave_Click.
                If retrecId > 0 Then

                    Dim FileData() As Byte = System.IO.File.ReadAllBytes(MyFilePath)
                    dr = dt.Rows(0)
                    dr("ReceiptCopy") = FileData
                    dr("ReceiptStatus") = "Open"
                    Connect.UpdateDataSet(strSql, dt)
                    Dim btn As New ButtonCellType
                    btn.ButtonColor = Color.PaleGreen
                    btn.Text = "Open"
                    sprReturnDetails_Sheet1.Cells(e.Row, 11).CellType = btn
                    sprReturnDetails_Sheet1.Cells(e.Row, 10).Text = "Open"
                    ' The date and acknowledgement number from the PDF go only into the grid; they
                    ' reach the database when the user later presses Save.
                    If strArrData.Length > 4 Then
                        sprReturnDetails_Sheet1.Cells(e.Row, 5).Text = strArrData(6)
                        sprReturnDetails_Sheet1.Cells(e.Row, 4).Text = strArrData(1)
                    End If
                Else
                    Dim strFY As String
                    ' Val of the first four characters of element 3 gives the starting year; for a
                    ' value starting "2023", strFY becomes "2023-2024", the format held in cboFY.
                    strFY = Val(Microsoft.VisualBasic.Left(strArrData(3), 4))
                    strFY = strFY.ToString() & "-" & (Val(strFY) + 1).ToString

                    Dim FileData() As Byte = System.IO.File.ReadAllBytes(MyFilePath)
                    dr = dt.NewRow()
                    ' The new record is filed under lnAssesseeNo and the FY read from the PDF,
                    ' which need not be the FY on screen; "Form " is stripped from the form text.
                    dr("AssesseeNo") = lnAssesseeNo.ToString
                    dr("FY") = strFY.ToString
                    dr("TDSForm") = strArrData(2).Replace("Form ", "")
                    dr("Quarter") = strArrData(4)
                    dr("AckNo") = strArrData(1)
                    dr("ReturnDate") = strArrData(6)
                    dr("ReceiptNo") = strArrData(0)
                    dr("ReceiptCopy") = FileData
                    dr("ReceiptStatus") = "Open"
                    dr("ReturnStatus") = strArrData(5)

                    dt.Rows.Add(dr)
                    Connect.UpdateDataSet(strSql, dt)
                    ShowMessage("File Saved Successfully on Tax.Year.")
                    ' If the PDF's FY is already shown, the grid reloads directly; otherwise cboFY
                    ' switches to that year and reloads through cboFY_SelectedIndexChanged when
                    ' the text selects a list item.
                    If cboFY.Text = strFY Then
                        Call LoadReturnDetails()
                    Else
                        cboFY.Text = strFY
                    End If

                End If

            ElseIf sprReturnDetails_Sheet1.Cells(e.Row, 10).Text = "Open" Then
                Dim dt As DataTable
                Dim strSql As String
                Dim dr As DataRow
                Dim strArr() As Byte
                strSql = "Select ReceiptCopy from TDS_ReturnDetails Where ID =" & retrecId.ToString
                dt = Connect.GetTable(strSql)
                dr = dt.Rows(0)
                If dr("ReceiptCopy").ToString <> "" Then
                    strArr = dr("ReceiptCopy")
                    Dim Upperbound As Long
                    Dim fs As FileStream = Nothing
                    Dim dirpath As String
                    Upperbound = UBound(strArr)
                    dirpath = Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\Receipt.pdf"
                    If Not Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1") Then
                        Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
                    End If
                    If System.IO.File.Exists(dirpath) Then
                        My.Computer.FileSystem.DeleteFile(dirpath)
                    End If
                    fs = New FileStream(dirpath, FileMode.OpenOrCreate, FileAccess.Write)
                    fs.Write(strArr, 0, Upperbound + 1)
                    fs.Close()
                    Shell("explorer " & dirpath, AppWinStyle.MaximizedFocus)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drives a browser through DriverForAutomation to log into the income-tax e-filing portal and
    ''' open its e-File menu. The TAN and e-filing password come from frmAssesseeIndex, and
    ''' downloads go to the application's Download folder. If the browser's URL becomes empty in
    ''' either wait loop, the driver is disposed and False is returned.
    ''' </summary>
    Public Function OnLineUploadByChrome(ByVal rowno As Object) As Boolean
        Dim dwTDS As DriverForAutomation
        OnLineUploadByChrome = False
        Dim dirpath As String = Application.StartupPath & "\Download\"
        ' Existing PDFs in the download folder are deleted first so that it holds only PDFs
        ' downloaded after this point.
        If Not Directory.Exists(Application.StartupPath & "\Download\") Then
            Directory.CreateDirectory(Application.StartupPath & "\Download\")
        End If
        Dim di As New IO.DirectoryInfo(dirpath)
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        For Each fi As IO.FileInfo In aryFi
            If fi.Extension = ".pdf" Then
                fi.Delete()
            End If
        Next
        ' Falls back to Chrome when no browser is configured; the shared strWebbrowser keeps this
        ' value afterwards.
        If strWebbrowser = vbNullString Then strWebbrowser = "Chrome"
        dwTDS = New DriverForAutomation(strWebbrowser, dirpath)
        dwTDS.Navigate("https://eportal.incometax.gov.in/iec/foservices/#/login")
        Application.DoEvents()
        ' Fixed sleeps between steps give each page time to render before the next element is
        ' looked up.
        System.Threading.Thread.Sleep(400)

        dwTDS.WaitForElementById("panAdhaarUserId", 30)
        System.Threading.Thread.Sleep(100)
        dwTDS.ClickById("panAdhaarUserId")
        dwTDS.PerformsendKeysById("panAdhaarUserId", frmAssesseeIndex.txtTAN.Text)
        System.Threading.Thread.Sleep(200)
        dwTDS.ClickByXpath("//*[@id='maincontentid']/app-login/div/app-login-page/div/div[2]/div[1]/div[2]/button")
        ' Busy-waits, pumping UI messages, until the URL reaches the password step; an empty URL
        ' stops the login, disposes the driver and returns False.
        While Not dwTDS.Url.Contains("password")
            If dwTDS.Url = "" Then
                dwTDS.DisposeForDriver(strWebbrowser)
                Return False
            End If
            Application.DoEvents()
        End While
        System.Threading.Thread.Sleep(300)
        ' Clicks the checkbox element under passwordCheckBox before typing the password and
        ' submitting it with Enter.
        dwTDS.ClickByXpath("//*[@id='passwordCheckBox']/label/div")
        System.Threading.Thread.Sleep(500)
        dwTDS.PerformsendKeysById("loginPasswordField", frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text)
        System.Threading.Thread.Sleep(1500)
        dwTDS.SelectAndSendEnterkey("loginPasswordField")
        ' Loops until the dashboard URL appears. On each pass it dismisses the active-session
        ' popup, the welcome screen or the access-denied page when their text or URL shows. The
        ' XPaths depend on the portal's page layout.
        While Not dwTDS.Url.Contains("dashboard")

            If dwTDS.GetContent("body").ToString.Contains("session is currently active") Then
                dwTDS.ClickByXpath("//*[@id='loginMaxAttemptsPopup']/div/div/div[3]/button[2]")
            End If
            If dwTDS.Url.Contains("welcomeScreen") Then dwTDS.ClickByXpath("//*[@id='maincontentid']/app-dashboard-welcome-screen/div/div/button[1]")
            If dwTDS.Url = "" Then
                dwTDS.DisposeForDriver(strWebbrowser)
                Return False
            End If
            Application.DoEvents()
            If dwTDS.GetContent("body").ToString.Contains("Access Denied!") Then dwTDS.ClickByXpath("/html/body/app-root/div[1]/div[4]/app-access-denied/div/div/div[2]/div[3]/a")
        End While
        System.Threading.Thread.Sleep(400)
        ' Three menu clicks follow the dashboard, each with a 400 ms pause, and then the driver is
        ' disposed.
        dwTDS.ClickByXpath("//*[@id='e-File']/span")
        System.Threading.Thread.Sleep(400)
        dwTDS.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[1]/span/div/button/span")
        System.Threading.Thread.Sleep(400)
        dwTDS.ClickByXpath("/html/body/div[2]/div[3]/div/div/div/span[2]/span/button/span")
        System.Threading.Thread.Sleep(400)

        dwTDS.DisposeForDriver("Chrome")
    End Function
    Private Sub btnImportExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnImportExcel.Click
        On Error GoTo L1
        Dim strWPFile As String
        Dim fis As New OpenFileDialog
        fis.Filter = "TDS Return File Details Excel Template (*.xls)| *.xls"
        fis.FilterIndex = 1
        If fis.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        strWPFile = fis.FileName
        ' Loads the chosen workbook into sprImport, whose first sheet SaveImportedTransaction
        ' reads.
        If sprImport.OpenExcel(strWPFile) Then
            SaveImportedTransaction()
        Else
            MsgBox("Import did not succeed.")
        End If
L0:
        Exit Sub
L1:

        MsgBox("frmTDSReturnFileDetails - btnImportExcel_Click" & vbCrLf & Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Upserts rows from sprImport's first sheet into TDS_ReturnDetails for any assessee, matched
    ''' by TAN. Both lookup tables are loaded whole up front, and changes are written in one
    ''' UpdateDataSet call at the end. An exception inside the loop therefore writes nothing and
    ''' reaches the caller's error handler.
    ''' </summary>
    Private Sub SaveImportedTransaction()
        Dim drow As DataRow
        Dim strTName, strRefRcptNo, strSql As String
        Dim dttrans As DataTable
        Dim RcptNo As Long

        Dim strTAN As String = ""
        Dim strSql1 As String = "Select AssesseeNo,TAN From TDS_AssesseeInfo Order by AssesseeNo"
        Dim dtAssessee As DataTable = Connect.GetTable(strSql1)


        strTName = "TDS_ReturnDetails"
        ' Loads the entire table without a filter so rows for any assessee and FY in the file can
        ' be matched.
        Dim strSqlTrans As String = "Select * From " & strTName & "" & ""
        Dim dtReturn As DataTable = Connect.GetTable(strSqlTrans)

        Dim TAN As String
        Dim intCount As Integer
        Dim AssesseeNo As Long
        Dim FY As String = ""
        Dim TDSForm As String = ""
        Dim Quarter As String = ""
        Dim ReturnStatus As String = ""

        Dim ii As Integer
        Dim strWhere As String
        Dim blnUpdate As Boolean = True
        ' Starts at row 1 because row 0 is the template header, and the first row with an empty
        ' TAN ends the import. Columns are 0 TAN, 1 FY, 2 form, 3 quarter, 4 return status, 5
        ' date, 6 ack no, 7 receipt no, 8 correction type and 9 remarks.
        For ii = 1 To sprImport.Sheets(0).NonEmptyRowCount
            strWhere = ""
            TAN = sprImport.Sheets(0).Cells(ii, 0).Text.Trim

            FY = sprImport.Sheets(0).Cells(ii, 1).Text.Trim
            ' A sheet value of "Form 26Q" is stored as "26Q".
            TDSForm = sprImport.Sheets(0).Cells(ii, 2).Text.Replace("Form ", "").Trim
            Quarter = sprImport.Sheets(0).Cells(ii, 3).Text.Trim
            ReturnStatus = sprImport.Sheets(0).Cells(ii, 4).Text.Trim

            If TAN = "" Then
                Exit For
            End If
            ' A TAN must match exactly one assessee; none or several put it on the skipped list
            ' reported at the end.
            intCount = dtAssessee.Select("TAN='" & TAN & "'").Length
            If intCount = 0 Or intCount > 1 Then  'check TAN is duplicate or not
                If strTAN = "" Then
                    strTAN = TAN
                Else
                    strTAN &= ", " & TAN
                End If
            Else
                AssesseeNo = Val(dtAssessee.Select("TAN='" & TAN & "'")(0)("AssesseeNo").ToString)
                ' FY, form, quarter and return status together form the match key; if any is blank
                ' the row is skipped and its TAN reported.
                If FY <> "" And TDSForm <> "" And Quarter <> "" And ReturnStatus <> "" Then
                    strWhere = "AssesseeNo=" & AssesseeNo.ToString & " And FY='" & FY & "' And TDSForm='" & TDSForm & "' And Quarter='" & Quarter & "' And ReturnStatus='" & ReturnStatus & "'"
                End If
                If strWhere <> "" Then
                    ' An existing row with the same assessee and key is overwritten; otherwise a
                    ' new row is built.
                    If dtReturn.Select(strWhere).Length = 0 Then
                        drow = dtReturn.NewRow()
                    Else
                        drow = dtReturn.Select(strWhere)(0)
                    End If
                    drow("AssesseeNo") = AssesseeNo
                    drow("FY") = FY
                    drow("TDSForm") = TDSForm
                    drow("Quarter") = Quarter
                    drow("AckNo") = sprImport.Sheets(0).Cells(ii, 6).Text.Trim()

                    drow("ReturnStatus") = ReturnStatus
                    ' Dates are normalised to dd/MM/yyyy text; an empty or unparseable cell stores
                    ' an empty string.
                    If IsDate(sprImport.Sheets(0).Cells(ii, 5).Value) Then
                        drow("ReturnDate") = CDate(sprImport.Sheets(0).Cells(ii, 5).Value).ToString("dd/MM/yyyy")
                    Else
                        drow("ReturnDate") = ""
                    End If

                    drow("ReceiptNo") = sprImport.Sheets(0).Cells(ii, 7).Text.Trim()
                    drow("CorrectionType") = sprImport.Sheets(0).Cells(ii, 8).Text.Trim()
                    drow("Remarks") = sprImport.Sheets(0).Cells(ii, 9).Text.Trim()

                    ' A row from NewRow is not yet in dtReturn, so the same Select still finds
                    ' nothing and the row is added; a matched row is already attached and needs no
                    ' add.
                    If dtReturn.Select(strWhere).Length = 0 Then
                        dtReturn.Rows.Add(drow)
                    End If
                Else
                    If strTAN = "" Then
                        strTAN = TAN
                    Else
                        strTAN &= ", " & TAN
                    End If
                End If
            End If
        Next
        Connect.UpdateDataSet(strSqlTrans, dtReturn)
        dtAssessee.Dispose()
        dtReturn.Dispose()
        ' The success message shows even when rows were skipped; the skipped TANs follow in a
        ' second message, with a TAN repeated once for each skipped row.
        MsgBox("Data Imported Successfully from Excel Template")
        If strTAN <> "" Then
            MsgBox("Details for TAN " & strTAN & " not imported either record not present or records for TAN are more than one in Assessee Index or FY , TDS Form, Quarter, Return Status Not Properly provided", MsgBoxStyle.Information)
        End If
        Call LoadReturnDetails()
    End Sub

    Private Sub lnkDownloadExcelTemplate_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDownloadExcelTemplate.LinkClicked
        On Error Resume Next
        Shell("explorer https://products.vendor.example/Temp/TDS%20Return%20File%20Details%20Excel%20Template26.xls", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub DeleteRowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteRowToolStripMenuItem.Click
        ' Deletes the active row's record at once; a row with no ID is left in the grid, but the
        ' completion message still shows.
        If MsgBox("Do you want to delete this Row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Dim RecId As Long = 0
            RecId = Val(sprReturnDetails_Sheet1.Cells(sprReturnDetails_Sheet1.ActiveRowIndex, 0).Value)
            If RecId > 0 Then
                Dim strSql As String = ""
                Dim strTable As String = "TDS_ReturnDetails"
                strSql = "Delete From " & strTable & " Where ID=" & RecId

                Connect.RunSql(strSql)
                sprReturnDetails_Sheet1.RemoveRows(sprReturnDetails_Sheet1.ActiveRowIndex, 1)
            End If
            MsgBox("Deletion Process Completed Successfully.")
        End If

    End Sub

    Private Sub sprReturnDetails_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles sprReturnDetails.KeyDown
        On Error GoTo L1
        Dim row As Integer
        Dim col As Integer
        row = sprReturnDetails_Sheet1.ActiveRowIndex
        col = sprReturnDetails_Sheet1.ActiveColumnIndex
        ' Delete or Escape clears the active cell only when it is selected and neither its column
        ' nor the cell is locked.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprReturnDetails_Sheet1.IsSelected(row, col) And Not sprReturnDetails_Sheet1.Columns(col).Locked Then
                If Not sprReturnDetails_Sheet1.Cells(row, col).Locked Then
                    sprReturnDetails_Sheet1.Cells(row, col).ResetText()
                End If
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmTDSReturnFileDetails : sprReturnDetails_KeyDown " & vbCrLf & Err.Description, MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Resume L0
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        On Error GoTo L1
        Dim RecId As Long = 0
        RecId = Val(sprReturnDetails_Sheet1.Cells(sprReturnDetails_Sheet1.ActiveRowIndex, 0).Value)
        ' Acts only on a stored record whose receipt status is "Open". It nulls ReceiptCopy and
        ' blanks ReceiptStatus, then clears the row's status cell so the receipt buttons treat the
        ' row as having no PDF.
        If sprReturnDetails_Sheet1.Cells(sprReturnDetails_Sheet1.ActiveRowIndex, 10).Text = "Open" And RecId > 0 Then
            If MsgBox("Do you want to delete receipt copy of pdf for the selected row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim strSql As String = "Update TDS_ReturnDetails Set ReceiptCopy =Null , ReceiptStatus='' Where ID =" & RecId.ToString
                Connect.RunSql(strSql)
                sprReturnDetails_Sheet1.Cells(sprReturnDetails_Sheet1.ActiveRowIndex, 10).Text = ""

                Dim btnSave As New ButtonCellType
                btnSave.Text = "Save"

                sprReturnDetails_Sheet1.Cells(sprReturnDetails_Sheet1.ActiveRowIndex, 9).CellType = btnSave

            End If

        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmTDSReturnFileDetails : ToolStripMenuItem1_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Resume L0
    End Sub

    Private Sub cboFY_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboFY.SelectedIndexChanged
        ' Every FY change reloads the grid from the database, discarding unsaved grid edits.
        LoadReturnDetails()
    End Sub

    Private Sub btnUpdateStatus_MouseHover(sender As Object, e As System.EventArgs) Handles btnUpdateStatus.MouseHover
        ' Hover shows the button's Image and leaving restores its BackgroundImage; the other
        ' buttons below follow the same pattern.
        btnUpdateStatus.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnUpdateStatus_MouseLeave(sender As Object, e As System.EventArgs) Handles btnUpdateStatus.MouseLeave
        btnUpdateStatus.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnUpdateStatus_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdateStatus.Click
        On Error GoTo L1
        ' An expired demo licence blocks the TRACES status fetch.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Example Support Desk - 0100-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim stroutput As String
        blnTANRegistration = False
        ' From here errors are ignored, so an error raised inside updatestatusChrome ends the
        ' click silently.
        On Error Resume Next
        updatestatusChrome(frmAssesseeIndex.txtTRACESID.Text, frmAssesseeIndex.txtTRACESPassword.Text)
L0:
        Exit Sub
L1:
        Resume L0
    End Sub
    ''' <summary>
    ''' Opens the TRACES statement-status page and fills in the given login, the password and the
    ''' TAN. It waits until the browser's URL contains that page's address, then reads the text of
    ''' the tabContentForm element and passes it to UpdateReturnFileDetails. An empty URL ends the
    ''' wait and the sub without reading anything.
    ''' </summary>
    Public Sub updatestatusChrome(ByVal strLoginID As String, ByVal strLoginPassword As String)
        Dim stroutput As String

        If strWebbrowser = vbNullString Then strWebbrowser = "Chrome"
        Dim dwTDS As New DriverForAutomation(strWebbrowser)

        dwTDS.Navigate("https://www.tdscpc.gov.in/app/ded/prevstmtstatus.xhtml")
        dwTDS.PerformsendKeysById("userId", strLoginID)
        dwTDS.PerformsendKeysById("psw", strLoginPassword)
        dwTDS.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)
        While Not dwTDS.Url.Contains("https://www.tdscpc.gov.in/app/ded/prevstmtstatus.xhtml")
            If dwTDS.Url = "" Then Exit Sub
            Application.DoEvents()
        End While
        ' Half-second pause before the table text is read.
        System.Threading.Thread.Sleep(500)
        stroutput = dwTDS.GetArrayByxPath("//*[@id='tabContentForm']")
        dwTDS.DisposeForDriver(strWebbrowser)
        UpdateReturnFileDetails(stroutput)
    End Sub
    ''' <summary>
    ''' Parses the status text read from TRACES line by line and merges each statement line into
    ''' TDS_ReturnDetails for lnAssesseeNo. Lines are fixed-width, and only lines containing
    ''' "XXXXXXX" are parsed. The shared blnCallFromReturnDetails flag is raised while this runs and
    ''' cleared on every exit, including errors, which jump to L0.
    ''' </summary>
    Private Sub UpdateReturnFileDetails(ByVal strA As String)
        On Error Resume Next
        On Error GoTo L0
        blnCallFromReturnDetails = True
        Dim strSql As String
        Dim strWhere As String = ""
        Dim tempstrinput As String = ""
        Dim ds As New DataSet
        Dim dtRetDetailsITD As New DataTable
        Dim strInputRet() As String
        strInputRet = Split(strA, vbCrLf)
        Dim iTRow As Integer
        Dim FoundData As Boolean = False
        Dim drRet As DataRow
        Dim ackno As String = ""
        Dim inputstring As String
        Dim financialYear As String
        Dim formType As String = ""
        Dim fillingType As String = ""
        Dim financialQrtr As String = ""
        Dim ReceiptPermNo As String = ""
        Dim ReceiptNo As String = ""
        Dim UploadStatus As String
        Dim LastupdatedOnTraces As String
        Dim Remarks As String

        ' Finds the first statement line and leaves iTRow there; the parsing loop below resumes
        ' from it, so header lines before it are never parsed.
        For iTRow = 0 To strInputRet.Length - 1
            If strInputRet(iTRow).ToString.Contains("XXXXXXX") Then
                FoundData = True
                Exit For
            End If
        Next
        If FoundData = False Then
            If blnCallFromReturnDetails Then blnCallFromReturnDetails = False
        End If
        If FoundData Then
            ' Loads the assessee's rows across every FY, because each parsed line carries its own
            ' FY.
            strSql = "Select * From TDS_ReturnDetails Where AssesseeNo=" & lnAssesseeNo.ToString
            dtRetDetailsITD = Connect.GetTable(strSql)

            For iTRow = iTRow To strInputRet.Length - 1
                UploadStatus = ""
                LastupdatedOnTraces = ""
                Remarks = ""
                If strInputRet(iTRow).ToString.Contains("XXXXXXX") Then ' YES
                    tempstrinput = strInputRet(iTRow)
                    ' The first 15 characters are the acknowledgement number. "COR" within
                    ' characters 16 to 19 marks a correction, whose later fields sit three
                    ' characters right of an original's: FY at 28 against 25, quarter at 36
                    ' against 33.
                    ackno = Microsoft.VisualBasic.Left(tempstrinput, 15)
                    If UCase(Mid(tempstrinput, 16, 4).ToString).Contains("COR") Then
                        fillingType = "Revised Return Filed"
                        ' The seven-character year is widened by replacing its dash, so "2023-24"
                        ' becomes "2023-2024", the FY format used in the table.
                        financialYear = Mid(tempstrinput, 28, 7).ToString.Replace("-", "-20")
                        financialQrtr = Mid(tempstrinput, 36, 2).ToString
                        formType = Mid(tempstrinput, 39, 3).ToString
                        ' Form "27E" is read as 27EQ, and the extra character moves the date and
                        ' status one position right: the date is at 44 and the status at 56,
                        ' against 43 and 55 for other forms.
                        If formType = "27E" Then
                            formType = "27EQ"
                            ReceiptNo = Mid(tempstrinput, 44, 11).ToString
                        Else
                            ReceiptNo = Mid(tempstrinput, 43, 11).ToString
                        End If
                        ' ReceiptNo here holds the 11-character date text; a parseable date is
                        ' rewritten as dd/MM/yyyy and later goes into ReturnDate.
                        If IsDate(ReceiptNo) Then ReceiptNo = CDate(ReceiptNo).ToString("dd/MM/yyyy")
                        If formType = "27EQ" Then
                            ' Each status text is followed by one space, the 11-character date,
                            ' one space and the remarks. For "Processed For 26AS" (18 characters)
                            ' starting at 56, the date is at 56 + 18 + 1 = 75 and the remarks at
                            ' 75 + 11 + 1 = 87. A status not listed leaves all three fields empty.
                            If Mid(tempstrinput, 56).ToString.StartsWith("Processed For 26AS") Then
                                UploadStatus = "Processed For 26AS"
                                LastupdatedOnTraces = Mid(tempstrinput, 75, 11).ToString
                                Remarks = Mid(tempstrinput, 87).ToString
                            ElseIf Mid(tempstrinput, 56).ToString.StartsWith("Processed With Defaults") Then
                                UploadStatus = "Processed With Defaults"
                                LastupdatedOnTraces = Mid(tempstrinput, 80, 11).ToString
                                Remarks = Mid(tempstrinput, 92).ToString
                            ElseIf Mid(tempstrinput, 56).ToString.StartsWith("Pending for Processing") Then
                                UploadStatus = "Pending for Processing"
                                LastupdatedOnTraces = Mid(tempstrinput, 79, 11).ToString
                                Remarks = Mid(tempstrinput, 91).ToString
                            ElseIf Mid(tempstrinput, 56).ToString.StartsWith("Processed Without Defaults") Then
                                UploadStatus = "Processed Without Defaults"
                                LastupdatedOnTraces = Mid(tempstrinput, 83, 11).ToString
                                Remarks = Mid(tempstrinput, 95).ToString
                            ElseIf Mid(tempstrinput, 56).ToString.StartsWith("REJECTED") Then
                                UploadStatus = "REJECTED"
                                LastupdatedOnTraces = Mid(tempstrinput, 65, 11).ToString
                                Remarks = Mid(tempstrinput, 77).ToString
                            End If

                        Else
                            ' Same layout starting at 55: "REJECTED" is 8 characters, so its date
                            ' is at 55 + 8 + 1 = 64 and its remarks at 64 + 12 = 76.
                            If Mid(tempstrinput, 55).ToString.StartsWith("Processed For 26AS") Then
                                UploadStatus = "Processed For 26AS"
                                LastupdatedOnTraces = Mid(tempstrinput, 74, 11).ToString
                                Remarks = Mid(tempstrinput, 86).ToString
                            ElseIf Mid(tempstrinput, 55).ToString.StartsWith("Processed With Defaults") Then
                                UploadStatus = "Processed With Defaults"
                                LastupdatedOnTraces = Mid(tempstrinput, 79, 11).ToString
                                Remarks = Mid(tempstrinput, 91).ToString
                            ElseIf Mid(tempstrinput, 55).ToString.StartsWith("Processed Without Defaults") Then
                                UploadStatus = "Processed Without Defaults"
                                LastupdatedOnTraces = Mid(tempstrinput, 82, 11).ToString
                                Remarks = Mid(tempstrinput, 94).ToString
                            ElseIf Mid(tempstrinput, 55).ToString.StartsWith("REJECTED") Then
                                UploadStatus = "REJECTED"
                                LastupdatedOnTraces = Mid(tempstrinput, 64, 11).ToString
                                Remarks = Mid(tempstrinput, 76).ToString
                            ElseIf Mid(tempstrinput, 55).ToString.StartsWith("Pending for Processing") Then
                                UploadStatus = "Pending for Processing"
                                LastupdatedOnTraces = Mid(tempstrinput, 78, 11).ToString
                                Remarks = Mid(tempstrinput, 90).ToString
                            End If
                        End If
                    Else
                        ' An original statement reads the same fields three characters earlier
                        ' than a correction.
                        fillingType = "Original Return Filed"
                        financialYear = Mid(tempstrinput, 25, 7).ToString.Replace("-", "-20")
                        financialQrtr = Mid(tempstrinput, 33, 2).ToString
                        formType = Mid(tempstrinput, 36, 3).ToString
                        If formType = "27E" Then
                            formType = "27EQ"
                            ReceiptNo = Mid(tempstrinput, 41, 11).ToString
                        Else
                            ReceiptNo = Mid(tempstrinput, 40, 11).ToString
                        End If
                        If IsDate(ReceiptNo) Then ReceiptNo = CDate(ReceiptNo).ToString("dd/MM/yyyy")
                        If formType = "27EQ" Then
                            If Mid(tempstrinput, 53).ToString.StartsWith("Processed For 26AS") Then
                                UploadStatus = "Processed For 26AS"
                                LastupdatedOnTraces = Mid(tempstrinput, 72, 11).ToString
                                Remarks = Mid(tempstrinput, 84).ToString
                            ElseIf Mid(tempstrinput, 53).ToString.StartsWith("Processed With Defaults") Then
                                UploadStatus = "Processed With Defaults"
                                LastupdatedOnTraces = Mid(tempstrinput, 77, 11).ToString
                                Remarks = Mid(tempstrinput, 89).ToString
                            ElseIf Mid(tempstrinput, 53).ToString.StartsWith("Pending for Processing") Then
                                UploadStatus = "Pending for Processing"
                                LastupdatedOnTraces = Mid(tempstrinput, 76, 11).ToString
                                Remarks = Mid(tempstrinput, 88).ToString
                            ElseIf Mid(tempstrinput, 53).ToString.StartsWith("Processed Without Defaults") Then
                                UploadStatus = "Processed Without Defaults"
                                LastupdatedOnTraces = Mid(tempstrinput, 80, 11).ToString
                                Remarks = Mid(tempstrinput, 92).ToString
                            ElseIf Mid(tempstrinput, 53).ToString.StartsWith("REJECTED") Then
                                UploadStatus = "REJECTED"
                                LastupdatedOnTraces = Mid(tempstrinput, 62, 11).ToString
                                Remarks = Mid(tempstrinput, 74).ToString
                            End If

                        Else
                            ' Originals of other forms start the status at 52; "Pending for
                            ' Processing" is 22 characters, so its date is at 52 + 22 + 1 = 75 and
                            ' its remarks at 87.
                            If Mid(tempstrinput, 52).ToString.StartsWith("Processed For 26AS") Then
                                UploadStatus = "Processed For 26AS"
                                LastupdatedOnTraces = Mid(tempstrinput, 71, 11).ToString
                                Remarks = Mid(tempstrinput, 83).ToString
                            ElseIf Mid(tempstrinput, 52).ToString.StartsWith("Processed With Defaults") Then
                                UploadStatus = "Processed With Defaults"
                                LastupdatedOnTraces = Mid(tempstrinput, 76, 11).ToString
                                Remarks = Mid(tempstrinput, 88).ToString
                            ElseIf Mid(tempstrinput, 52).ToString.StartsWith("Pending for Processing") Then
                                UploadStatus = "Pending for Processing"
                                LastupdatedOnTraces = Mid(tempstrinput, 75, 11).ToString
                                Remarks = Mid(tempstrinput, 87).ToString
                            ElseIf Mid(tempstrinput, 52).ToString.StartsWith("Processed Without Defaults") Then
                                UploadStatus = "Processed Without Defaults"
                                LastupdatedOnTraces = Mid(tempstrinput, 79, 11).ToString
                                Remarks = Mid(tempstrinput, 91).ToString
                            ElseIf Mid(tempstrinput, 52).ToString.StartsWith("REJECTED") Then
                                UploadStatus = "REJECTED"
                                LastupdatedOnTraces = Mid(tempstrinput, 61, 11).ToString
                                Remarks = Mid(tempstrinput, 73).ToString
                            End If
                        End If
                    End If

                    ' The TRACES status date is normalised to dd/MM/yyyy when it parses.
                    If IsDate(LastupdatedOnTraces) Then LastupdatedOnTraces = CDate(LastupdatedOnTraces).ToString("dd/MM/yyyy")
                    ' Rows match on FY, the "Form "-prefixed form code, quarter and filing type. A
                    ' correction must also have an AckNo sharing the first and last four
                    ' characters of the parsed one, so it matches only its own acknowledgement and
                    ' not every correction for that quarter.
                    strWhere = "FY ='" & financialYear & "'"
                    strWhere = strWhere & " And TDSForm='Form " & formType & "'"
                    strWhere = strWhere & " And Quarter='" & financialQrtr & "'"
                    strWhere = strWhere & " And ReturnStatus='" & fillingType & "'"
                    If fillingType = "Revised Return Filed" And ackno <> "" Then
                        strWhere = strWhere & " And AckNo like '" & ackno.Substring(0, 4) & "%'"
                        strWhere = strWhere & " And AckNo like '%" & Microsoft.VisualBasic.Right(ackno, 4) & "'"


                    End If

                    ' Every matching row is updated, not only the first. AckNo and ReturnDate are
                    ' filled only when blank, while the three TRACES columns are always
                    ' overwritten.
                    If dtRetDetailsITD.Select(strWhere).Length > 0 Then
                        For JJ = 0 To dtRetDetailsITD.Select(strWhere).Length - 1
                            drRet = dtRetDetailsITD.Select(strWhere)(JJ)  'Get Update 
                            drRet("AssesseeNo") = lnAssesseeNo
                            drRet("FY") = financialYear
                            drRet("TDSForm") = "Form " & formType
                            drRet("Quarter") = financialQrtr
                            If drRet("AckNo").ToString = "" Then drRet("AckNo") = ackno
                            drRet("ReturnStatus") = fillingType

                            If drRet("ReturnDate").ToString = "" Then drRet("ReturnDate") = ReceiptNo
                            drRet("TRACESReturnStatus") = UploadStatus
                            drRet("TRACESStatusAsOn") = LastupdatedOnTraces
                            drRet("TRACESRemarks") = Remarks

                        Next
                    Else 'Save New
                        ' With no match a new row is created, with empty receipt number,
                        ' correction type and remarks.
                        drRet = dtRetDetailsITD.NewRow()
                        drRet("AssesseeNo") = lnAssesseeNo
                        drRet("FY") = financialYear
                        drRet("TDSForm") = "Form " & formType
                        drRet("Quarter") = financialQrtr
                        drRet("AckNo") = ackno
                        drRet("ReturnStatus") = fillingType

                        drRet("ReturnDate") = ReceiptNo
                        drRet("ReceiptNo") = ""
                        drRet("CorrectionType") = ""
                        drRet("Remarks") = ""
                        drRet("TRACESReturnStatus") = UploadStatus
                        drRet("TRACESStatusAsOn") = LastupdatedOnTraces
                        drRet("TRACESRemarks") = Remarks

                        dtRetDetailsITD.Rows.Add(drRet)

                    End If
                End If
            Next

            ' All changes are saved in one call after the loop; the grid reloads and the message
            ' shows only while the flag raised at the start is still set.
            Connect.UpdateDataSet(strSql, dtRetDetailsITD)
            If dtRetDetailsITD.Rows.Count > 0 Then
                If blnCallFromReturnDetails Then
                    Call LoadReturnDetails()
                    blnCallFromReturnDetails = False
                    MsgBox("Return Details Updated Successfully")
                End If
            End If
        End If
        blnCallFromReturnDetails = False
        Exit Sub
L0:
        blnCallFromReturnDetails = False
    End Sub

    Private Sub btnImportExcel_MouseHover(sender As Object, e As System.EventArgs) Handles btnImportExcel.MouseHover
        btnImportExcel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportExcel_MouseLeave(sender As Object, e As System.EventArgs) Handles btnImportExcel.MouseLeave
        btnImportExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnClose_MouseLeave(sender As Object, e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnExportToExcel_MouseHover(sender As Object, e As System.EventArgs) Handles btnExportToExcel.MouseHover
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnExportToExcel_MouseLeave(sender As Object, e As System.EventArgs) Handles btnExportToExcel.MouseLeave
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(sender As Object, e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnPreview_MouseLeave(sender As Object, e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnSave_MouseHover(sender As Object, e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnSave_MouseLeave(sender As Object, e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' Maps the form text in column 1 of a row to its bare code, e.g. "Form 27EQ" to "27EQ"; any
    ''' other text gives an empty string.
    ''' </summary>
    Private Function GetFormName(ByVal rowno)
        Dim strFormName As String = ""
        Select Case sprReturnDetails_Sheet1.Cells(rowno, 1).Text
            Case "Form 24Q"
                strFormName = "24Q"
            Case "Form 26Q"
                strFormName = "26Q"
            Case "Form 27Q"
                strFormName = "27Q"
            Case "Form 27EQ"
                strFormName = "27EQ"
        End Select
        Return strFormName
    End Function

    Private Sub btnFillRetunFileDetails_Click(sender As System.Object, e As System.EventArgs) Handles btnFillRetunFileDetails.Click
        Dim clsITDobj As New clsITD
        ' Delegates to clsITD.loginITD in "RetFiled" mode with the TAN and e-filing password from
        ' frmAssesseeIndex.
        clsITDobj.loginITD("RetFiled", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, "", Nothing)
    End Sub


    ''' <summary>
    ''' Adds a row when the user advances forward past the end of the grid, so entry can continue
    ''' beyond the appended blank rows.
    ''' </summary>
    Private Sub sprReturnDetails_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprReturnDetails.Advance
        If e.AdvanceNext Then
            sprReturnDetails_Sheet1.RowCount += 1
        End If
    End Sub

    Private Sub DeleteBulkRowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteBulkRowToolStripMenuItem.Click
        On Error GoTo L1


        Dim RecId As String = ""
        Dim I, J As Integer
        Dim II As Integer
        Dim RowId As Long
        Dim strArr(2) As String
        strArr = Split(InputBox("Please Provide the Proper range of Rows seperated by dash is to be Deleted, Ex.0 - 5 "), "-")
        I = strArr(0)
        J = CInt(strArr(1))
        J = J - I + 1
        ' A start more than one past the end gives a negative count, and nothing is deleted.
        If J < 0 Then Exit Sub
        If MsgBox("Do you want to delete total " & J.ToString & " Rows ? It will also delete from the database, do you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            For II = I - 1 To Val(strArr(1)) - 1
                RowId = Val(sprReturnDetails_Sheet1.Cells(II, 0).Value)
                ' Blank rows have no ID and are only removed from the grid; the IDs found are
                ' joined into one IN list, so a single statement deletes them all.
                If RowId > 0 Then
                    If RecId = "" Then
                        RecId = RowId.ToString
                    Else
                        RecId = RecId & ", " & RowId.ToString
                    End If
                End If
            Next
            If RecId <> "" Then
                Dim strSql As String = ""
                Dim strTable As String = ""
                strTable = "TDS_ReturnDetails"
                strSql = "Delete from " & strTable & " Where ID IN(" & RecId & ")"
                Connect.RunSql(strSql)
            End If
            sprReturnDetails_Sheet1.RemoveRows((I - 1), J)
        End If
L0:
        Exit Sub
L1:
        MsgBox("frmDeducteeMaster - DeleteBulkRowToolStripMenuItem_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub
    ''' <summary>
    ''' Writes one filed-form entry from the API straight to TDS_ReturnDetails with a parameterised
    ''' command. It updates the row found in the dtRetDetails snapshot or inserts a new one for
    ''' lnAssesseeNo. Matching uses the snapshot passed in, not rows written earlier in the same
    ''' run.
    ''' </summary>
    Public Sub ReturnFileDetailsWeb(ByVal dtRetDetails As DataTable, ByVal FY As String, ByVal TDSForm As String, ByVal Quarter As String, ByVal AckNo As String, ByVal ReceiptNo As String, ByVal fillingType As String, ByVal ReturnDate As String, ByVal VerStatus As String)
        ' A start year is widened to a range, so "2023" becomes "2023-2024".
        If FY <> "" Then FY = FY & "-" & Val(CDbl(FY) + 1).ToString
        ' Every "T" in the form code is removed and the result trimmed.
        If TDSForm <> "" Then TDSForm = TDSForm.Replace("T", "").Trim
        Dim Connection As Common.DbConnection
        ' Picks the MySQL connection or the other shared connection by blnIsMySql and opens it if
        ' needed; DbCommand and DbParameter keep the rest independent of the provider.
        If blnIsMySql Then
            Connection = cnTPTDSMySql
        Else
            Connection = cnTPTDS
        End If
        If Not Connection.State = ConnectionState.Open Then _
            Connection.Open()
        Dim retDate As String = ""
        ' ReturnDate is stored as dd/MM/yyyy text and a Nothing date stores an empty string; text
        ' that CDate cannot parse throws to the caller.
        If Not IsNothing(ReturnDate) Then retDate = Format(CDate(ReturnDate.ToString), "dd/MM/yyyy")
        If IsNothing(TDSForm) Then TDSForm = ""
        ' Existing entries are matched on FY, form, quarter and receipt number.
        Dim dr As DataRow() = dtRetDetails.Select("FY='" & FY & "' and TDSForm='" & TDSForm & "' and Quarter='" & Quarter & "' and ReceiptNo='" & ReceiptNo & "'")

        Dim cmd As Common.DbCommand = Connection.CreateCommand()
        If dr.Length > 0 Then
            cmd.CommandText =
"Update TDS_ReturnDetails set AckNo=@AckNo, ReceiptNo=@ReceiptNo, ReturnStatus=@ReturnStatus, ReturnDate=@ReturnDate, Remarks=@Remarks where id=@id"
            AddParam(cmd, "@Id", Val(dr(0)("Id").ToString))
            AddParam(cmd, "@AckNo", AckNo)
            AddParam(cmd, "@ReceiptNo", ReceiptNo)
            AddParam(cmd, "@ReturnStatus", fillingType)
            AddParam(cmd, "@ReturnDate", retDate)
            AddParam(cmd, "@Remarks", VerStatus)
        Else
            cmd.CommandText =
"INSERT INTO TDS_ReturnDetails (AssesseeNo, FY, TDSForm, Quarter, AckNo, ReceiptNo, ReturnStatus, ReturnDate, Remarks) VALUES (@AssesseeNo, @FY, @TDSForm, @Quarter, @AckNo, @ReceiptNo, @ReturnStatus, @ReturnDate, @Remarks)"

            AddParam(cmd, "@AssesseeNo", lnAssesseeNo.ToString)
            AddParam(cmd, "@FY", FY)
            AddParam(cmd, "@TDSForm", TDSForm)
            AddParam(cmd, "@Quarter", Quarter)
            AddParam(cmd, "@AckNo", AckNo)
            AddParam(cmd, "@ReceiptNo", ReceiptNo)
            AddParam(cmd, "@ReturnStatus", fillingType)
            AddParam(cmd, "@ReturnDate", retDate)
            AddParam(cmd, "@Remarks", VerStatus)
        End If

        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' The parameter is created through the command so its type belongs to whichever provider the
    ''' connection uses.
    ''' </summary>
    Private Sub AddParam(cmd As Common.DbCommand, ByVal name As String, ByVal value As Object)
        Dim prmPass As Common.DbParameter
        prmPass = cmd.CreateParameter()
        prmPass.ParameterName = name
        prmPass.Value = value
        cmd.Parameters.Add(prmPass)
    End Sub

    ''' <summary>
    ''' Fetches every filed TDS/TCS return for the TAN through TaxProUtility and merges each into
    ''' TDS_ReturnDetails via ReturnFileDetailsWeb, then reloads the grid. It runs only when
    ''' TaxProToolEnabled is 1 and both the TAN and the e-filing password are present.
    ''' </summary>
    Private Async Sub btnFillFromITD_Click(sender As System.Object, e As System.EventArgs) Handles btnFillFromITD.Click
        Dim strSql, strTable As String

        ' One snapshot of the assessee's rows is taken before any writes and used for matching
        ' throughout.
        strSql = "Select * From TDS_ReturnDetails Where AssesseeNo = " & lnAssesseeNo
        Dim dtRetDetails As DataTable = Connect.GetTable(strSql)

        If TaxProToolEnabled = 1 Then
            If frmAssesseeIndex.txtTAN.Text.Trim = "" Or frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text.Trim = "" Then
                ShowErrorMessage("Please check TAN no.and efiling password in login details.")
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim reference As New TxnRespWithReferenceID
                ' An access token is obtained first; an empty token skips the fetch with no
                ' message, and the grid is still reloaded.
                reference = Await TaxPro_TDS.GetTPToken(frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text,
         lnAssesseeNo)
                Dim accesstoken As String = reference.AT
                Me.Cursor = Cursors.Default
                If Not String.IsNullOrEmpty(accesstoken) Then

                    Dim lstFY As New List(Of String)
                    Dim allfilingform As TxnRespWithObj(Of TPFiledFormsInfo) = Await TaxProUtility.GetAllFiledFormInfo(frmAssesseeIndex.txtTAN.Text, accesstoken, frmAssesseeIndex.txtTAN.Text)
                    If allfilingform.IsSuccess And Not IsNothing(allfilingform.RespObj) Then
                        If Not IsNothing(allfilingform.RespObj.NewTDSTCSReturn) Then
                            For Each row As TPFiledFormsInfo.FormDetail In allfilingform.RespObj.NewTDSTCSReturn
                                ' Pauses two seconds before each form type's lookup.
                                Await Task.Delay(2000)
                                If row.FilingCount > 0 Then
                                    Dim formresponse As New TxnRespWithObj(Of TPFiledFormResponse)
                                    ' Requests pages of 20. For 45 filings, iterations is
                                    ' Int(2.25) + 1 = 3, with startRow passed as "1", "2" and "3".
                                    ' An exact multiple such as 40 also makes three calls, and a
                                    ' page with no results is skipped by the responseCount check.
                                    Dim iterations As Double = Int(row.FilingCount / 20) + 1
                                    Dim startRow As Double = 1
                                    For i As Double = 1 To iterations
                                        formresponse = Await TaxProUtility.GetFormFilingInfo(frmAssesseeIndex.txtTAN.Text, accesstoken, frmAssesseeIndex.txtTAN.Text, row.FormCode, (startRow - 0).ToString, "20")
                                        If formresponse.IsSuccess AndAlso Not IsNothing(formresponse.RespObj) AndAlso formresponse.RespObj.responseCount > 0 Then
                                            Dim formresponseList As List(Of TPFiledFormResponse.FormDetail) = formresponse.RespObj.forms
                                            For Each row1 In formresponseList
                                                ReturnFileDetailsWeb(dtRetDetails, row1.refYear, row1.formTypeCd, row1.financialQrtr, row1.tempAckNo, row1.ackNum, row1.filingTypeCd, row1.ackDt, row1.verStatus)
                                            Next

                                        End If
                                        startRow += 1
                                    Next
                                End If
                            Next
                        End If
                    Else
                        ' If the filed-forms call fails, its outcome text is shown and nothing is
                        ' written.
                        ShowMessage(allfilingform.TxnOutcome)
                    End If
                End If
                Call LoadReturnDetails()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
End Class
