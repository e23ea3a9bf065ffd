' Written from the form's controls and the models beside them (no file of this form handled these
' events): the search box and PAN-status boxes reload the list (LoadDeducteeMaster, as picSearch
' does), deductees are copied from the client list, the TRACES PAN verification file is made and
' its result read back, and TRACES itself is left to its host (btnLoginToTRACES).
Partial Public Class frmDeducteeMaster

    ''' <summary>
    ''' Each of these five boxes, the no-TRACES-ID box among them, reloads the list with the current
    ''' search text, so the status filters and the search always apply together.
    ''' </summary>
    Private Sub PANStatus_CheckedChanged(sender As Object, e As EventArgs) Handles chkPANNotVerified.CheckedChanged, chkPANVerified.CheckedChanged, chkPANInOperative.CheckedChanged, chkPANInvalid.CheckedChanged, chkDontHaveTRACESID.CheckedChanged
        Call LoadDeducteeMaster(txtSearch.Text)
    End Sub

    Private Sub txtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearch.KeyPress
        ' Only Enter reloads the list. Setting Handled stops the text box from processing the
        ' Enter key any further.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            Call LoadDeducteeMaster(txtSearch.Text)
        End If
    End Sub

    Private Sub radAIR_CheckedChanged(sender As Object, e As EventArgs) Handles radAIR.CheckedChanged, radAll.CheckedChanged
        ' CheckedChanged fires on the button being cleared as well as on the one being ticked, so
        ' this test lets each switch reload only once. The reload passes an empty search, not the
        ' search box text.
        If CType(sender, RadioButton).Checked = True Then
            blnChange = False
            Call LoadDeducteeMaster("")
        End If
    End Sub

    Private Sub ChkVerifyAllNotVerifiedPAN_CheckedChanged(sender As Object, e As EventArgs) Handles ChkVerifyAllNotVerifiedPAN.CheckedChanged
        ' The mirrored tick raises chkPANNotVerified's own CheckedChanged, which reloads the list
        ' through PANStatus_CheckedChanged. Assigning an unchanged value raises nothing.
        chkPANNotVerified.Checked = ChkVerifyAllNotVerifiedPAN.Checked
    End Sub

    Private Sub cboDeductor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDeductor.SelectedIndexChanged
        ' Val turns a missing or non-numeric SelectedValue into 0, so in that case no login
        ' details are loaded.
        If Val(cboDeductor.SelectedValue) > 0 Then LoadLoginDetails(Val(cboDeductor.SelectedValue))
    End Sub

    Private Sub btnStopWaitCursor_Click(sender As Object, e As EventArgs) Handles btnStopWaitCursor.Click
        ' The cursor is restored at once. The verification runs set blnStop back to False when
        ' they start and when they end.
        blnStop = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnUploadPANVerificationFile_Click(sender As Object, e As EventArgs) Handles btnUploadPANVerificationFile.Click
        ' Upload reuses the TRACES login handler. The file itself is uploaded by the user on the
        ' site.
        btnLoginToTRACES_Click(sender, e)
    End Sub

    Private Sub UntickAllInoperativePANVerifiedMarkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UntickAllInoperativePANVerifiedMarkToolStripMenuItem.Click
        ' Clears column 23, the inoperative tick that btnImportCSV writes, on every filled row.
        ' The grid changes only and is written to the database by Save.
        For i As Integer = 0 To sprDeducteeMaster_Sheet1.NonEmptyRowCount - 1
            sprDeducteeMaster_Sheet1.Cells(i, 23).Value = False
            blnChange = True
        Next
    End Sub

    Private Sub UntickInoperativePANVerifiedMarkForSelectedRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UntickInoperativePANVerifiedMarkForSelectedRowToolStripMenuItem.Click
        ' An ActiveRowIndex below zero means no row is active, so nothing is changed.
        If sprDeducteeMaster_Sheet1.ActiveRowIndex < 0 Then Exit Sub
        sprDeducteeMaster_Sheet1.Cells(sprDeducteeMaster_Sheet1.ActiveRowIndex, 23).Value = False
        blnChange = True
    End Sub

    ''' <summary>The return form of the ticked category, as LoadDeducteeMaster reads it.</summary>
    Private Function SelectedFormNo() As String
        ' The options are tested in this order, so the first ticked one wins. With none ticked the
        ' empty string is returned, and the queries then match only rows whose FormNo is empty.
        If optSalary.Checked Then Return "24Q"
        If optNonSalary.Checked Then Return "26Q"
        If optNonResidence.Checked Then Return "27Q"
        If optTCS.Checked Then Return "27EQ"
        If radAIR.Checked Then Return "61A"
        If rad26QB.Checked Then Return "26QB"
        Return ""
    End Function

    Private Sub DeleteDuplicatePAN_Click(sender As Object, e As EventArgs) Handles DeleteDuplicatePAN.Click
        On Error GoTo L1
        ' The list keeps, for each PAN, the first row in name order; the later rows are deleted.
        Dim cn As System.Data.Common.DbConnection = If(blnIsMySql, CType(cnTPTDSMySql, System.Data.Common.DbConnection), cnTPTDS)
        If cn.State <> ConnectionState.Open Then cn.Open()
        Dim cmd = cn.CreateCommand()
        cmd.CommandText = "Select ID, PAN From TDS_DeducteeDetails Where AssesseeNo=@No And FormNo=@Form Order by DeducteeName"
        Dim p1 = cmd.CreateParameter() : p1.ParameterName = "@No" : p1.Value = lnAssesseeNo : cmd.Parameters.Add(p1)
        Dim p2 = cmd.CreateParameter() : p2.ParameterName = "@Form" : p2.Value = SelectedFormNo() : cmd.Parameters.Add(p2)
        Dim dt As New DataTable
        dt.Load(cmd.ExecuteReader())
        ' HashSet.Add returns False for a PAN already seen, so a row's ID is queued only from the
        ' second occurrence on. For three rows named Amit, Bina and Ravi that share one PAN, the
        ' IDs of Bina and Ravi are queued. Blank PANs are never counted as duplicates, and the
        ' comparison is case-sensitive.
        Dim seen As New HashSet(Of String)
        Dim ids As New List(Of String)
        For Each row As DataRow In dt.Rows
            Dim strPAN As String = row("PAN").ToString.Trim
            ' CLng makes the queued IDs plain numbers, because they are joined straight into the
            ' SQL text. A non-numeric ID raises an error that L1 reports.
            If strPAN <> "" AndAlso Not seen.Add(strPAN) Then ids.Add(CLng(row("ID")).ToString)
        Next
        If ids.Count = 0 Then
            MsgBox("No duplicate PAN found.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Do you want to delete " & ids.Count & " rows with duplicate PAN from the database?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Rows are deleted from the database, not from the grid, so the list is reloaded to
            ' show what remains.
            RunSql("Delete from TDS_DeducteeDetails Where ID IN(" & String.Join(", ", ids) & ")")
            Call LoadDeducteeMaster(txtSearch.Text)
        End If
L0:
        Exit Sub
L1:
        MsgBox("frmDeducteeMaster - DeleteDuplicatePAN_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    Private Sub AddDeducteeFromAssesseeIndexToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AddDeducteeFromAssesseeIndexToolStripMenuItem1.Click
        On Error GoTo L1
        ' The grid's columns: Assessee No, Select, Name, PAN, Status, Address1, Address2, City, PIN,
        ' DOB, Gender, Residential Status, Email ID, Contact Number, State.
        Dim dt As DataTable = GetTable("Select AssesseeNo, 0 As Sel, Assessee_Name, PAN, Status, Address1, Address2, City, PIN, Date_of_Birth, Sex, Residential_Status, eMail, MobileNo, State From TDS_AssesseeInfo Order by Assessee_Name")
        ' Setting the count to 0 first removes the old rows before the sheet is sized to the new
        ' table.
        sprAssesseeMaster_Sheet1.RowCount = 0
        sprAssesseeMaster_Sheet1.RowCount = dt.Rows.Count
        For r As Integer = 0 To dt.Rows.Count - 1
            ' Columns 0 to 14 follow the query's fifteen columns in order. Column 1, the "0 As
            ' Sel" column, gets an unticked Boolean instead of text so that it works as a
            ' checkbox.
            For c As Integer = 0 To 14
                If c = 1 Then
                    sprAssesseeMaster_Sheet1.Cells(r, c).Value = False
                Else
                    sprAssesseeMaster_Sheet1.Cells(r, c).Text = dt.Rows(r)(c).ToString
                End If
            Next
        Next
        grpAddDeducteeFromAssesseeIndex.Location = New Point(10, 60)
        grpAddDeducteeFromAssesseeIndex.Visible = True
        grpAddDeducteeFromAssesseeIndex.BringToFront()
L0:
        Exit Sub
L1:
        MsgBox("frmDeducteeMaster - AddDeducteeFromAssesseeIndex :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    Private Sub btnAddFromAssesseeIndex_Click(sender As Object, e As EventArgs) Handles btnAddFromAssesseeIndex.Click
        ' Each ticked client goes to the next empty row of the list (a new row, ID 0), to be saved
        ' with Save: client-list column -> list column.
        Dim map = New Integer(,) {{2, 4}, {3, 5}, {4, 6}, {5, 7}, {6, 8}, {7, 9}, {8, 10}, {9, 11}, {10, 12}, {11, 16}, {12, 19}, {13, 20}, {14, 22}}
        ' With 10 filled rows and 2 ticked clients, the clients go to rows 10 and 11, and the
        ' sheet grows by one row whenever it is full.
        Dim intRow As Integer = sprDeducteeMaster_Sheet1.NonEmptyRowCount
        For r As Integer = 0 To sprAssesseeMaster_Sheet1.RowCount - 1
            If sprAssesseeMaster_Sheet1.Cells(r, 1).Value = True Then
                If intRow >= sprDeducteeMaster_Sheet1.RowCount Then sprDeducteeMaster_Sheet1.RowCount = intRow + 1
                For m As Integer = 0 To map.GetLength(0) - 1
                    sprDeducteeMaster_Sheet1.Cells(intRow, map(m, 1)).Text = sprAssesseeMaster_Sheet1.Cells(r, map(m, 0)).Text
                Next
                intRow = intRow + 1
                blnChange = True
            End If
        Next
        grpAddDeducteeFromAssesseeIndex.Visible = False
    End Sub

    Private Sub btnCancelFromAssesseeIndex_Click(sender As Object, e As EventArgs) Handles btnCancelFromAssesseeIndex.Click
        grpAddDeducteeFromAssesseeIndex.Visible = False
    End Sub

    ''' <summary>The file of PANs that TRACES' bulk PAN verification takes, one PAN a line.</summary>
    Private Function PANVerificationFile() As String
        ' For form 26Q and assessee 12 the file is PANVerification_26Q_12.csv in the startup
        ' folder. Each form and client pair therefore has its own file, and that file is replaced
        ' on every run.
        Return System.IO.Path.Combine(Application.StartupPath, "PANVerification_" & SelectedFormNo() & "_" & lnAssesseeNo.ToString & ".csv")
    End Function

    Private Sub btnIGenerateCSV_Click(sender As Object, e As EventArgs) Handles btnIGenerateCSV.Click
        On Error GoTo L1
        Dim lines As New List(Of String)
        For i As Integer = 0 To sprDeducteeMaster_Sheet1.NonEmptyRowCount - 1
            ' The PAN is upper-cased before the check and the duplicate test, so PANs that differ
            ' only in case give one line. PANs that fail CheckPan are left out, and a list with
            ' none of them still writes an empty file.
            Dim strPAN As String = sprDeducteeMaster_Sheet1.Cells(i, 5).Text.Trim.ToUpper
            If CheckPan(strPAN) AndAlso Not lines.Contains(strPAN) Then lines.Add(strPAN)
        Next
        System.IO.File.WriteAllLines(PANVerificationFile(), lines)
        MsgBox("PAN Verification File created with " & lines.Count & " PAN : " & PANVerificationFile() & vbCrLf & "Upload it on TRACES (Login / Upload Verification File).", MsgBoxStyle.Information)
L0:
        Exit Sub
L1:
        MsgBox("frmDeducteeMaster - btnIGenerateCSV_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    Private Sub btnImportCSV_Click(sender As Object, e As EventArgs) Handles btnImportCSV.Click
        On Error GoTo L1
        ' TRACES' result file: a line per PAN with its name and status (Valid / Invalid /
        ' Inoperative). Matching rows get the verified tick (1), the inoperative tick (23), the
        ' verification date (24) and the name as per PAN (25).
        Dim dlg As New OpenFileDialog With {.Filter = "PAN Verification Result (*.csv;*.txt)|*.csv;*.txt"}
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim intMarked As Integer = 0
        For Each strLine As String In System.IO.File.ReadAllLines(dlg.FileName)
            Dim parts() As String = strLine.Split(","c)
            ' The PAN is the first comma-separated field that passes CheckPan after quotes and
            ' spaces are stripped. Lines without one, such as a header, are skipped.
            Dim strPAN As String = parts.Select(Function(p) p.Trim(""""c, " "c).ToUpper).FirstOrDefault(Function(p) CheckPan(p))
            If strPAN Is Nothing Then Continue For
            Dim blnInoperative As Boolean = strLine.ToUpper.Contains("INOPERATIVE")
            ' "INVALID" contains "VALID", so it has to be ruled out before the VALID test. A line
            ' reading "...,Invalid" ends with both flags False. A line with none of the three
            ' words also leaves the row unverified.
            Dim blnValid As Boolean = Not blnInoperative AndAlso Not strLine.ToUpper.Contains("INVALID") AndAlso strLine.ToUpper.Contains("VALID")
            ' Every row holding that PAN is marked, so duplicate rows each add to intMarked.
            For i As Integer = 0 To sprDeducteeMaster_Sheet1.NonEmptyRowCount - 1
                If sprDeducteeMaster_Sheet1.Cells(i, 5).Text.Trim.ToUpper = strPAN Then
                    sprDeducteeMaster_Sheet1.Cells(i, 1).Value = blnValid
                    sprDeducteeMaster_Sheet1.Cells(i, 23).Value = blnInoperative
                    sprDeducteeMaster_Sheet1.Cells(i, 24).Text = Date.Now.ToString
                    ' The name is taken from the third field only when the line has one. Otherwise
                    ' the name column keeps its earlier value.
                    If parts.Length > 2 Then sprDeducteeMaster_Sheet1.Cells(i, 25).Text = parts(2).Trim(""""c, " "c)
                    intMarked = intMarked + 1
                    blnChange = True
                End If
            Next
        Next
        MsgBox(intMarked & " rows marked from the PAN Verification Result. Press Save to keep them.", MsgBoxStyle.Information)
L0:
        Exit Sub
L1:
        MsgBox("frmDeducteeMaster - btnImportCSV_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub
End Class
