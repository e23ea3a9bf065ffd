' Keeps two grids on this form in step with two database tables: the firm-share grid with
' TDS_Form28AShareIncome and the profit-and-gains grid with TDS_Form28APG, both keyed by
' GalreRen_TDS.lnAssesseeNo and the assessment year text in cboAssessmentYear. Each save replaces
' every stored row for that key. It backs up the stored rows, deletes them and inserts one row per
' grid row. If the insert fails, it deletes again and writes the backup back. Each load clears its
' grid and refills it from the same key. Every method first calls
' DataGateway.CheckDatabaseConnection and the matching check-table routine, and the save methods
' only ever set blnSaveFailed to True.
Partial Public Class frmForm28A
    Inherits System.Windows.Forms.Form

    Private Sub SaveForm28AShareIncome()
        On Error GoTo ErrHand
        Dim lsSQL As String
        Dim DtSource As New DataTable
        Dim Dr As DataRow
        Dim lnRowCtr As Integer
        Dim lbValue As Boolean = False


        DataGateway.CheckDatabaseConnection()
        checkForm28AShareIncomeTable()

        ' The backup holds the stored rows for this assessee and year before anything is removed,
        ' and RestoreRows writes it back if the save does not complete.
        Dim DtBackup As New DataTable
        ' Doubling single quotes keeps the year text inside the SQL literal, so a year typed as
        ' O'X is sent as O''X; AssesseeNo goes in unquoted as a number.
        lsSQL = "Select * From TDS_Form28AShareIncome Where AssesseeNo = " & GalreRen_TDS.lnAssesseeNo.ToString & " And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'"
        DtBackup = Connect.GetTable(lsSQL)

        lsSQL = "delete From TDS_Form28AShareIncome Where AssesseeNo = " & GalreRen_TDS.lnAssesseeNo.ToString & " And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'"
        Connect.RunSql(lsSQL)
        ' From here on the old rows are gone, so errors are sent to RestoreRows; an error before
        ' this point goes to ErrExit with nothing to restore.
        lbValue = True

        ' Run after the delete, this select finds no rows and only supplies the column layout for
        ' NewRow; lsSQL is then reused as the select passed to UpdateDataSet.
        lsSQL = "Select * From TDS_Form28AShareIncome Where AssesseeNo = " & GalreRen_TDS.lnAssesseeNo.ToString & " And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'"
        DtSource = Connect.GetTable(lsSQL)

        ' Rows 0 to NonEmptyRowCount - 1 are written in grid order, each grid row becoming one new
        ' record.
        For lnRowCtr = 0 To sprFirmShare_Sheet1.NonEmptyRowCount - 1
            Dr = DtSource.NewRow
            Dr("AssesseeNo") = GalreRen_TDS.lnAssesseeNo.ToString
            Dr("AY") = cboAssessmentYear.Text

            Dr("FirmName") = sprFirmShare_Sheet1.Cells.Item(lnRowCtr, 0).Text
            Dr("FirmAddress") = sprFirmShare_Sheet1.Cells.Item(lnRowCtr, 1).Text
            Dr("RegistationORnot") = sprFirmShare_Sheet1.Cells.Item(lnRowCtr, 2).Text

            ' Val reads the leading number of the cell, so 1500.50 is stored as 1500.5 and text
            ' with no leading digits as 0.
            Dr("ShareIncome") = Val(sprFirmShare_Sheet1.Cells.Item(lnRowCtr, 3).Value)

            DtSource.Rows.Add(Dr)
        Next

        ' A False result flags the failure and jumps to the restore, while success falls through
        ' to ErrExit and skips it.
        If Not Connect.UpdateDataSet(lsSQL, DtSource) Then blnSaveFailed = True : GoTo RestoreRows

ErrExit:
        Exit Sub
