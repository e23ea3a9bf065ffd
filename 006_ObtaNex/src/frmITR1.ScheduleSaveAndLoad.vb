' Saves and reloads the ITR1 form's schedule grids (bank accounts, taxes paid, two TDS lists and
' TCS) for the assessee, assessment year and return type shown on the form, and gives three
' buttons a hover image. The Save button calls SaveITR1 and then each schedule's save method in a
' fixed order. Each save reads the stored rows matching those three values and FormName 'ITR1',
' updates rows whose grid Id is set and appends rows whose Id is 0. It then writes the table back
' through Connect.UpdateDataSet and calls its matching load method to rebuild the grid. Each
' schedule save and load routine here traps its own errors, shows a message naming itself and
' returns normally.
Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hovering swaps in the image held by frmAssesseeIndex.btnImage, and leaving restores that
    ''' control's BackgroundImage; the other two buttons below use the same pair of handlers.
    ''' </summary>
    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnNonEReturnAck_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNonEReturnAck.MouseHover
        btnNonEReturnAck.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnNonEReturnAck_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNonEReturnAck.MouseLeave
        btnNonEReturnAck.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnFillFromMaster_Click(sender As Object, e As EventArgs) Handles btnFillFromMaster.Click
        FillFromMaster()
    End Sub

    ''' <summary>
    ''' SaveITR1 runs before the schedule saves. Each schedule save catches its own errors and
    ''' returns normally, so a failure in one still lets the later ones run, and L1 here is reached
    ''' only by errors not trapped inside the called methods.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        On Error GoTo L1
        btnSave.Enabled = False

        SaveITR1()

        SaveScheduleBA()

        SaveScheduleIT()

        SaveScheduleTDS1()

        SaveScheduleTDS2()

        SaveScheduleTCS()

        ' The button is enabled again only after all six save calls have returned.
        btnSave.Enabled = True

L0:     Exit Sub
' The error path re-enables the button too, so it is not left disabled after a failure.
L1:     btnSave.Enabled = True
        ' Resume L0 clears the error state and leaves through Exit Sub.
        MsgBox("Error at frmITR1 : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information) : Resume L0
    End Sub

    ''' <summary>
    ''' Writes the bank account grid back to TDS_ITRScheduleBA. A grid Id of 0 marks a row not yet
    ''' stored, and any other value must be the ID of a row fetched by the query below. Stored rows
    ''' that no longer appear on the grid are left as they are, since nothing here removes rows.
    ''' </summary>
    Private Sub SaveScheduleBA()
        On Error GoTo L1

        ' Each save and load routine checks the connection before its first query.
        DataGateway.CheckDatabaseConnection()

        Dim strSQL, strTable As String
        Dim tblAppGrid As New DataTable
        Dim drow As DataRow
        Dim rowcnt, Id As Long

        strTable = "TDS_ITRScheduleBA"
        ' The query fetches every stored row for the current assessee, AY, return type and form;
        ' these are the rows grid Ids are looked up in and the table new rows are added to. Quotes
        ' in the text values are doubled, and Val turns an assessee number typed as 12A into 12
        ' and an empty label into 0.
        strSQL = "Select * From " & strTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & Replace(lblAY.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'" & _
                         " And FormName='ITR1'"
        tblAppGrid = Connect.GetTable(strSQL)

        ' Only rows 0 to NonEmptyRowCount - 1 are read, so rows beyond that count are not saved.
        For rowcnt = 0 To sprBA_Sheet1.NonEmptyRowCount - 1
            Id = Val(sprBA_Sheet1.Cells(rowcnt, enmITR1BankAccounts.Id).Value)
            If Id = 0 Then
                drow = tblAppGrid.NewRow()
            Else
                ' If the Id is not among the fetched rows, Select returns an empty array and
                ' indexing it raises an error. Control goes to L1, the message is shown and
                ' UpdateDataSet is never reached, so none of this grid's edits are written.
                drow = tblAppGrid.Select("ID=" & Id.ToString())(0)
            End If
            ' The key columns are rewritten on existing rows as well, from the same values used in
            ' the query's filter.
            drow("AssesseeNo") = Val(lblAssesseeNo.Text)
            drow("AY") = lblAY.Text
            drow("ReturnType") = cboReturnType.Text
            drow("FormName") = "ITR1"
            drow("IFSCCode") = sprBA_Sheet1.Cells(rowcnt, enmITR1BankAccounts.IFSCCode).Text
            drow("BankName") = sprBA_Sheet1.Cells(rowcnt, enmITR1BankAccounts.BankName).Text
            drow("NameOfJointHolder") = sprBA_Sheet1.Cells(rowcnt, enmITR1BankAccounts.JointHolderName).Text
            drow("AccountNo") = sprBA_Sheet1.Cells(rowcnt, enmITR1BankAccounts.AccountNo).Text
            ' If the cell holds text, Val parses only its leading number: 1,500 becomes 1 and an
            ' empty cell becomes 0.
            drow("AccountBalance") = Val(sprBA_Sheet1.Cells(rowcnt, enmITR1BankAccounts.AccountBalance).Value)
            drow("AccountType") = sprBA_Sheet1.Cells(rowcnt, enmITR1BankAccounts.AccountType).Text
            ' The checkbox state is stored as 1 or 0, and LoadScheduleBA turns only 1 back into a
            ' ticked box.
            If sprBA_Sheet1.Cells(rowcnt, enmITR1BankAccounts.TransferRefund).Value = True Then
                drow("TransferRefund") = 1
            Else
                drow("TransferRefund") = 0
            End If

            ' Rows found by Select already belong to tblAppGrid and are edited in place, so only
            ' new rows need adding.
            If Id = 0 Then tblAppGrid.Rows.Add(drow)
        Next

        ' UpdateDataSet receives the same query text that produced tblAppGrid.
        Connect.UpdateDataSet(strSQL, tblAppGrid)

        ' Reloading reads the stored rows back, including the IDs the database holds for rows just
        ' inserted. A later save then finds them by Id instead of adding them again.
        LoadScheduleBA()

L0:     Exit Sub
L1:     MsgBox("Error at frmITR1 : SaveScheduleBA " & vbCrLf & Err.Description, MsgBoxStyle.Information) : Resume L0
    End Sub

    ''' <summary>
    ''' Fills the bank account grid cell by cell from the stored rows in ID order, turning NULLs
    ''' into empty text or 0. The grid always has at least five rows: 3 stored accounts show as 3
    ''' filled and 2 empty rows, while 7 show as exactly 7 with no spare row, unlike the bound
    ''' schedule grids.
    ''' </summary>
    Private Sub LoadScheduleBA()
        On Error GoTo L1

        DataGateway.CheckDatabaseConnection()

        Dim strSQL, strTable As String
        Dim tblAppGrid As New DataTable
        Dim drow As DataRow

        strTable = "TDS_ITRScheduleBA"
        strSQL = "Select * From " & strTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & Replace(lblAY.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'" & _
                         " And FormName='ITR1' Order by ID"
        tblAppGrid = Connect.GetTable(strSQL)
        If tblAppGrid.Rows.Count >= 5 Then
            ' Setting the count to 0 first clears the cells of the previous load before the
            ' resize; the same is done for fewer accounts.
            sprBA_Sheet1.RowCount = 0
            sprBA_Sheet1.RowCount = tblAppGrid.Rows.Count
        Else
            sprBA_Sheet1.RowCount = 0
            sprBA_Sheet1.RowCount = 5
        End If

        Dim ctr As Integer

        For ctr = 0 To tblAppGrid.Rows.Count - 1
            drow = tblAppGrid.Rows(ctr)
            ' The Id cell holds the stored ID that SaveScheduleBA uses to choose between update
            ' and insert.
            sprBA_Sheet1.Cells(ctr, enmITR1BankAccounts.Id).Value = Val(IIf(IsDBNull(drow("Id")) = True, 0, drow("Id")))
            sprBA_Sheet1.Cells(ctr, enmITR1BankAccounts.IFSCCode).Text = IIf(IsDBNull(drow("IFSCCode")) = True, "", drow("IFSCCode"))
            sprBA_Sheet1.Cells(ctr, enmITR1BankAccounts.BankName).Text = IIf(IsDBNull(drow("BankName")) = True, "", drow("BankName"))
            sprBA_Sheet1.Cells(ctr, enmITR1BankAccounts.JointHolderName).Text = IIf(IsDBNull(drow("NameOfJointHolder")) = True, "", drow("NameOfJointHolder"))
            sprBA_Sheet1.Cells(ctr, enmITR1BankAccounts.AccountNo).Text = IIf(IsDBNull(drow("AccountNo")) = True, "", drow("AccountNo"))
            sprBA_Sheet1.Cells(ctr, enmITR1BankAccounts.AccountBalance).Value = Val(IIf(IsDBNull(drow("AccountBalance")) = True, 0, drow("AccountBalance")))
            sprBA_Sheet1.Cells(ctr, enmITR1BankAccounts.AccountType).Text = IIf(IsDBNull(drow("AccountType")) = True, "", drow("AccountType"))
            ' Any value other than 1, including NULL, leaves the box unticked.
            If Val(IIf(IsDBNull(drow("TransferRefund")) = True, 0, drow("TransferRefund"))) = 1 Then
                sprBA_Sheet1.Cells(ctr, enmITR1BankAccounts.TransferRefund).Value = True
            Else
                sprBA_Sheet1.Cells(ctr, enmITR1BankAccounts.TransferRefund).Value = False
            End If
        Next
L0:     Exit Sub
L1:     MsgBox("Error at frmITR1 : LoadScheduleBA " & vbCrLf & Err.Description, MsgBoxStyle.Information) : Resume L0
    End Sub

    ''' <summary>
    ''' Uses the same match-or-append steps as SaveScheduleBA, for TDS_ITRScheduleIT. An Id that is
    ''' not among the fetched rows ends the method through L1 with nothing written.
    ''' </summary>
    Private Sub SaveScheduleIT()
        On Error GoTo L1

        DataGateway.CheckDatabaseConnection()

        Dim strSQL, strTable As String
        Dim tblAppGrid As New DataTable
        Dim drow As DataRow
        Dim rowcnt, Id As Long

        strTable = "TDS_ITRScheduleIT"
        strSQL = "Select * From " & strTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & Replace(lblAY.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'" & _
                         " And FormName='ITR1'"
        tblAppGrid = Connect.GetTable(strSQL)

        For rowcnt = 0 To sprIT_Sheet1.NonEmptyRowCount - 1
            Id = Val(sprIT_Sheet1.Cells(rowcnt, enmITR1TaxesPaidIT.Id).Value)
            If Id = 0 Then
                drow = tblAppGrid.NewRow()
            Else
                drow = tblAppGrid.Select("ID=" & Id.ToString())(0)
            End If
            drow("AssesseeNo") = Val(lblAssesseeNo.Text)
            drow("AY") = lblAY.Text
            drow("ReturnType") = cboReturnType.Text
            drow("FormName") = "ITR1"
            drow("TypeOfPayment") = sprIT_Sheet1.Cells(rowcnt, enmITR1TaxesPaidIT.ITNatureOfPayment).Text
            drow("BSRCode") = sprIT_Sheet1.Cells(rowcnt, enmITR1TaxesPaidIT.BSRCode).Text
            ' The deposit date is stored as the cell's displayed text, with no conversion to a
            ' date value.
            drow("DateOfDeposit") = sprIT_Sheet1.Cells(rowcnt, enmITR1TaxesPaidIT.DateOfDeposit).Text
            drow("ChallanNo") = sprIT_Sheet1.Cells(rowcnt, enmITR1TaxesPaidIT.ChallanNo).Text
            drow("TaxPaid") = Val(sprIT_Sheet1.Cells(rowcnt, enmITR1TaxesPaidIT.TaxPaid).Value)

            If Id = 0 Then tblAppGrid.Rows.Add(drow)
        Next

        Connect.UpdateDataSet(strSQL, tblAppGrid)

        ' The reload brings back stored IDs and recomputes the taxes-paid total from what was
        ' written.
        LoadScheduleIT()

L0:     Exit Sub
L1:     MsgBox("Error at frmITR1 : SaveScheduleIT " & vbCrLf & Err.Description, MsgBoxStyle.Information) : Resume L0
    End Sub

    ''' <summary>
    ''' Binds the fetched rows straight to the grid instead of copying cells. Only the columns
    ''' listed in strCol1 are selected, in that order, with ID first.
    ''' </summary>
    Private Sub LoadScheduleIT()
        On Error GoTo L1

        DataGateway.CheckDatabaseConnection()

        Dim strSQL, strCol1, strTable As String
        Dim tblAppGrid As New DataSet
        Dim tblTable As New DataTable

        strCol1 = "ID,TypeOfPayment,BSRCode,DateOfDeposit,ChallanNo,TaxPaid"

        strTable = "TDS_ITRScheduleIT"
        strSQL = "Select " & strCol1 & " From " & strTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & Replace(lblAY.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'" & _
                 " And FormName='ITR1' Order by ID"

        tblTable = Connect.GetTable(strSQL)

        ' Setting the count to 0 first discards the rows of any previous load before binding.
        sprIT_Sheet1.RowCount = 0
        sprIT_Sheet1.RowCount = tblTable.Rows.Count
        sprIT_Sheet1.DataSource = tblTable

        ' Padding after the bind keeps spare rows for new entries: 3 stored rows give 5 grid rows,
        ' 5 give 10 and 6 give 11.
        If tblTable.Rows.Count >= 5 Then
            sprIT_Sheet1.RowCount = sprIT_Sheet1.RowCount + 5
        Else
            sprIT_Sheet1.RowCount = 5
        End If

        ' Totals are recomputed only once the grid holds the loaded rows and its final row count.
        CalculateSchITTotal()

L0:     Exit Sub
L1:     MsgBox("Error at frmITR1 : LoadScheduleIT " & vbCrLf & Err.Description, MsgBoxStyle.Information) : Resume L0
    End Sub

    ''' <summary>
    ''' Uses the same pattern for TDS_ITRScheduleTDS1. The grid's GrossSalary column is written to
    ''' SalaryIncome, the column LoadScheduleTDS1 reads back.
    ''' </summary>
    Private Sub SaveScheduleTDS1()
        On Error GoTo L1

        DataGateway.CheckDatabaseConnection()

        Dim strSQL, strTable As String
        Dim tblAppGrid As New DataTable
        Dim drow As DataRow
        Dim rowcnt, Id As Long

        strTable = "TDS_ITRScheduleTDS1"
        strSQL = "Select * From " & strTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & Replace(lblAY.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'" & _
                         " And FormName='ITR1'"
        tblAppGrid = Connect.GetTable(strSQL)

        For rowcnt = 0 To sprTDS1_Sheet1.NonEmptyRowCount - 1
            Id = Val(sprTDS1_Sheet1.Cells(rowcnt, enmITR1TDS1DeductedBySalary.Id).Value)
            If Id = 0 Then
                drow = tblAppGrid.NewRow()
            Else
                drow = tblAppGrid.Select("ID=" & Id.ToString())(0)
            End If
            drow("AssesseeNo") = Val(lblAssesseeNo.Text)
            drow("AY") = lblAY.Text
            drow("ReturnType") = cboReturnType.Text
            drow("FormName") = "ITR1"
            drow("TAN") = sprTDS1_Sheet1.Cells(rowcnt, enmITR1TDS1DeductedBySalary.TAN).Text
            drow("EmployerName") = sprTDS1_Sheet1.Cells(rowcnt, enmITR1TDS1DeductedBySalary.EmployerName).Text
            drow("SalaryIncome") = Val(sprTDS1_Sheet1.Cells(rowcnt, enmITR1TDS1DeductedBySalary.GrossSalary).Value)
            drow("TaxDeducted") = Val(sprTDS1_Sheet1.Cells(rowcnt, enmITR1TDS1DeductedBySalary.TaxDeducted).Value)

            If Id = 0 Then tblAppGrid.Rows.Add(drow)
        Next

        Connect.UpdateDataSet(strSQL, tblAppGrid)

        LoadScheduleTDS1()

L0:     Exit Sub
L1:     MsgBox("Error at frmITR1 : SaveScheduleTDS1 " & vbCrLf & Err.Description, MsgBoxStyle.Information) : Resume L0
    End Sub

    ''' <summary>
    ''' Uses the same bind-and-pad steps as LoadScheduleIT: 0 stored rows give 5 empty grid rows,
    ''' and 8 give 13. The TDS1 total is recomputed afterwards.
    ''' </summary>
    Private Sub LoadScheduleTDS1()
        On Error GoTo L1

        DataGateway.CheckDatabaseConnection()

        Dim strSQL, strCol1, strTable As String
        Dim tblTable As New DataTable

        strCol1 = "ID,TAN,EmployerName,SalaryIncome,TaxDeducted"

        strTable = "TDS_ITRScheduleTDS1"
        strSQL = "Select " & strCol1 & " From " & strTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & Replace(lblAY.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'" & _
                 " And FormName='ITR1' Order by ID"

        tblTable = Connect.GetTable(strSQL)

        sprTDS1_Sheet1.RowCount = 0
        sprTDS1_Sheet1.RowCount = tblTable.Rows.Count
        sprTDS1_Sheet1.DataSource = tblTable

        If tblTable.Rows.Count >= 5 Then
            sprTDS1_Sheet1.RowCount = sprTDS1_Sheet1.RowCount + 5
        Else
            sprTDS1_Sheet1.RowCount = 5
        End If

        CalculateSchTDS1Total()

L0:     Exit Sub
L1:     MsgBox("Error at frmITR1 : LoadScheduleTDS1 " & vbCrLf & Err.Description, MsgBoxStyle.Information) : Resume L0
    End Sub

    ''' <summary>
    ''' Uses the same pattern for TDS_ITRScheduleTDS2. TaxDeducted, TDSClaim and SpouseAmt each go
    ''' through Val, so text that does not start with a number is stored as 0.
    ''' </summary>
    Private Sub SaveScheduleTDS2()
        On Error GoTo L1

        DataGateway.CheckDatabaseConnection()

        Dim strSQL, strTable As String
        Dim tblAppGrid As New DataTable
        Dim drow As DataRow
        Dim rowcnt, Id As Long

        strTable = "TDS_ITRScheduleTDS2"
        strSQL = "Select * From " & strTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & Replace(lblAY.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'" & _
                         " And FormName='ITR1'"
        tblAppGrid = Connect.GetTable(strSQL)

        For rowcnt = 0 To sprTDS2_Sheet1.NonEmptyRowCount - 1
            Id = Val(sprTDS2_Sheet1.Cells(rowcnt, enmITR1TDS2OnOther.Id).Value)
            If Id = 0 Then
                drow = tblAppGrid.NewRow()
            Else
                drow = tblAppGrid.Select("ID=" & Id.ToString())(0)
            End If
            drow("AssesseeNo") = Val(lblAssesseeNo.Text)
            drow("AY") = lblAY.Text
            drow("ReturnType") = cboReturnType.Text
            drow("FormName") = "ITR1"
            drow("TAN") = sprTDS2_Sheet1.Cells(rowcnt, enmITR1TDS2OnOther.TAN).Text
            drow("DeductorName") = sprTDS2_Sheet1.Cells(rowcnt, enmITR1TDS2OnOther.DeductorName).Text
            drow("CertNo") = sprTDS2_Sheet1.Cells(rowcnt, enmITR1TDS2OnOther.CertNo).Text
            ' DeductedYear is stored as the cell's text, not converted to a number.
            drow("DeductedYear") = sprTDS2_Sheet1.Cells(rowcnt, enmITR1TDS2OnOther.DeductedYear).Text
            drow("TaxDeducted") = Val(sprTDS2_Sheet1.Cells(rowcnt, enmITR1TDS2OnOther.TaxDeducted).Value)
            drow("TDSClaim") = Val(sprTDS2_Sheet1.Cells(rowcnt, enmITR1TDS2OnOther.TDSClaim).Value)
            drow("SpouseAmt") = Val(sprTDS2_Sheet1.Cells(rowcnt, enmITR1TDS2OnOther.SpouseAmt).Value)

            If Id = 0 Then tblAppGrid.Rows.Add(drow)
        Next

        Connect.UpdateDataSet(strSQL, tblAppGrid)

        LoadScheduleTDS2()

L0:     Exit Sub
L1:     MsgBox("Error at frmITR1 : SaveScheduleTDS2 " & vbCrLf & Err.Description, MsgBoxStyle.Information) : Resume L0
    End Sub

    ''' <summary>
    ''' Uses the same pattern for TDS_ITRScheduleTCS. This save runs last in btnSave_Click, so the
    ''' TCS grid is saved and rebuilt after the other four schedules.
    ''' </summary>
    Private Sub SaveScheduleTCS()
        On Error GoTo L1

        DataGateway.CheckDatabaseConnection()

        Dim strSQL, strTable As String
        Dim tblAppGrid As New DataTable
        Dim drow As DataRow
        Dim rowcnt, Id As Long

        strTable = "TDS_ITRScheduleTCS"
        strSQL = "Select * From " & strTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & Replace(lblAY.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'" & _
                         " And FormName='ITR1'"
        tblAppGrid = Connect.GetTable(strSQL)

        For rowcnt = 0 To sprTCS_Sheet1.NonEmptyRowCount - 1
            Id = Val(sprTCS_Sheet1.Cells(rowcnt, enmITR1TCS.Id).Value)
            If Id = 0 Then
                drow = tblAppGrid.NewRow()
            Else
                drow = tblAppGrid.Select("ID=" & Id.ToString())(0)
            End If
            drow("AssesseeNo") = Val(lblAssesseeNo.Text)
            drow("AY") = lblAY.Text
            drow("ReturnType") = cboReturnType.Text
            drow("FormName") = "ITR1"
            drow("TAN") = sprTCS_Sheet1.Cells(rowcnt, enmITR1TCS.TAN).Text
            drow("CollectorName") = sprTCS_Sheet1.Cells(rowcnt, enmITR1TCS.CollectorName).Text
            drow("TaxCollected") = Val(sprTCS_Sheet1.Cells(rowcnt, enmITR1TCS.TaxCollected).Value)
            drow("TCSClaim") = Val(sprTCS_Sheet1.Cells(rowcnt, enmITR1TCS.TCSClaim).Value)
            drow("SpouseAmt") = Val(sprTCS_Sheet1.Cells(rowcnt, enmITR1TCS.SpouseAmt).Value)


            ' New rows join tblAppGrid only here, after every field is set; rows found by ID are
            ' changed in place.
            If Id = 0 Then tblAppGrid.Rows.Add(drow)
        Next

        Connect.UpdateDataSet(strSQL, tblAppGrid)

        LoadScheduleTCS()

L0:     Exit Sub
L1:     MsgBox("Error at frmITR1 : SaveScheduleTCS " & vbCrLf & Err.Description, MsgBoxStyle.Information) : Resume L0
    End Sub

    ''' <summary>
    ''' Binds the stored TCS rows and pads the grid like the other bound schedules, then recomputes
    ''' the TCS totals from the rebuilt grid.
    ''' </summary>
    Private Sub LoadScheduleTCS()
        On Error GoTo L1

        DataGateway.CheckDatabaseConnection()

        Dim strSQL, strCol1, strTable As String
        Dim tblTable As New DataTable

        strCol1 = "ID,TAN,CollectorName,TaxCollected,TCSClaim,SpouseAmt"

        strTable = "TDS_ITRScheduleTCS"
        strSQL = "Select " & strCol1 & " From " & strTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & Replace(lblAY.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'" & _
                 " And FormName='ITR1' Order by ID"

        tblTable = Connect.GetTable(strSQL)

        sprTCS_Sheet1.RowCount = 0
        sprTCS_Sheet1.RowCount = tblTable.Rows.Count
        sprTCS_Sheet1.DataSource = tblTable

        If tblTable.Rows.Count >= 5 Then
            sprTCS_Sheet1.RowCount = sprTCS_Sheet1.RowCount + 5
        Else
            sprTCS_Sheet1.RowCount = 5
        End If

        CalculateSchTCSTotal()

L0:     Exit Sub
L1:     MsgBox("Error at frmITR1 : LoadScheduleTCS " & vbCrLf & Err.Description, MsgBoxStyle.Information) : Resume L0
    End Sub
    ''' <summary>
    ''' Called by SaveScheduleTDS2 after writing. It selects ID and the seven columns that save
    ''' writes apart from the key fields, pads the grid like the other bound loads, then runs
    ''' CalculateSchTDS2Total.
    ''' </summary>
    Private Sub LoadScheduleTDS2()
        On Error GoTo L1

        DataGateway.CheckDatabaseConnection()

        Dim strSQL, strCol1, strTable As String
        Dim tblTable As New DataTable

        strCol1 = "ID,TAN,DeductorName,CertNo,DeductedYear,TaxDeducted,TDSClaim,SpouseAmt"

        strTable = "TDS_ITRScheduleTDS2"
        strSQL = "Select " & strCol1 & " From " & strTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And AY='" & Replace(lblAY.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'" & _
                 " And FormName='ITR1' Order by ID"

        tblTable = Connect.GetTable(strSQL)

        sprTDS2_Sheet1.RowCount = 0
        sprTDS2_Sheet1.RowCount = tblTable.Rows.Count
        sprTDS2_Sheet1.DataSource = tblTable

        If tblTable.Rows.Count >= 5 Then
            sprTDS2_Sheet1.RowCount = sprTDS2_Sheet1.RowCount + 5
        Else
            sprTDS2_Sheet1.RowCount = 5
        End If

        CalculateSchTDS2Total()

L0:     Exit Sub
L1:     MsgBox("Error at frmITR1 : LoadScheduleTDS2 " & vbCrLf & Err.Description, MsgBoxStyle.Information) : Resume L0
    End Sub
End Class
