' Saves the three Form 15H detail grids (accounts, mutual fund units and sums) into their own
' tables, one method per grid, all following the same path. Each checks the connection, calls its
' table check, then loads the rows already stored for the current form. It matches each grid row
' to a loaded row through a hidden ID column, updating it or appending a new one. The edited table
' then goes to UpdateDataSet with the query that loaded it. All three key rows by lblID, txt15HPAN
' and lnAssesseeNo, so these must hold the current form before any save runs.
Imports FarPoint.Win.Spread
Partial Public Class frmForm15HOld
    Inherits System.Windows.Forms.Form

#Region "To save Form15H"

    Private Sub SaveForm15HAccounts()
        On Error GoTo ErrorHandler

        CheckDatabaseConnection()

        checkForm15HAccountsTable()
        Dim sQry As String
        Dim dtTable As New DataTable
        Dim dtRow As DataRow

        ' An unsaved form ("" or "-1") has no parent key yet, so rows are found by PAN; the PAN
        ' text doubles backslashes and apostrophes, so O'NEIL is sent as O''NEIL.
        If lblID.Text = "" Or lblID.Text = "-1" Then
            sQry = "Select * From TDS_Form15HAccounts where PAN= '" & txt15HPAN.Text.Replace("\", "\\").Replace("'", "''") & "' Order By ID"
        Else
            sQry = "Select * From TDS_Form15HAccounts where ParentID= " & lblID.Text & " Order By ID"
        End If
        dtTable = GetTable(sQry)


        Dim i As Integer
        Dim nID As Long
        ' NonEmptyRowCount covers every row up to the last one holding data, so blank rows in
        ' between are saved as well.
        For i = 0 To spr15HAccount_Sheet1.NonEmptyRowCount - 1
            ' Column 3 holds the stored ID. Val turns an empty cell into 0, which marks a grid row
            ' as new.
            nID = Val(spr15HAccount_Sheet1.Cells(i, 3).Value)
            If nID = 0 Then
                dtRow = dtTable.NewRow
            Else
                ' The ID must be among the loaded rows. Otherwise indexing the empty result raises
                ' an error, the handler shows it and nothing is written.
                dtRow = dtTable.Select("ID=" & nID.ToString)(0)
            End If
            dtRow("AssesseeNo") = lnAssesseeNo.ToString
            ' With no parent the value is 0 for "" or -1 for "-1", because Val parses the label
            ' text.
            dtRow("ParentID") = Val(lblID.Text)
            dtRow("PAN") = txt15HPAN.Text
            ' Serial numbers follow grid position, not stored order: the third grid row always
            ' gets "3".
            dtRow("SrNo") = (i + 1).ToString
            dtRow("Particulars") = spr15HAccount_Sheet1.Cells(i, 0).Text
            dtRow("AccountDate") = spr15HAccount_Sheet1.Cells(i, 1).Text
            dtRow("AccountAmt") = Val(spr15HAccount_Sheet1.Cells(i, 2).Value)

            ' Only new rows are added here. Existing rows were edited in place, since Select
            ' returns rows of dtTable itself.
            If nID = 0 Then
                dtTable.Rows.Add(dtRow)
            End If
        Next

        UpdateDataSet(sQry, dtTable)
NormalExit:
        Exit Sub
ErrorHandler:
        ' Any failure, including one in GetTable or UpdateDataSet, ends up here and the sub exits
        ' without saving.
        MsgBox("Error at frmForm15H : SaveForm15HAccounts " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume NormalExit
    End Sub

    Private Sub SaveForm15HUnits()
        On Error GoTo ErrorHandler

        CheckDatabaseConnection()

        checkForm15HUnitsTable()
        Dim sQry As String
        Dim dtTable As New DataTable
        Dim dtRow As DataRow

        If lblID.Text = "" Or lblID.Text = "-1" Then
            sQry = "Select * From TDS_Form15HUnits where PAN= '" & txt15HPAN.Text.Replace("\", "\\").Replace("'", "''") & "' Order By ID"
        Else
            sQry = "Select * From TDS_Form15HUnits where ParentID= " & lblID.Text & " Order By ID"
        End If
        dtTable = GetTable(sQry)


        Dim i As Integer
        Dim nID As Long
        For i = 0 To spr15HUnits_Sheet1.NonEmptyRowCount - 1
            ' For units the hidden ID sits in column 5, after the five data columns.
            nID = Val(spr15HUnits_Sheet1.Cells(i, 5).Value)
            If nID = 0 Then
                dtRow = dtTable.NewRow
            Else
                dtRow = dtTable.Select("ID=" & nID.ToString)(0)
            End If
            dtRow("AssesseeNo") = lnAssesseeNo.ToString
            dtRow("ParentID") = Val(lblID.Text)
            dtRow("PAN") = txt15HPAN.Text
            dtRow("SrNo") = (i + 1).ToString
            dtRow("NameAddrOfMutualFund") = spr15HUnits_Sheet1.Cells(i, 0).Text
            dtRow("UnitsNo") = spr15HUnits_Sheet1.Cells(i, 1).Text
            dtRow("UnitsClass") = spr15HUnits_Sheet1.Cells(i, 2).Text
            dtRow("UnitsDistinctiveNo") = spr15HUnits_Sheet1.Cells(i, 3).Text
            dtRow("UnitsIncome") = Val(spr15HUnits_Sheet1.Cells(i, 4).Value)

            If nID = 0 Then
                dtTable.Rows.Add(dtRow)
            End If
        Next

        UpdateDataSet(sQry, dtTable)
NormalExit:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm15H : SaveForm15HUnits " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume NormalExit
    End Sub

    Private Sub SaveForm15HSums()
        On Error GoTo ErrorHandler

        CheckDatabaseConnection()

        checkForm15HSumsTable()
        Dim sQry As String
        Dim dtTable As New DataTable
        Dim dtRow As DataRow

        If lblID.Text = "" Or lblID.Text = "-1" Then
            sQry = "Select * From TDS_Form15HSums where PAN= '" & txt15HPAN.Text.Replace("\", "\\").Replace("'", "''") & "' Order By ID"
        Else
            sQry = "Select * From TDS_Form15HSums where ParentID= " & lblID.Text & " Order By ID"
        End If
        dtTable = GetTable(sQry)


        Dim i As Integer
        Dim nID As Long
        For i = 0 To spr15HSums_Sheet1.NonEmptyRowCount - 1
            ' Sums also keep the hidden ID in column 5. Amount is parsed with Val, while date,
            ' period and rate stay text.
            nID = Val(spr15HSums_Sheet1.Cells(i, 5).Value)
            If nID = 0 Then
                dtRow = dtTable.NewRow
            Else
                dtRow = dtTable.Select("ID=" & nID.ToString)(0)
            End If
            dtRow("AssesseeNo") = lnAssesseeNo.ToString
            dtRow("ParentID") = Val(lblID.Text)
            dtRow("PAN") = txt15HPAN.Text
            dtRow("SrNo") = (i + 1).ToString
            dtRow("SumsNameAddr") = spr15HSums_Sheet1.Cells(i, 0).Text
            dtRow("SumsAmt") = Val(spr15HSums_Sheet1.Cells(i, 1).Value)
            dtRow("SumsDate") = spr15HSums_Sheet1.Cells(i, 2).Text
            dtRow("SumsPeriod") = spr15HSums_Sheet1.Cells(i, 3).Text
            dtRow("RateOfInterest") = spr15HSums_Sheet1.Cells(i, 4).Text

            If nID = 0 Then
                dtTable.Rows.Add(dtRow)
            End If
        Next

        UpdateDataSet(sQry, dtTable)
NormalExit:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm15H : SaveForm15HSums " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume NormalExit
    End Sub
#End Region

End Class