ErrHand:
        MsgBox("Error at frmForm28A : SaveForm28AShareIncome " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        blnSaveFailed = True
        If lbValue Then Resume RestoreRows
        Resume ErrExit
RestoreRows:
        ' Puts back the rows read before the delete, so the stored rows stay as they were.
        On Error Resume Next
        ' This second delete removes any rows the failed update may have written, so the backup is
        ' not added on top of them.
        Connect.RunSql("delete From TDS_Form28AShareIncome Where AssesseeNo = " & GalreRen_TDS.lnAssesseeNo.ToString & " And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'")
        For Each Dr In DtBackup.Rows
            ' SetAdded marks each backup row as new, so UpdateDataSet inserts it instead of
            ' passing over it as unchanged.
            Dr.SetAdded()
        Next
        Connect.UpdateDataSet("Select * From TDS_Form28AShareIncome Where AssesseeNo = " & GalreRen_TDS.lnAssesseeNo.ToString & " And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'", DtBackup)
    End Sub

    ''' <summary>
    ''' Same backup, delete, insert and restore sequence as SaveForm28AShareIncome, applied to the
    ''' three columns of the profit-and-gains grid.
    ''' </summary>
    Private Sub SaveForm28APG()
        On Error GoTo ErrHand
        Dim lsSQL As String
        Dim DtSource As New DataTable
        Dim Dr As DataRow
        Dim lnRowCtr As Integer
        Dim lbValue As Boolean = False


        DataGateway.CheckDatabaseConnection()
        checkForm28APGTable()

        Dim DtBackup As New DataTable
        lsSQL = "Select * From TDS_Form28APG Where AssesseeNo = " & GalreRen_TDS.lnAssesseeNo.ToString & " And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'"
        DtBackup = Connect.GetTable(lsSQL)

        lsSQL = "delete From TDS_Form28APG Where AssesseeNo = " & GalreRen_TDS.lnAssesseeNo.ToString & " And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'"
        Connect.RunSql(lsSQL)
        lbValue = True

        lsSQL = "Select * From TDS_Form28APG Where AssesseeNo = " & GalreRen_TDS.lnAssesseeNo.ToString & " And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'"
        DtSource = Connect.GetTable(lsSQL)

        For lnRowCtr = 0 To sprProfitGains_Sheet1.NonEmptyRowCount - 1
            Dr = DtSource.NewRow
            Dr("AssesseeNo") = GalreRen_TDS.lnAssesseeNo.ToString
            Dr("AY") = cboAssessmentYear.Text

            Dr("Name") = sprProfitGains_Sheet1.Cells.Item(lnRowCtr, 0).Text
            Dr("Address") = sprProfitGains_Sheet1.Cells.Item(lnRowCtr, 1).Text
            Dr("ProfitGain") = Val(sprProfitGains_Sheet1.Cells.Item(lnRowCtr, 2).Value)

            DtSource.Rows.Add(Dr)
        Next

        ' As in the share income save, a False result flags the failure and restores the backed-up
        ' rows.
        If Not Connect.UpdateDataSet(lsSQL, DtSource) Then blnSaveFailed = True : GoTo RestoreRows

ErrExit:
        Exit Sub
ErrHand:
        MsgBox("Error at frmForm28A : SaveForm28APG " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        blnSaveFailed = True
        If lbValue Then Resume RestoreRows
        Resume ErrExit
RestoreRows:
        ' Puts back the rows read before the delete, so the stored rows stay as they were.
        On Error Resume Next
        Connect.RunSql("delete From TDS_Form28APG Where AssesseeNo = " & GalreRen_TDS.lnAssesseeNo.ToString & " And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'")
        For Each Dr In DtBackup.Rows
            Dr.SetAdded()
        Next
        Connect.UpdateDataSet("Select * From TDS_Form28APG Where AssesseeNo = " & GalreRen_TDS.lnAssesseeNo.ToString & " And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'", DtBackup)
    End Sub

    Private Sub LoadForm28AShareIncome()
        On Error GoTo ErrHand
        Dim lnColCtr As Integer
        Dim Dr As DataRow

        DataGateway.CheckDatabaseConnection()
        checkForm28AShareIncomeTable()

        Dim lsSQL As String
        Dim DtSource As New DataTable

        ' Clearing the whole sheet first means no cells from an earlier assessee or year remain
        ' when fewer rows are loaded.
        sprFirmShare_Sheet1.ClearRange(0, 0, sprFirmShare_Sheet1.RowCount, sprFirmShare_Sheet1.ColumnCount, True)

        lsSQL = "Select * From TDS_Form28AShareIncome Where AssesseeNo = " & GalreRen_TDS.lnAssesseeNo.ToString & " And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'"
        DtSource = Connect.GetTable(lsSQL)
        If DtSource.Rows.Count > 0 Then
            For lnColCtr = 0 To DtSource.Rows.Count - 1
                Dr = DtSource.Rows(lnColCtr)

                ' The grid gains one row whenever the stored rows outnumber its rows, and it is
                ' never shrunk here, so with 5 grid rows and 7 records rows 5 and 6 are added.
                If lnColCtr >= sprFirmShare_Sheet1.RowCount Then
                    sprFirmShare_Sheet1.RowCount += 1
                End If

                sprFirmShare_Sheet1.Cells.Item(lnColCtr, 0).Text = IIf(IsDBNull(Dr("FirmName")) = True, "", Dr("FirmName"))
                sprFirmShare_Sheet1.Cells.Item(lnColCtr, 1).Text = IIf(IsDBNull(Dr("FirmAddress")) = True, "", Dr("FirmAddress"))
                sprFirmShare_Sheet1.Cells.Item(lnColCtr, 2).Text = IIf(IsDBNull(Dr("RegistationORnot")) = True, "", Dr("RegistationORnot"))
                ' A null income becomes an empty string, and Val of that gives 0, so the cell
                ' shows 0 rather than staying blank.
                sprFirmShare_Sheet1.Cells.Item(lnColCtr, 3).Text = Val(IIf(IsDBNull(Dr("ShareIncome")) = True, "", Dr("ShareIncome")))
            Next
        End If
ErrExit:
        Exit Sub
ErrHand:
        ' A load error only shows the message and leaves blnSaveFailed untouched.
        MsgBox("Error at frmForm28A : LoadForm28AShareIncome " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrExit
    End Sub

    Private Sub LoadForm28APG()
        On Error GoTo ErrHand
        Dim lnColCtr As Integer
        Dim Dr As DataRow

        DataGateway.CheckDatabaseConnection()
        checkForm28APGTable()

        Dim lsSQL As String
        Dim DtSource As New DataTable

        ' Cleared for the same reason as the firm-share grid, so no stale profit-and-gains cells
        ' remain.
        sprProfitGains_Sheet1.ClearRange(0, 0, sprProfitGains_Sheet1.RowCount, sprProfitGains_Sheet1.ColumnCount, True)

        lsSQL = "Select * From TDS_Form28APG Where AssesseeNo = " & GalreRen_TDS.lnAssesseeNo.ToString & " And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'"
        DtSource = Connect.GetTable(lsSQL)
        If DtSource.Rows.Count > 0 Then
            For lnColCtr = 0 To DtSource.Rows.Count - 1
                Dr = DtSource.Rows(lnColCtr)

                If lnColCtr >= sprProfitGains_Sheet1.RowCount Then
                    sprProfitGains_Sheet1.RowCount += 1
                End If

                sprProfitGains_Sheet1.Cells.Item(lnColCtr, 0).Text = IIf(IsDBNull(Dr("Name")) = True, "", Dr("Name"))
                sprProfitGains_Sheet1.Cells.Item(lnColCtr, 1).Text = IIf(IsDBNull(Dr("Address")) = True, "", Dr("Address"))
                ' As with share income, a null ProfitGain is shown as 0 through Val.
                sprProfitGains_Sheet1.Cells.Item(lnColCtr, 2).Text = Val(IIf(IsDBNull(Dr("ProfitGain")) = True, "", Dr("ProfitGain")))
            Next
        End If
ErrExit:
        Exit Sub
ErrHand:
        MsgBox("Error at frmForm28A : LoadForm28APG " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrExit
    End Sub

End Class
