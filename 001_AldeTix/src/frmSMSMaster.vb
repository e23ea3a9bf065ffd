' Shows the SMS templates stored in TDS_SMSMaster (subject, text and template id) in a spreadsheet
' grid and writes the user's edits back to that table. On load the form copies its colours and
' background from frmAssesseeIndex, binds F2 to start editing a cell, and fills the grid with
' LoadSMSMaster. Saving walks the grid rows, updates the loaded row whose ID matches or adds a new
' one, writes the table, then reloads the grid. Each routine reports any error in a message box
' and exits.
Imports FarPoint.Win.Spread
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread.CellType
Public Class frmSMSMaster
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSMSMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L1
        Me.BackColor = frmAssesseeIndex.BackColor
        CheckSMSMasterTable()
        Dim imap As New FarPoint.Win.Spread.InputMap
        imap = sprMaster.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        ' With the grid focused, F2 opens the current cell for editing.
        imap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        LoadSMSMaster()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmSMSMaster : frmSMSMaster_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume L0 clears the error and leaves through the normal exit.
        Resume L0
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveMaster()
    End Sub

    Private Sub SaveMaster()
        On Error GoTo L1

        Dim SSql As String
        Dim DT As New DataTable
        Dim Dr As DataRow
        Dim i As Integer
        Dim ID As Long
        CheckDatabaseConnection()

        CheckSMSMasterTable()
        SSql = "Select * From " & "TDS_SMSMaster" & ""
        DT = GetTable(SSql)
        ' The loop stops after the last row holding data, so blank padding rows after it are not
        ' saved.
        For i = 0 To sprMaster_Sheet1.NonEmptyRowCount - 1
            ' Column 0 holds the ID. A blank or zero ID marks a row to insert; any other ID edits
            ' the loaded row with that ID.
            ID = Val(sprMaster_Sheet1.Cells(i, 0).Value)
            If ID = 0 Then
                Dr = DT.NewRow()
            Else
                ' If no loaded row has this ID, indexing the empty result raises an error. Control
                ' then jumps to L1, so UpdateDataSet is skipped and none of the edits are written.
                Dr = DT.Select("ID=" & ID.ToString)(0)
            End If
            Dr("SMSSubject") = sprMaster_Sheet1.Cells(i, 1).Text
            Dr("SMSText") = sprMaster_Sheet1.Cells(i, 2).Text
            Dr("TempletId") = Trim(sprMaster_Sheet1.Cells(i, 3).Text)

            If ID = 0 Then DT.Rows.Add(Dr)
        Next
        UpdateDataSet(SSql, DT)
        MsgBox("Data Saved Successfully")
        LoadSMSMaster()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmSMSMaster : SaveMaster " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub LoadSMSMaster()
        On Error GoTo L1
        Dim Sql, Sql1 As String
        Dim DT As New DataTable
        CheckDatabaseConnection()
        CheckSMSMasterTable()
        Sql = "ID,SMSSubject,SMSText,TempletId"
        Sql1 = "TDS_SMSMaster"
        Sql = "Select " & Sql & " From " & Sql1 & " Order By ID"
        DT = GetTable(Sql)
        ' Setting the count to 0 first removes the old rows before the new data is bound.
        sprMaster_Sheet1.RowCount = 0
        sprMaster_Sheet1.RowCount = DT.Rows.Count
        sprMaster_Sheet1.DataSource = DT
        ' The grid is padded with blank rows for new entries. For example, 4 loaded rows give a
        ' 15-row grid, and 20 rows give 30.
        If DT.Rows.Count < 15 Then
            sprMaster_Sheet1.RowCount = 15
        Else
            sprMaster_Sheet1.RowCount = sprMaster_Sheet1.RowCount + 10
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmSMSMaster : LoadSMSMaster " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
