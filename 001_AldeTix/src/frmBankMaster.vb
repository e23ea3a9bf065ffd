' Edits the list of bank branches kept in the TDS_ChallanBankMaster table through a spreadsheet
' grid. Column 0 of each grid row holds the record ID, with 0 for a row not yet stored, and
' columns 1 to 4 hold the branch name and the BSR, MICR and IFSC codes. Loading fills the grid
' from the table, and Save writes the grid back through a freshly read DataTable and then reloads.
' Delete Row removes a stored record from the database at once, without waiting for Save.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Public Class frmBankMaster

    Private Sub frmBankMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' The table check runs before the first load, and an error in either call jumps to L0 and
        ' shows its description.
        CheckChallanBankMasterTable()
        LoadBankMaster()
        Me.Text = Me.Text & "- " & strAssesseeName
        Exit Sub
L0:
        MsgBox("Error at frmBankMaster : frmBankMaster_Load" & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    Private Sub SaveBankMaster()
        On Error GoTo L1
        Dim FromTableName As String = "TDS_ChallanBankMaster"
        Dim strTSql As String = "Select * From " & FromTableName & ""
        Dim i As Integer
        Dim lID As Long
        ' The whole table is read again so that each grid row with an ID can be matched to its
        ' stored row, and an edit to a matched row is recorded as a change to that row.
        Dim dtTDSBank As DataTable = Connect.GetTable(strTSql)
        Dim dRowcheck As DataRow
        ' Rows are read only up to the sheet's non-empty row count. A row whose hidden ID is 0
        ' and that holds some text becomes a new record; any other row updates the record loaded
        ' with that ID.
        For i = 0 To sprBank_Sheet1.NonEmptyRowCount - 1
            lID = Val(sprBank_Sheet1.Cells(i, 0).Value)
            If lID = 0 And sprBank_Sheet1.Cells(i, 1).Text = "" And sprBank_Sheet1.Cells(i, 2).Text = "" And sprBank_Sheet1.Cells(i, 3).Text = "" And sprBank_Sheet1.Cells(i, 4).Text = "" Then Continue For
            If lID = 0 Then
                dRowcheck = dtTDSBank.NewRow
            Else
                ' Select returns every row with this ID and the first one is taken. If no row
                ' matches, indexing fails and control jumps to L1, so nothing is written.
                dRowcheck = dtTDSBank.Select("ID=" & lID.ToString)(0)
            End If
            dRowcheck("BankBranchName") = sprBank_Sheet1.Cells(i, 1).Text
            dRowcheck("BSRCODE") = sprBank_Sheet1.Cells(i, 2).Text
            dRowcheck("MICRCode") = sprBank_Sheet1.Cells(i, 3).Text
            dRowcheck("IFSCCode") = sprBank_Sheet1.Cells(i, 4).Text
            ' Only new rows are added to the table, because matched rows were already edited in
            ' place.
            If (lID = 0) Then dtTDSBank.Rows.Add(dRowcheck)
        Next i
        ' The same select text is passed on to UpdateDataSet, which writes the changes.
        Connect.UpdateDataSet(strTSql, dtTDSBank)
        ' Reloading puts the new record IDs into column 0, so a second Save updates these rows
        ' instead of inserting them again.
        LoadBankMaster()
        MsgBox("Saved Successfully")
L0:
        Exit Sub
L1:
        ClsError.LogError("Error at frmBankMaster : SaveBankMaster ")
        ClsError.ReportErrors()
        Resume L0
    End Sub
    Private Sub LoadBankMaster()
        On Error GoTo L1

        Dim SelectFields As String = "ID,BankBranchName,BSRCODE,MICRCode,IFSCCode"
        Dim FromTableName As String = "TDS_ChallanBankMaster"

        Dim strTDSql As String = "Select " & SelectFields & " From " & FromTableName & ""
        Dim dtTdsBank As DataTable = Connect.GetTable(strTDSql)
        ' Setting the count to 0 clears the old rows before the grid is bound to the new table.
        sprBank_Sheet1.RowCount = 0
        sprBank_Sheet1.RowCount = dtTdsBank.Rows.Count
        sprBank_Sheet1.DataSource = dtTdsBank
        ' The grid is padded with blank rows for input. For example, 4 records give 15 rows and 20
        ' records give 30 rows.
        If dtTdsBank.Rows.Count < 15 Then
            sprBank_Sheet1.RowCount = 15
        Else
            sprBank_Sheet1.RowCount += 10
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmBankMaster : LoadBankMaster " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    Private Sub sprBank_Advance(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprBank.Advance
        If e.AdvanceNext Then
            ' Moving forward past the last cell adds one row, so typing can go on below the padded
            ' rows.
            sprBank_Sheet1.RowCount = sprBank_Sheet1.RowCount + 1
        End If
    End Sub
    Private Sub sprBank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprBank.KeyDown
        Dim Index As Integer = sprBank_Sheet1.ActiveRowIndex
        Dim ColIndex As Integer = sprBank_Sheet1.ActiveColumnIndex

        ' Delete or Escape clears only the active cell, and only when that cell is selected and
        ' neither its column nor the cell is locked.
        If e.KeyCode = System.Windows.Forms.Keys.Delete Or e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If sprBank_Sheet1.IsSelected(Index, ColIndex) And Not sprBank_Sheet1.Columns(ColIndex).Locked Then
                If Not sprBank_Sheet1.Cells(Index, ColIndex).Locked Then sprBank_Sheet1.Cells(Index, ColIndex).ResetText()
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Enter Then
        End If
    End Sub
    Private Sub DeleteRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRowToolStripMenuItem.Click
        On Error GoTo L1

        Dim sqlCmd As New SqlClient.SqlCommand
        ' The ID is read from the active row before the question is asked, and a blank cell gives
        ' 0.
        Dim lBankID As Long = Val(sprBank_Sheet1.Cells(sprBank_Sheet1.ActiveRowIndex, 0).Value)
        If MsgBox("Do you want to Delete the Row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' A stored record is deleted from the database at once, apart from Save. A row with ID
            ' 0 is only removed from the grid.
            If lBankID > 0 Then
                Dim strTDSql As String
                Dim strTableName As String = ""
                strTableName = "TDS_ChallanBankMaster"
                ' The connection check runs before the command uses cnTPTDS.
                DataGateway.CheckDatabaseConnection()
                strTDSql = "Delete from " & strTableName & " Where ID =" & lBankID.ToString
                sqlCmd = New SqlClient.SqlCommand(strTDSql, cnTPTDS)
                sqlCmd.ExecuteNonQuery()
                sprBank_Sheet1.RemoveRows(sprBank_Sheet1.ActiveRowIndex, 1)
            Else
                sprBank_Sheet1.RemoveRows(sprBank_Sheet1.ActiveRowIndex, 1)
            End If
        End If
L0:
        sqlCmd = Nothing
        Exit Sub
L1:
        ClsError.LogError("frmBankMaster - DeleteRowToolStripMenuItem_Click :")
        ClsError.ReportErrors()
        Resume L0
    End Sub
    Private Sub PreviewPrintSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewPrintSheetToolStripMenuItem.Click
        PrintSpreadSheet(sprBank, "Bank Master", "TaxPro e-TDS")
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveBankMaster()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnCancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseHover
        ' Hovering shows the button image, and MouseLeave puts the background image back.
        btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseLeave
        btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

End Class
