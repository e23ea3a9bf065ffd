' Imports two tab-delimited text layouts into the Form 15G basic-details and income-details
' tables, and provides small grid helpers for the same form. An import starts from a button click.
' It opens a file dialog and asks for confirmation, then deletes the stored rows for the slice
' keyed by lblAssesseeNo, lblFY, cboQuarter and cboReturnType. It then fetches a table shape
' through Connect.GetTable, fills new rows and writes them back through Connect.UpdateDataSet
' before reloading the grid. Those four form values key both the deleted slice and every inserted
' row. Together with txtTAN, they also feed the UIN, which both imports and generateUINNo build in
' the same format.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmForm15GSupplement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the basic-details slice with the rows of the chosen file. The first two lines are
    ''' never imported. The first line also decides the column layout. Rows collect in one DataTable
    ''' and are written by a single UpdateDataSet after the loop. An error raised before that call
    ''' means the delete has already run, but none of the collected rows are written.
    ''' </summary>
    Private Sub Import15GBasicDetailsTabDelimitedFile()
        On Error GoTo ErrorHandler
        Dim myStream As Stream = Nothing
        Dim openFileDialog1 As New OpenFileDialog()
        Dim strRead As StreamReader
        Dim strFilename As String
        Dim SqlCommand As New SqlCommand
        Dim strSql As String = Nothing
        openFileDialog1.Filter = "Form 15G Basic Details Tab Delimited Files (*.txt)| *.txt"
        openFileDialog1.FilterIndex = 1
        ' Cancel leaves before any reader is opened, so skipping ExitProc is fine here.
        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        strFilename = openFileDialog1.FileName
        ' The reader is opened before the confirmation, so the No answer jumps to ExitProc, which
        ' closes it.
        strRead = File.OpenText(openFileDialog1.FileName)
        If MsgBox("This will clear the Form 15G Basic Details Table and Fill from the File you are importing." & vbCrLf & _
        "Do you want to continue?", vbInformation + vbYesNo, "TaxPro e-TDS") = vbNo Then GoTo ExitProc
        Dim strTableName As String = "TDS_Form15GSupBasicDetail"
        CheckBasicDetilsTable()
        Dim n As Long = 0
        Dim strRecord As String
        ' Each Split replaces this array with one sized to the line, so the initial bound does not
        ' limit how many fields a line may have.
        Dim StrField(100) As String
        Dim intCount As Long
        Dim u As Long = 0
        Dim v As Long = 0
        Dim cntField As Long = 0
        Dim dtTable As New DataTable
        Dim Sno As Integer = 1
        Dim firstColumnIsRecordType As Boolean = False
        Dim drow1 As DataRow
        While Not strRead.EndOfStream
            strRecord = strRead.ReadLine()
            ' Runs once, on the first line read. A file with no lines never enters the loop, so
            ' nothing is deleted.
            If n = 0 Then
                ' AssesseeNo goes through Val and is embedded as a number. The three text keys
                ' have single quotes doubled so they stay inside their SQL literals.
                strSql = "Delete from " & strTableName & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY='" & Replace(lblFY.Text, "'", "''") & "' And Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "'"
                Connect.RunSql(strSql)
                ' A header beginning "Record Type" selects the layout with an extra leading
                ' column. In that layout every field index below is one higher than in the plain
                ' layout.
                If strRecord.ToString.StartsWith("Record Type") Then
                    firstColumnIsRecordType = True
                End If
                ' The result supplies the columns that NewRow uses. strSql keeps this select text
                ' for the UpdateDataSet call after the loop.
                strSql = "Select * From " & strTableName & " Where ID =-1"
                dtTable = Connect.GetTable(strSql)
            End If
            If strRecord <> "" And n >= 2 Then
                If firstColumnIsRecordType Then
                    ' Record-type layout: field 0 is the record type and field 1 is the serial.
                    StrField = Split(strRecord, vbTab)
                    cntField = StrField.Length
                    If cntField > 0 Then
                        ' A row with a blank or missing serial is skipped and does not advance Sno.
                        If cntField > 1 AndAlso StrField(1).Trim <> "" Then
                            drow1 = dtTable.NewRow
                            ' DoEvents lets the status label repaint, and lets other UI events
                            ' run, partway through a long import.
                            lblStatus.Text = "Importing Rec. No." & Sno.ToString
                            Application.DoEvents()
                            drow1.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drow1.Item("FY") = lblFY.Text
                            drow1.Item("Quarter") = cboQuarter.Text
                            drow1.Item("ReturnType") = cboReturnType.Text
                            'Print File style optional
                            drow1.Item("RecordType") = StrField(0).Trim
                            ' Val reads leading digits only, so "12x" stores 12 and a non-numeric
                            ' serial stores 0.
                            drow1.Item("SNO") = Val(StrField(1).Trim)
                            ' The UIN is "G", the serial padded to nine digits, the first four and
                            ' last two characters of lblFY, and then the TAN. For example, serial
                            ' 42 with lblFY "ABCD-EF" gives "G000000042ABCDEF" followed by the
                            ' TAN.
                            drow1.Item("UIN") = "G" & Format(Val(StrField(1).Trim), "000000000") & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & txtTAN.Text
                            ' Each later column is set only when the line has that many fields, so
                            ' a short line leaves the remaining columns at their DataTable
                            ' defaults. Name and address fields pass through
                            ' ReplaceSpecialCharacter; the other text fields are only trimmed.
                            If cntField > 2 Then drow1.Item("AssesseeName") = ReplaceSpecialCharacter(StrField(2).Trim)
                            If cntField > 3 Then drow1.Item("PAN") = StrField(3).Trim
                            If cntField > 4 Then drow1.Item("PANStatus") = StrField(4).Trim
                            If cntField > 5 Then drow1.Item("PANSubStatus") = StrField(5).Trim
                            If cntField > 6 Then drow1.Item("Aadhar") = StrField(6).Trim
                            If cntField > 7 Then drow1.Item("PY") = StrField(7).Trim
                            If cntField > 8 Then drow1.Item("ResidentialStatus") = StrField(8).Trim
                            If cntField > 9 Then drow1.Item("Flat") = ReplaceSpecialCharacter(StrField(9).Trim)
                            If cntField > 10 Then drow1.Item("Road") = ReplaceSpecialCharacter(StrField(10).Trim)
                            If cntField > 11 Then drow1.Item("Premises") = ReplaceSpecialCharacter(StrField(11).Trim)
                            If cntField > 12 Then drow1.Item("Area") = ReplaceSpecialCharacter(StrField(12).Trim)
                            If cntField > 13 Then drow1.Item("Town") = ReplaceSpecialCharacter(StrField(13).Trim)
                            If cntField > 14 Then drow1.Item("PostOffice") = ReplaceSpecialCharacter(StrField(14).Trim)
                            If cntField > 15 Then drow1.Item("State") = StrField(15).Trim
                            If cntField > 16 Then drow1.Item("PIN") = ReplaceSpecialCharacter(StrField(16).Trim)
                            If cntField > 17 Then drow1.Item("Email") = StrField(17).Trim
                            If cntField > 18 Then drow1.Item("STDCode") = StrField(18).Trim
                            If cntField > 19 Then drow1.Item("Phone") = StrField(19).Trim
                            If cntField > 20 Then drow1.Item("MobileNo") = StrField(20).Trim
                            If cntField > 21 Then drow1.Item("TaxAssessedFlag") = StrField(21).Trim
                            If cntField > 22 Then drow1.Item("LatestAsstYr") = StrField(22).Trim
                            ' Amount and count fields go through Val, so blank or non-numeric text
                            ' stores 0.
                            If cntField > 23 Then drow1.Item("EstimatedInc") = Val(StrField(23).Trim)
                            If cntField > 24 Then drow1.Item("EstimatedTotalIncPrvYr") = Val(StrField(24).Trim)
                            If cntField > 25 Then drow1.Item("TotalNoOfForm15g") = Val(StrField(25).Trim)
                            If cntField > 26 Then drow1.Item("AggregateAmtForm15g") = Val(StrField(26).Trim)
                            If cntField > 27 Then drow1.Item("DeclarationDate") = StrField(27).Trim
                            If cntField > 28 Then drow1.Item("AmtOfIncPaid") = Val(StrField(28).Trim)
                            If cntField > 29 Then drow1.Item("DateIncPaid") = StrField(29).Trim
                            'End Of Print File Style
                            drow1.Item("Country") = "INDIA-91"
                            dtTable.Rows.Add(drow1)
                            ' Sno only numbers the status message here. The stored SNO comes from
                            ' the file.
                            Sno += 1
                        End If
                    End If
                Else
                    ' Plain layout: field 0 is the serial, RecordType is stored blank, and each
                    ' later field sits one index lower than in the record-type layout.
                    StrField = Split(strRecord, vbTab)
                    cntField = StrField.Length
                    If cntField > 0 Then
                        ' A line whose first field is blank is skipped and does not advance Sno.
                        If StrField(0).Trim <> "" Then
                            drow1 = dtTable.NewRow
                            lblStatus.Text = "Importing Rec. No." & Sno.ToString
                            Application.DoEvents()
                            drow1.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drow1.Item("FY") = lblFY.Text
                            drow1.Item("Quarter") = cboQuarter.Text
                            drow1.Item("ReturnType") = cboReturnType.Text
                            'Print File style optional
                            drow1.Item("RecordType") = ""
                            drow1.Item("SNO") = Val(StrField(0).Trim)
                            drow1.Item("UIN") = "G" & Format(Val(StrField(0).Trim), "000000000") & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & txtTAN.Text
                            If cntField > 1 Then drow1.Item("AssesseeName") = ReplaceSpecialCharacter(StrField(1).Trim)
                            If cntField > 2 Then drow1.Item("PAN") = StrField(2).Trim
                            If cntField > 3 Then drow1.Item("PANStatus") = StrField(3).Trim
                            If cntField > 4 Then drow1.Item("PANSubStatus") = StrField(4).Trim
                            If cntField > 5 Then drow1.Item("Aadhar") = StrField(5).Trim
                            If cntField > 6 Then drow1.Item("PY") = StrField(6).Trim
                            If cntField > 7 Then drow1.Item("ResidentialStatus") = StrField(7).Trim
                            If cntField > 8 Then drow1.Item("Flat") = ReplaceSpecialCharacter(StrField(8).Trim)
                            If cntField > 9 Then drow1.Item("Road") = ReplaceSpecialCharacter(StrField(9).Trim)
                            If cntField > 10 Then drow1.Item("Premises") = ReplaceSpecialCharacter(StrField(10).Trim)
                            If cntField > 11 Then drow1.Item("Area") = ReplaceSpecialCharacter(StrField(11).Trim)
                            If cntField > 12 Then drow1.Item("Town") = ReplaceSpecialCharacter(StrField(12).Trim)
                            If cntField > 13 Then drow1.Item("PostOffice") = ReplaceSpecialCharacter(StrField(13).Trim)
                            If cntField > 14 Then drow1.Item("State") = StrField(14).Trim
                            If cntField > 15 Then drow1.Item("PIN") = ReplaceSpecialCharacter(StrField(15).Trim)
                            If cntField > 16 Then drow1.Item("Email") = StrField(16).Trim
                            If cntField > 17 Then drow1.Item("STDCode") = StrField(17).Trim
                            If cntField > 18 Then drow1.Item("Phone") = StrField(18).Trim
                            If cntField > 19 Then drow1.Item("MobileNo") = StrField(19).Trim
                            If cntField > 20 Then drow1.Item("TaxAssessedFlag") = StrField(20).Trim
                            If cntField > 21 Then drow1.Item("LatestAsstYr") = StrField(21).Trim
                            If cntField > 22 Then drow1.Item("EstimatedInc") = Val(StrField(22).Trim)
                            If cntField > 23 Then drow1.Item("EstimatedTotalIncPrvYr") = Val(StrField(23).Trim)
                            If cntField > 24 Then drow1.Item("TotalNoOfForm15g") = Val(StrField(24).Trim)
                            If cntField > 25 Then drow1.Item("AggregateAmtForm15g") = Val(StrField(25).Trim)
                            If cntField > 26 Then drow1.Item("DeclarationDate") = StrField(26).Trim
                            If cntField > 27 Then drow1.Item("AmtOfIncPaid") = Val(StrField(27).Trim)
                            If cntField > 28 Then drow1.Item("DateIncPaid") = StrField(28).Trim
                            'End Of Print File Style
                            drow1.Item("Country") = "INDIA-91"
                            dtTable.Rows.Add(drow1)
                            Sno += 1
                        End If
                    End If
                End If
            End If
            n += 1
        End While
        ' The one write for the whole file. It uses the select text kept from the first line
        ' together with every row added above.
        Connect.UpdateDataSet(strSql, dtTable)
        lblStatus.Text = "Please wait loading updated records.."
        lblStatus.Text = "15G Basic - Tab Delimited File Imported Successfully"
        ' Reached only when the save succeeds. Any error jumps to ErrorHandler, which resumes at
        ' ExitProc and so skips the reload.
        LoadBasicDetails()
