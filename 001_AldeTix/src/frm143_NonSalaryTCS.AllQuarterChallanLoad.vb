' Replaces the contents of the challan grid with every challan stored for the current assessee,
' financial year and return type under form type 143, regardless of quarter. The menu handler
' builds one query and asks the user to confirm. It then empties the grid and reads the rows
' through either a SQL Server reader or a MySQL reader, chosen by blnIsMySql, filling the same
' columns in the same way in both branches. Each row's first column holds its match status, which
' also sets the row's background from one of three legend labels. After loading, the
' challan-number combo box is rebuilt from the count of filled grid rows.
Imports System.Data.SqlClient

Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works only when the quarter combo reads "All"; any other value shows an error and returns
    ''' before the user is asked anything or the grid is touched.
    ''' </summary>
    Private Sub LoadAllQuaterChallanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadAllQuaterChallanToolStripMenuItem.Click
        Dim strSQL As String
        Dim Row As Short
        strSQL = ""
        If cboQuarter.Text = "All" Then
            ' The query has no quarter condition, so it returns challans of every quarter for this
            ' assessee, year and return type. AssesseeNo is placed unquoted, so the label must
            ' hold a numeric value, while FY and ReturnType are quoted strings.
            strSQL = "Select * From TDS_ComputationChallan Where " & "AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "' And ReturnType ='" & cboReturnType.Text & "' And FormType='143' "
        Else
            Call ShowErrorMessage("Please Select All in Quater List")
            Exit Sub
        End If

        ' CLEAR Grid CONTENTs
        If ShowDialogMSG("This will clear the existing Challan Data and Load All Quater Challan.Do you want to continue.?") = Windows.Forms.DialogResult.No Then Exit Sub
        ' Setting RowCount to 0 drops every existing row with its cells and colours; setting it
        ' back to 1 leaves one blank row to start filling, so an empty result still shows one
        ' empty row.
        sprChallan_Sheet1.RowCount = 0
        sprChallan_Sheet1.RowCount = 1

        ' Row is the zero-based grid row that the current record is written to.
        Row = 0
        ' Both branches run the same query text and write identical cells, so any column change
        ' must be made in both.
        If blnIsMySql = False Then
            Dim rsChallan As SqlDataReader = GetReader(strSQL)
            While rsChallan.Read
                ' Before writing at Row, the sheet grows by one whenever Row has reached the last
                ' row, so one blank row always trails the filled ones. Example: RowCount 1 and Row
                ' 0 gives 0 >= 0, so RowCount becomes 2; after three records RowCount is 4, with
                ' rows 0 to 2 filled.
                If Row >= sprChallan_Sheet1.RowCount - 1 Then sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                ' A null status becomes empty text, which the Select below colours the same as
                ' "U".
                sprChallan_Sheet1.Cells(Row, 0).Text = IIf(IsDBNull(rsChallan!ChallanMatchStatus) = True, "", rsChallan!ChallanMatchStatus)
                ' "M", "P" and "U" or empty take the back colour of the matching legend label; any
                ' other status leaves the row's colour as it is.
                Select Case sprChallan_Sheet1.Cells(Row, 0).Text
                    Case "M"
                        sprChallan_Sheet1.Rows(Row).BackColor = lblMatch.BackColor
                    Case "P"
                        sprChallan_Sheet1.Rows(Row).BackColor = lblPartialMAtch.BackColor
                    Case "U", ""
                        sprChallan_Sheet1.Rows(Row).BackColor = lblUnmatch.BackColor
                End Select
                sprChallan_Sheet1.Cells(Row, 1).Text = IIf(IsDBNull(rsChallan!ChallanID) = True, "", rsChallan!ChallanID)
                sprChallan_Sheet1.Cells(Row, 2).Text = IIf(IsDBNull(rsChallan!UpdationMode) = True, "", rsChallan!UpdationMode)
                sprChallan_Sheet1.Cells(Row, 3).Text = IIf(IsDBNull(rsChallan!TDSSection) = True, "", rsChallan!TDSSection)
                ' Amount columns 4 to 10 pass through Val, so a null becomes 0 and the cell holds
                ' a number rather than text.
                sprChallan_Sheet1.Cells(Row, 4).Value = Val(IIf(IsDBNull(rsChallan!TDS) = True, 0, rsChallan!TDS))
                sprChallan_Sheet1.Cells(Row, 5).Value = Val(IIf(IsDBNull(rsChallan!Surcharge) = True, 0, rsChallan!Surcharge))
                sprChallan_Sheet1.Cells(Row, 6).Value = Val(IIf(IsDBNull(rsChallan!EduCess) = True, 0, rsChallan!EduCess))
                sprChallan_Sheet1.Cells(Row, 7).Value = Val(IIf(IsDBNull(rsChallan!Interest) = True, 0, rsChallan!Interest))
                sprChallan_Sheet1.Cells(Row, 8).Value = Val(IIf(IsDBNull(rsChallan!Fees) = True, 0, rsChallan!Fees))
                sprChallan_Sheet1.Cells(Row, 9).Value = Val(IIf(IsDBNull(rsChallan!Other) = True, 0, rsChallan!Other))
                sprChallan_Sheet1.Cells(Row, 10).Value = Val(IIf(IsDBNull(rsChallan!TotalTaxDeposited) = True, 0, rsChallan!TotalTaxDeposited))
                sprChallan_Sheet1.Cells(Row, 11).Text = IIf(IsDBNull(rsChallan!ModeOfDeposite) = True, "", rsChallan!ModeOfDeposite)
                sprChallan_Sheet1.Cells(Row, 12).Text = IIf(IsDBNull(rsChallan!BSRCode) = True, "", rsChallan!BSRCode)
                sprChallan_Sheet1.Cells(Row, 13).Text = IIf(IsDBNull(rsChallan!ChallanNo) = True, "", rsChallan!ChallanNo)
                sprChallan_Sheet1.Cells(Row, 14).Text = IIf(IsDBNull(rsChallan!DateOfDeposit) = True, "", rsChallan!DateOfDeposit)
                sprChallan_Sheet1.Cells(Row, 15).Text = IIf(IsDBNull(rsChallan!MinorHead) = True, "", rsChallan!MinorHead)

                ' Columns 16 and 17 receive the field object as the reader returns it, without
                ' Val, with nulls replaced by 0.
                sprChallan_Sheet1.Cells(Row, 16).Value = IIf(IsDBNull(rsChallan!Interest2) = True, 0, rsChallan!Interest2)
                sprChallan_Sheet1.Cells(Row, 17).Value = IIf(IsDBNull(rsChallan!Other2) = True, 0, rsChallan!Other2)
                sprChallan_Sheet1.Cells(Row, 18).Text = IIf(IsDBNull(rsChallan!ChequeNo) = True, "", rsChallan!ChequeNo)
                sprChallan_Sheet1.Cells(Row, 18).Text = IIf(IsDBNull(rsChallan!MajorHead) = True, "", rsChallan!MajorHead)
                ' Column 19 is always left empty by this load.
                sprChallan_Sheet1.Cells(Row, 19).Text = ""
                ' Column 20 is written through Text, so a null pending balance shows as "0" and
                ' any other value appears in its string form.
                sprChallan_Sheet1.Cells(Row, 20).Text = IIf(IsDBNull(rsChallan!PendingBalance) = True, 0, rsChallan!PendingBalance)
                ' Columns 21 to 24 hold the earlier deposit details and are filled only for a
                ' Revised return; for other return types they stay blank because the grid was just
                ' cleared.
                If cboReturnType.Text = "Revised" Then
                    sprChallan_Sheet1.Cells(Row, 21).Text = IIf(IsDBNull(rsChallan!LastTotalTaxDeposited) = True, 0, rsChallan!LastTotalTaxDeposited)
                    sprChallan_Sheet1.Cells(Row, 22).Text = IIf(IsDBNull(rsChallan!LastBSRCode) = True, "", rsChallan!LastBSRCode)
                    sprChallan_Sheet1.Cells(Row, 23).Text = IIf(IsDBNull(rsChallan!LastChallanNo) = True, "", rsChallan!LastChallanNo)
                    sprChallan_Sheet1.Cells(Row, 24).Text = IIf(IsDBNull(rsChallan!LastDateOfDeposit) = True, "", rsChallan!LastDateOfDeposit)
                End If
                ' Date and text fields from here on are stored through Text using the value's
                ' default string conversion, so a date's display follows the current culture
                ' settings.
                sprChallan_Sheet1.Cells(Row, 25).Text = IIf(IsDBNull(rsChallan!ChallanDate) = True, "", rsChallan!ChallanDate)
                sprChallan_Sheet1.Cells(Row, 26).Text = IIf(IsDBNull(rsChallan!ChequeNo) = True, "", rsChallan!ChequeNo)
                sprChallan_Sheet1.Cells(Row, 27).Text = IIf(IsDBNull(rsChallan!ChequeDate) = True, "", rsChallan!ChequeDate)
                sprChallan_Sheet1.Cells(Row, 28).Text = IIf(IsDBNull(rsChallan!DrawanOnBank) = True, "", rsChallan!DrawanOnBank)
                sprChallan_Sheet1.Cells(Row, 29).Text = IIf(IsDBNull(rsChallan!ReceivingBank) = True, "", rsChallan!ReceivingBank)

                ' Row advances only after all cells of the current record are written, so the
                ' growth check at the top of the loop sees the row about to be used.
                Row = Row + 1
            End While
            ' The reader is closed once every row has been read; the combo rebuild below runs
            ' after either branch.
            rsChallan.Close()
        Else
            ' The MySQL branch mirrors the SQL Server branch field for field, including the colour
            ' rule, the Revised-only columns and the same growth rule for the sheet.
            Dim rsChallanMysql As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(strSQL)
            While rsChallanMysql.Read
                ' Same rule as the other branch: one blank row is kept after the last filled row.
                If Row >= sprChallan_Sheet1.RowCount - 1 Then sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                sprChallan_Sheet1.Cells(Row, 0).Text = IIf(IsDBNull(rsChallanMysql!ChallanMatchStatus) = True, "", rsChallanMysql!ChallanMatchStatus)
                Select Case sprChallan_Sheet1.Cells(Row, 0).Text
                    Case "M"
                        sprChallan_Sheet1.Rows(Row).BackColor = lblMatch.BackColor
                    Case "P"
                        sprChallan_Sheet1.Rows(Row).BackColor = lblPartialMAtch.BackColor
                    Case "U", ""
                        sprChallan_Sheet1.Rows(Row).BackColor = lblUnmatch.BackColor
                End Select
                sprChallan_Sheet1.Cells(Row, 1).Text = IIf(IsDBNull(rsChallanMysql!ChallanID) = True, "", rsChallanMysql!ChallanID)
                sprChallan_Sheet1.Cells(Row, 2).Text = IIf(IsDBNull(rsChallanMysql!UpdationMode) = True, "", rsChallanMysql!UpdationMode)
                sprChallan_Sheet1.Cells(Row, 3).Text = IIf(IsDBNull(rsChallanMysql!TDSSection) = True, "", rsChallanMysql!TDSSection)
                sprChallan_Sheet1.Cells(Row, 4).Value = Val(IIf(IsDBNull(rsChallanMysql!TDS) = True, 0, rsChallanMysql!TDS))
                sprChallan_Sheet1.Cells(Row, 5).Value = Val(IIf(IsDBNull(rsChallanMysql!Surcharge) = True, 0, rsChallanMysql!Surcharge))
                sprChallan_Sheet1.Cells(Row, 6).Value = Val(IIf(IsDBNull(rsChallanMysql!EduCess) = True, 0, rsChallanMysql!EduCess))
                sprChallan_Sheet1.Cells(Row, 7).Value = Val(IIf(IsDBNull(rsChallanMysql!Interest) = True, 0, rsChallanMysql!Interest))
                sprChallan_Sheet1.Cells(Row, 8).Value = Val(IIf(IsDBNull(rsChallanMysql!Fees) = True, 0, rsChallanMysql!Fees))
                sprChallan_Sheet1.Cells(Row, 9).Value = Val(IIf(IsDBNull(rsChallanMysql!Other) = True, 0, rsChallanMysql!Other))
                sprChallan_Sheet1.Cells(Row, 10).Value = Val(IIf(IsDBNull(rsChallanMysql!TotalTaxDeposited) = True, 0, rsChallanMysql!TotalTaxDeposited))
                sprChallan_Sheet1.Cells(Row, 11).Text = IIf(IsDBNull(rsChallanMysql!ModeOfDeposite) = True, "", rsChallanMysql!ModeOfDeposite)
                sprChallan_Sheet1.Cells(Row, 12).Text = IIf(IsDBNull(rsChallanMysql!BSRCode) = True, "", rsChallanMysql!BSRCode)
                sprChallan_Sheet1.Cells(Row, 13).Text = IIf(IsDBNull(rsChallanMysql!ChallanNo) = True, "", rsChallanMysql!ChallanNo)
                sprChallan_Sheet1.Cells(Row, 14).Text = IIf(IsDBNull(rsChallanMysql!DateOfDeposit) = True, "", rsChallanMysql!DateOfDeposit)
                sprChallan_Sheet1.Cells(Row, 15).Text = IIf(IsDBNull(rsChallanMysql!MinorHead) = True, "", rsChallanMysql!MinorHead)

                sprChallan_Sheet1.Cells(Row, 16).Value = IIf(IsDBNull(rsChallanMysql!Interest2) = True, 0, rsChallanMysql!Interest2)
                sprChallan_Sheet1.Cells(Row, 17).Value = IIf(IsDBNull(rsChallanMysql!Other2) = True, 0, rsChallanMysql!Other2)
                sprChallan_Sheet1.Cells(Row, 18).Text = IIf(IsDBNull(rsChallanMysql!ChequeNo) = True, "", rsChallanMysql!ChequeNo)
                sprChallan_Sheet1.Cells(Row, 18).Text = IIf(IsDBNull(rsChallanMysql!MajorHead) = True, "", rsChallanMysql!MajorHead)
                sprChallan_Sheet1.Cells(Row, 19).Text = ""
                sprChallan_Sheet1.Cells(Row, 20).Text = IIf(IsDBNull(rsChallanMysql!PendingBalance) = True, 0, rsChallanMysql!PendingBalance)
                ' Earlier deposit details are again loaded only when the return type reads
                ' "Revised".
                If cboReturnType.Text = "Revised" Then
                    sprChallan_Sheet1.Cells(Row, 21).Text = IIf(IsDBNull(rsChallanMysql!LastTotalTaxDeposited) = True, 0, rsChallanMysql!LastTotalTaxDeposited)
                    sprChallan_Sheet1.Cells(Row, 22).Text = IIf(IsDBNull(rsChallanMysql!LastBSRCode) = True, "", rsChallanMysql!LastBSRCode)
                    sprChallan_Sheet1.Cells(Row, 23).Text = IIf(IsDBNull(rsChallanMysql!LastChallanNo) = True, "", rsChallanMysql!LastChallanNo)
                    sprChallan_Sheet1.Cells(Row, 24).Text = IIf(IsDBNull(rsChallanMysql!LastDateOfDeposit) = True, "", rsChallanMysql!LastDateOfDeposit)
                End If
                sprChallan_Sheet1.Cells(Row, 25).Text = IIf(IsDBNull(rsChallanMysql!ChallanDate) = True, "", rsChallanMysql!ChallanDate)
                sprChallan_Sheet1.Cells(Row, 26).Text = IIf(IsDBNull(rsChallanMysql!ChequeNo) = True, "", rsChallanMysql!ChequeNo)
                sprChallan_Sheet1.Cells(Row, 27).Text = IIf(IsDBNull(rsChallanMysql!ChequeDate) = True, "", rsChallanMysql!ChequeDate)
                sprChallan_Sheet1.Cells(Row, 28).Text = IIf(IsDBNull(rsChallanMysql!DrawanOnBank) = True, "", rsChallanMysql!DrawanOnBank)
                sprChallan_Sheet1.Cells(Row, 29).Text = IIf(IsDBNull(rsChallanMysql!ReceivingBank) = True, "", rsChallanMysql!ReceivingBank)

                Row = Row + 1
            End While
            rsChallanMysql.Close()
        End If
        Dim i As Short
        ' The combo is rebuilt from scratch: "All" and "NotPrepared" first, then one entry per
        ' filled grid row numbered from 1. Example: three loaded challans give All, NotPrepared,
        ' 1, 2, 3.
        cboChallanID.Items.Clear()
        cboChallanID.Items.Add("All")
        cboChallanID.Items.Add("NotPrepared")
        ' NonEmptyRowCount stops at the last row holding data, so the trailing blank row kept by
        ' the loop adds no entry.
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            cboChallanID.Items.Add((i + 1).ToString)
        Next i

    End Sub
End Class