ExitProc:
        ' Every path through the routine reaches this close: normal completion, the No answer, and
        ' the error handler.
        If strRead IsNot Nothing Then strRead.Close()
        Exit Sub
ErrorHandler:
        ' Shows the routine name and the error text, then resumes at ExitProc so the reader is
        ' still closed.
        MsgBox("frmForm15GSupplement - Import15GBasicDetailsTabDelimitedFile" & vbCrLf & Err.Description, vbInformation)
        Resume ExitProc
    End Sub
    Private Sub Import15GIncomeDetailsTabDelimitedFile()
        On Error GoTo ErrorHandler
        Dim myStream As Stream = Nothing
        Dim openFileDialog1 As New OpenFileDialog()
        Dim strRead As StreamReader
        Dim strFilename As String
        openFileDialog1.Filter = "Form 15G Income Details Tab Delimited Files (*.txt)| *.txt"
        openFileDialog1.FilterIndex = 1
        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        strFilename = openFileDialog1.FileName
        strRead = File.OpenText(openFileDialog1.FileName)
        If MsgBox("This will clear the Form 15G Income Details Table and Fill from the File you are importing." & vbCrLf & _
        "Do you want to continue?", vbInformation + vbYesNo, "TaxPro e-TDS") = vbNo Then GoTo ExitProc
        Dim strSql As String
        Dim strTableName As String = "TDS_Form15GSupIncomeDetail"
        CheckBasicDetilsTable()
        DataGateway.CheckDatabaseConnection()
        Dim n As Long = 0
        Dim strRecord As String
        Dim StrField(100) As String
        Dim intCount As Long
        Dim u As Long = 0
        Dim v As Long = 0
        Dim cntField As Long = 0
        Dim dtTable1 As New DataTable
        Dim drow1 As DataRow
        Dim Sno As Integer = 1
        While Not strRead.EndOfStream
            strRecord = strRead.ReadLine()
            ' As in the basic import, the delete runs once, on the first line, and an empty file
            ' deletes nothing.
            If n = 0 Then
                strSql = "Delete from " & strTableName & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY='" & Replace(lblFY.Text, "'", "''") & "' And Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "'"
                Connect.RunSql(strSql)
            End If
            If strRecord <> "" And n >= 1 Then
                dtTable1 = New DataTable
                ' The shape is fetched again for each line, so every UpdateDataSet below sends a
                ' table holding only the current row.
                strSql = "Select * From " & strTableName & " Where ID =-1"
                dtTable1 = Connect.GetTable(strSql)
                StrField = Split(strRecord, vbTab)
                cntField = StrField.Length
                If cntField > 0 Then
                    If StrField(0).Trim <> "" Then
                        drow1 = dtTable1.NewRow
                        lblStatus.Text = "Importing Rec. No." & Sno.ToString
                        Application.DoEvents()
                        drow1.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drow1.Item("FY") = lblFY.Text
                        drow1.Item("Quarter") = cboQuarter.Text
                        drow1.Item("ReturnType") = cboReturnType.Text
                        ' SrNo comes from the running counter, not from the file, so stored rows
                        ' are numbered 1, 2, 3 and so on, with no gaps for skipped lines.
                        drow1.Item("SrNo") = Sno
                        ' Built from field 0 in the same format as the basic import. A basic row
                        ' and an income row with the same serial, FY and TAN therefore get the
                        ' same UIN.
                        drow1.Item("UIN") = "G" & Format(Val(StrField(0).Trim), "000000000") & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & txtTAN.Text
                        If cntField > 1 Then drow1.Item("IdenficationNum") = StrField(1).Trim
                        If cntField > 2 Then drow1.Item("Section") = StrField(2).Trim
                        ' A non-blank field 3 is used as the nature of income. Otherwise, if field
                        ' 2 contains a hyphen, the text after the first hyphen is used: "X-Y"
                        ' gives "Y", and "X-Y-Z" also gives "Y".
                        If cntField > 3 Then
                            If StrField(3).Trim = "" Then
                                If StrField(2).Trim.Contains("-") Then
                                    drow1.Item("NatureofIncome") = StrField(2).Trim.Split("-")(1)
                                End If
                            Else
                                drow1.Item("NatureofIncome") = StrField(3).Trim
                            End If
                        Else
                            ' A line with only three fields can still take the nature of income
                            ' from a hyphenated field 2.
                            If cntField > 2 AndAlso StrField(2).Trim.Contains("-") Then
                                drow1.Item("NatureofIncome") = StrField(2).Trim.Split("-")(1)
                            End If
                        End If
                        ' Val turns a blank or non-numeric amount into 0.
                        If cntField > 4 Then drow1.Item("Amount") = Val(StrField(4).Trim)
                        dtTable1.Rows.Add(drow1)
                        ' Saves this single row straight away. AcceptChanges then marks it as
                        ' unchanged in the local table.
                        Connect.UpdateDataSet(strSql, dtTable1)
                        dtTable1.AcceptChanges()
                        ' Advances only for lines that were actually saved, which keeps SrNo
                        ' contiguous.
                        Sno += 1
                    End If
                End If
            End If
            n += 1
        End While
        lblStatus.Text = "Please wait loading updated records.."
        lblStatus.Text = "15G Income Details Tab Delimited File Imported Successfully"
        ' Like the basic reload, this is skipped when any row raises an error, although the
        ' earlier rows remain stored.
        LoadIncomeDetails()
ExitProc:
        If strRead IsNot Nothing Then strRead.Close()
        Exit Sub
ErrorHandler:
        MsgBox("frmForm15GSupplement - Import15GIncomeDetailsTabDelimitedFile" & vbCrLf & Err.Description, vbInformation)
        Resume ExitProc
    End Sub
    ''' <summary>
    ''' Opens the template download through explorer. On Error Resume Next drops any failure without
    ''' a message.
    ''' </summary>
    Private Sub lnkDownloadTemplate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDownloadTemplate.LinkClicked
        On Error Resume Next
        Shell("explorer https://downloads.example/temp/Template15G15H.rar", vbMaximizedFocus)
    End Sub
    ''' <summary>
    ''' The two import buttons each call their own routine, and the hover and leave handlers below
    ''' share one pattern.
    ''' </summary>
    Private Sub btnImportTabDelimitedIncomeDetails_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImportTabDelimitedIncomeDetails.Click
        Import15GIncomeDetailsTabDelimitedFile()
    End Sub
    Private Sub btnImportTabDelimitedBasicDetails_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImportTabDelimitedBasicDetails.Click
        Import15GBasicDetailsTabDelimitedFile()
    End Sub
    ''' <summary>
    ''' Hovering shows the Image of the shared btnImage on frmAssesseeIndex, and leaving restores
    ''' that button's BackgroundImage.
    ''' </summary>
    Private Sub btnImportTabDelimitedBasicDetails_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnImportTabDelimitedBasicDetails.MouseHover
        btnImportTabDelimitedBasicDetails.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnImportTabDelimitedBasicDetails_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnImportTabDelimitedBasicDetails.MouseLeave
        btnImportTabDelimitedBasicDetails.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnImportTabDelimitedIncomeDetails_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnImportTabDelimitedIncomeDetails.MouseHover
        btnImportTabDelimitedIncomeDetails.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnImportTabDelimitedIncomeDetails_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnImportTabDelimitedIncomeDetails.MouseLeave
        btnImportTabDelimitedIncomeDetails.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' The upload button uses the same hover and leave image swap as the import buttons.
    ''' </summary>
    Private Sub btnUploadForm_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnUploadForm.MouseHover
        btnUploadForm.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnUploadForm_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnUploadForm.MouseLeave
        btnUploadForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' Regex.IsMatch is not anchored, so it returns True when any substring of text matches expr.
    ''' An invalid pattern throws an ArgumentException.
    ''' </summary>
    Private Function ShowMatch(ByVal text As String, ByVal expr As String) As Boolean
        Return Regex.IsMatch(text, expr)
    End Function
    ''' <summary>
    ''' Gives column 7 of the given row a drop-down whose choices depend on the status text. The
    ''' text must equal one of the four cases exactly. Any other status leaves the cell's current
    ''' type untouched.
    ''' </summary>
    Private Sub SubStatusList(ByVal strStatus As String, ByVal IntRow As Integer)
        Dim aa As String()
        Dim ct As New ComboBoxCellType
        ct.ListOffset = 0
        ct.ListWidth = 0
        ' MaxDrop lets up to ten items show at once, so only the eleven-item list needs scrolling.
        ct.MaxDrop = 10
        Select Case strStatus
            Case "AOP(Association of Persons)"
                aa = New String() {"Trust/Institution Registered u/s 12A ", _
                "Primary Agricultural Credit Society/Primary Co-operative Agricultural Bank", _
                "Rural Development Bank", "Any Other Co-operative Bank", "Any Other Co-operative Society", _
                "Other Trust/Institution", "Business Trust", "Investment Fund", "Trust other than trust eligible to file return in ITR-7", _
                "Private Discretionary Trust", "Society Registered under Societies Registration Act, 1860 or any law corresponding to that Act"}
                ct.Items = aa
                sprBasicDetails_Sheet1.Cells(IntRow, 7).CellType = ct
                Exit Sub
            Case "AJP (Artificial Juridical Person)"
                aa = New String() {"Estate of the Deceased", "Estate of the Insolvent", "Other AJP"}
                ct.Items = aa
                sprBasicDetails_Sheet1.Cells(IntRow, 7).CellType = ct
                Exit Sub
            Case "Firm"
                aa = New String() {"Partnership Firm", "LLP (Limited Liability Partnership)"}
                ct.Items = aa
                sprBasicDetails_Sheet1.Cells(IntRow, 7).CellType = ct
                Exit Sub
            Case "Company"
                aa = New String() {"Domestic Company", "Foreign Company"}
                ct.Items = aa
                sprBasicDetails_Sheet1.Cells(IntRow, 7).CellType = ct
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' Copies basic-grid columns 3 and 4, the UIN written by generateUINNo and the next column,
    ''' into income-grid columns 1 and 2 at the same row index.
    ''' </summary>
    Private Sub btnFillFromBasic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromBasic.Click
        Dim i As Short
        For i = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
            ' Grows the income sheet whenever i reaches its last row, so a spare row stays below
            ' the copied ones. For example, with 5 rows, i = 4 raises the count to 6.
            If i >= sprIncomeDetails_Sheet1.RowCount - 1 Then
                sprIncomeDetails_Sheet1.RowCount = sprIncomeDetails_Sheet1.RowCount + 1
            End If
            sprIncomeDetails_Sheet1.Cells(i, 1).Text = sprBasicDetails_Sheet1.Cells(i, 3).Text
            sprIncomeDetails_Sheet1.Cells(i, 2).Text = sprBasicDetails_Sheet1.Cells(i, 4).Text
        Next
    End Sub
    ''' <summary>
    ''' Checks that a password has been typed on the main screen's login tab, then shows the online
    ''' upload form. On Error Resume Next hides any failure.
    ''' </summary>
    Private Sub btnUploadForm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUploadForm.Click
        On Error Resume Next
        ' A browser name that is still unset defaults to "Chrome" before the upload form opens.
        If strWebbrowser = Nothing Then strWebbrowser = "Chrome"
        Dim passphrase As String = frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text
        If passphrase = "" Then
            MsgBox("Please enter the password on Login tab Mainscreen")
        Else
            frmOnlineUpload.Show()
            frmOnlineUpload.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds column 3 of each basic row from the serial in column 2, in the same UIN format as
    ''' the imports. A serial that is not numeric clears the UIN.
    ''' </summary>
    Private Sub generateUINNo()
        Dim i As Short
        For i = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
            If IsNumeric(sprBasicDetails_Sheet1.Cells(i, 2).Text) = True Then
                ' IsNumeric tests the cell's Text, while Val reads its Value. Padding then gives
                ' nine digits, so serial 7 yields "G000000007" followed by the FY characters and
                ' the TAN.
                sprBasicDetails_Sheet1.Cells(i, 3).Text = "G" & Format(Val(sprBasicDetails_Sheet1.Cells(i, 2).Value), "000000000") & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & txtTAN.Text
            Else
                sprBasicDetails_Sheet1.Cells(i, 3).Text = ""
            End If
        Next
    End Sub

End Class
