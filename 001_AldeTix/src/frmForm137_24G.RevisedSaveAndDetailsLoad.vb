' Saves and loads the Form 24G DDO grids for the assessee, financial year and month shown on the
' form. Those three values form one key: each query filters on it, and the save replaces every
' revised row stored under it. The revised grid is written to and read from TDS_Form137_24GRevised
' with the same column order in both directions, so a save followed by a load puts each value back
' in its cell. Original-return details come from TDS_Form137_24GDetails into a second grid with
' its own layout. Return type index 0 loads the details and index 1 saves or loads revised rows,
' and both loaders colour the TAN cell from an optional TANFlag column.
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports HtmlAgilityPack
Imports ICSharpCode.SharpZipLib.Zip
Imports FarPoint.Win.Spread
Imports FarPoint.Excel
Imports System.Math
Imports FarPoint.Win.Spread.CellType
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmForm137_24G
    Inherits System.Windows.Forms.Form

#Region "Form 24G"

    ''' <summary>
    ''' Does nothing unless the return type is at index 1. When it is, the grid contents replace the
    ''' saved rows under the same key that LoadForm24GRevised reads, so a reload shows what was
    ''' saved here.
    ''' </summary>
    Private Sub SaveForm24GRevised()
        ' On any error a message is shown and the routine exits. An error while the rows are
        ' built comes before the delete, so the saved rows stay.
        On Error GoTo err_Renamed

        Dim strSQL As String

        Dim rowForm24G As DataRow
        Dim ISupdate As Boolean = False

        If cboReturnType.SelectedIndex = 1 Then 'Revised Return
            ' Val turns the assessee label into a number, so "12abc" becomes 12 and an empty label
            ' becomes 0. In the two text keys each single quote is doubled, so a value a'b is sent
            ' as 'a''b' and cannot end the literal early. The same query text is passed to
            ' UpdateDataSet below.
            strSQL = "Select * From TDS_Form137_24GRevised Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and FY='" & lblFY.Text.Replace("'", "''") & "' and MonthName='" & cboMonth.Text.Replace("'", "''") & "'"
            ' This table is only a template for new rows: Clone keeps the schema with no records,
            ' so the update inserts only the grid rows and leaves no duplicates.
            Dim dtblRevisedForm As DataTable = Connect.GetTable(strSQL).Clone()

            Dim r As Integer
            ' Each sheet row from 0 to NonEmptyRowCount - 1 becomes one new record. Columns 0 to
            ' 26 must stay in step with LoadForm24GRevised, which maps each field back to the same
            ' index.
            For r = 0 To sprDDODetailsRevised_Sheet1.NonEmptyRowCount - 1
                rowForm24G = dtblRevisedForm.NewRow
                rowForm24G("AssesseeNo") = Val(lblAssesseeNo.Text)
                rowForm24G("FY") = lblFY.Text
                rowForm24G("MonthName") = cboMonth.Text
                ' Val stores a blank or non-numeric serial cell as 0. The text columns that follow
                ' are stored as displayed.
                rowForm24G("SrNo") = Val(sprDDODetailsRevised_Sheet1.Cells(r, 0).Value)
                rowForm24G("RevisionMode") = sprDDODetailsRevised_Sheet1.Cells(r, 1).Text
                rowForm24G("LastTANOFDDO") = sprDDODetailsRevised_Sheet1.Cells(r, 2).Text
                rowForm24G("TANOFDDO") = sprDDODetailsRevised_Sheet1.Cells(r, 3).Text
                rowForm24G("NameOfDDO") = sprDDODetailsRevised_Sheet1.Cells(r, 4).Text
                rowForm24G("LastDDORegNo") = sprDDODetailsRevised_Sheet1.Cells(r, 5).Text
                rowForm24G("DDORegNo") = sprDDODetailsRevised_Sheet1.Cells(r, 6).Text
                rowForm24G("LastDDOCode") = sprDDODetailsRevised_Sheet1.Cells(r, 7).Text
                rowForm24G("DDOCode") = sprDDODetailsRevised_Sheet1.Cells(r, 8).Text
                rowForm24G("LastNatureOfDeduction") = sprDDODetailsRevised_Sheet1.Cells(r, 9).Text
                rowForm24G("NatureOfDeduction") = sprDDODetailsRevised_Sheet1.Cells(r, 10).Text
                rowForm24G("DDOMapping") = sprDDODetailsRevised_Sheet1.Cells(r, 11).Text
                rowForm24G("Address1") = sprDDODetailsRevised_Sheet1.Cells(r, 12).Text
                rowForm24G("Address2") = sprDDODetailsRevised_Sheet1.Cells(r, 13).Text
                rowForm24G("Address3") = sprDDODetailsRevised_Sheet1.Cells(r, 14).Text
                rowForm24G("Address4") = sprDDODetailsRevised_Sheet1.Cells(r, 15).Text
                rowForm24G("City") = sprDDODetailsRevised_Sheet1.Cells(r, 16).Text
                rowForm24G("DDOState") = sprDDODetailsRevised_Sheet1.Cells(r, 17).Text
                rowForm24G("PinCode") = sprDDODetailsRevised_Sheet1.Cells(r, 18).Text
                rowForm24G("Email") = sprDDODetailsRevised_Sheet1.Cells(r, 19).Text
                ' The previous, current and change amounts are read from their own cells. The
                ' change values in columns 22 and 25 are saved as the grid holds them and are not
                ' worked out here from the pair beside them. For example, "150.5" is stored as
                ' 150.5 and a blank cell as 0.
                rowForm24G("LastTaxDeducted") = Val(sprDDODetailsRevised_Sheet1.Cells(r, 20).Value)
                rowForm24G("TaxDeducted") = Val(sprDDODetailsRevised_Sheet1.Cells(r, 21).Value)
                rowForm24G("TaxDeductedChange") = Val(sprDDODetailsRevised_Sheet1.Cells(r, 22).Value)
                rowForm24G("LastTDSRemitted") = Val(sprDDODetailsRevised_Sheet1.Cells(r, 23).Value)
                rowForm24G("TDSRemitted") = Val(sprDDODetailsRevised_Sheet1.Cells(r, 24).Value)
                rowForm24G("TDSRemittedChange") = Val(sprDDODetailsRevised_Sheet1.Cells(r, 25).Value)
                ' TANFlag is written only when the table has that column, so the save still works
                ' on a table without it, and grid column 26 is then ignored.
                If dtblRevisedForm.Columns.Contains("TANFlag") Then
                    rowForm24G("TANFlag") = sprDDODetailsRevised_Sheet1.Cells(r, 26).Text
                End If
                dtblRevisedForm.Rows.Add(rowForm24G)
            Next
            ' The saved rows are deleted only after every grid row is built.
            Connect.RunSql("Delete From TDS_Form137_24GRevised Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and FY='" & lblFY.Text.Replace("'", "''") & "' and MonthName='" & cboMonth.Text.Replace("'", "''") & "'")

            ' The rows were created with NewRow and Rows.Add on an empty clone, so every row sent
            ' here is in the Added state.
            Connect.UpdateDataSet(strSQL, dtblRevisedForm)
        End If


LL1:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm137_24G : SaveForm24GRevised " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error and leaves through Exit Sub, so the caller gets no error back
        ' and the message box is the only sign of it.
        Resume LL1
    End Sub

    ''' <summary>
    ''' Fills the original-return details grid for the current key. The grid is cleared for every
    ''' return type, but records are read only at index 0. In this layout the TAN is in column 4 and
    ''' the flag in column 16, unlike the revised grid.
    ''' </summary>
    Private Sub LoadForm24GDetails()
        On Error GoTo err_Renamed

        Dim strSQL As String
        Dim r As Integer
        Dim RowSelected As DataRow
        Dim dtblFILISTDetails As DataTable

        ' The clear spans every row and column the sheet has now. The loop resets the tint on the
        ' TAN and flag cells, so a row whose new flag is blank, absent or not Y or N is not left
        ' green or pink from an earlier load.
        sprDDODetails_Sheet1.ClearRange(0, 0, sprDDODetails_Sheet1.RowCount, sprDDODetails_Sheet1.ColumnCount, True)
        For r = 0 To sprDDODetails_Sheet1.RowCount - 1
            sprDDODetails_Sheet1.Cells(r, 4).BackColor = Color.Empty
            sprDDODetails_Sheet1.Cells(r, 16).BackColor = Color.Empty
        Next

        If cboReturnType.SelectedIndex = 0 Then '=' Original'
            strSQL = "Select * From TDS_Form137_24GDetails Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and FY='" & lblFY.Text.Replace("'", "''") & "' and MonthName='" & cboMonth.Text.Replace("'", "''") & "' Order By SrNo"
            dtblFILISTDetails = Connect.GetTable(strSQL)
            If dtblFILISTDetails.Rows.Count > 0 Then
                For r = 0 To dtblFILISTDetails.Rows.Count - 1
                    RowSelected = dtblFILISTDetails.Rows(r)

                    ' If there are more records than sheet rows, the sheet grows one row at a
                    ' time, so record r always lands on row r. Surplus rows from an earlier,
                    ' longer load are cleared but not removed.
                    If r >= sprDDODetails_Sheet1.RowCount Then
                        sprDDODetails_Sheet1.RowCount += 1
                    End If

                    ' A null field shows as an empty string. IIf evaluates both branches, which
                    ' does no harm here because reading a DBNull field returns DBNull.Value.
                    sprDDODetails_Sheet1.Cells(r, 0).Text = IIf(IsDBNull(RowSelected("NatureOfDeduction")), "", RowSelected("NatureOfDeduction"))
                    sprDDODetails_Sheet1.Cells(r, 1).Text = IIf(IsDBNull(RowSelected("DDOMapping")), "", RowSelected("DDOMapping"))
                    sprDDODetails_Sheet1.Cells(r, 2).Text = IIf(IsDBNull(RowSelected("DDORegNo")), "", RowSelected("DDORegNo"))
                    sprDDODetails_Sheet1.Cells(r, 3).Text = IIf(IsDBNull(RowSelected("DDOCode")), "", RowSelected("DDOCode"))
                    sprDDODetails_Sheet1.Cells(r, 4).Text = IIf(IsDBNull(RowSelected("TANOFDDO")), "", RowSelected("TANOFDDO"))
                    sprDDODetails_Sheet1.Cells(r, 5).Text = IIf(IsDBNull(RowSelected("NameOfDDO")), "", RowSelected("NameOfDDO"))
                    sprDDODetails_Sheet1.Cells(r, 6).Text = IIf(IsDBNull(RowSelected("Address1")), "", RowSelected("Address1"))
                    sprDDODetails_Sheet1.Cells(r, 7).Text = IIf(IsDBNull(RowSelected("Address2")), "", RowSelected("Address2"))
                    sprDDODetails_Sheet1.Cells(r, 8).Text = IIf(IsDBNull(RowSelected("Address3")), "", RowSelected("Address3"))
                    sprDDODetails_Sheet1.Cells(r, 9).Text = IIf(IsDBNull(RowSelected("Address4")), "", RowSelected("Address4"))
                    sprDDODetails_Sheet1.Cells(r, 10).Text = IIf(IsDBNull(RowSelected("City")), "", RowSelected("City"))
                    sprDDODetails_Sheet1.Cells(r, 11).Text = IIf(IsDBNull(RowSelected("DDOState")), "", RowSelected("DDOState"))
                    sprDDODetails_Sheet1.Cells(r, 12).Text = IIf(IsDBNull(RowSelected("PinCode")), "", RowSelected("PinCode"))
                    sprDDODetails_Sheet1.Cells(r, 13).Text = IIf(IsDBNull(RowSelected("Email")), "", RowSelected("Email"))
                    ' Amounts go through Val after the null check, so a null amount shows as 0
                    ' rather than blank, and a stored 2500 shows as the number 2500.
                    sprDDODetails_Sheet1.Cells(r, 14).Value = Val(IIf(IsDBNull(RowSelected("TaxDeducted")), "", RowSelected("TaxDeducted")))
                    sprDDODetails_Sheet1.Cells(r, 15).Value = Val(IIf(IsDBNull(RowSelected("TDSRemitted")), "", RowSelected("TDSRemitted")))
                    ' A flag of Y tints the TAN cell pale green and N tints it light pink. Any
                    ' other value, or a table without TANFlag, leaves the colour reset above.
                    If dtblFILISTDetails.Columns.Contains("TANFlag") Then
                        sprDDODetails_Sheet1.Cells(r, 16).Text = IIf(IsDBNull(RowSelected("TANFlag")), "", RowSelected("TANFlag"))
                        If sprDDODetails_Sheet1.Cells(r, 16).Text = "Y" Then
                            sprDDODetails_Sheet1.Cells(r, 4).BackColor = Color.PaleGreen
                        ElseIf sprDDODetails_Sheet1.Cells(r, 16).Text = "N" Then
                            sprDDODetails_Sheet1.Cells(r, 4).BackColor = Color.LightPink
                        End If
                    End If
                Next
            End If
        End If
LL1:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm137_24G: LoadForm24GDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' As in the save, the error is reported only by the message and the caller carries on.
        Resume LL1
    End Sub

    ''' <summary>
    ''' Counterpart of SaveForm24GRevised, using the same key and column order. It has no error
    ''' handler, so a failing query or a missing field is raised to the caller.
    ''' </summary>
    Private Sub LoadForm24GRevised()
        Dim strSQL As String, r As Integer, NewRow As DataRow
        Dim dtblFILISTRevised As DataTable
        ' Same clear-then-untint step as the details loader, but here the TAN is in column 3 and
        ' the flag in column 26.
        sprDDODetailsRevised_Sheet1.ClearRange(0, 0, sprDDODetailsRevised_Sheet1.RowCount, sprDDODetailsRevised_Sheet1.ColumnCount, True)
        For r = 0 To sprDDODetailsRevised_Sheet1.RowCount - 1
            sprDDODetailsRevised_Sheet1.Cells(r, 3).BackColor = Color.Empty
            sprDDODetailsRevised_Sheet1.Cells(r, 26).BackColor = Color.Empty
        Next

        If cboReturnType.SelectedIndex = 1 Then '1 = revised return
            ' Order By SrNo fills the grid in serial order, so after a save and reload the rows
            ' follow their saved SrNo values, not the order they had in the grid.
            strSQL = "Select * From TDS_Form137_24GRevised Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and FY='" & lblFY.Text.Replace("'", "''") & "'" & " And MonthName='" & cboMonth.Text.Replace("'", "''") & "' Order By SrNo"
            dtblFILISTRevised = Connect.GetTable(strSQL)
            If dtblFILISTRevised.Rows.Count > 0 Then
                For r = 0 To dtblFILISTRevised.Rows.Count - 1
                    NewRow = dtblFILISTRevised.Rows(r)
                    If r >= sprDDODetailsRevised_Sheet1.RowCount Then
                        sprDDODetailsRevised_Sheet1.RowCount += 1
                    End If
                    sprDDODetailsRevised_Sheet1.Cells(r, 0).Text = IIf(IsDBNull(NewRow("SrNo")), "", NewRow("SrNo"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 1).Text = IIf(IsDBNull(NewRow("RevisionMode")), "", NewRow("RevisionMode"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 2).Text = IIf(IsDBNull(NewRow("LastTANOFDDO")), "", NewRow("LastTANOFDDO"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 3).Text = IIf(IsDBNull(NewRow("TANOFDDO")), "", NewRow("TANOFDDO"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 4).Text = IIf(IsDBNull(NewRow("NameOfDDO")), "", NewRow("NameOfDDO"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 5).Text = IIf(IsDBNull(NewRow("LastDDORegNo")), "", NewRow("LastDDORegNo"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 6).Text = IIf(IsDBNull(NewRow("DDORegNo")), "", NewRow("DDORegNo"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 7).Text = IIf(IsDBNull(NewRow("LastDDOCode")), "", NewRow("LastDDOCode"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 8).Text = IIf(IsDBNull(NewRow("DDOCode")), "", NewRow("DDOCode"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 9).Text = IIf(IsDBNull(NewRow("LastNatureOfDeduction")), "", NewRow("LastNatureOfDeduction"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 10).Text = IIf(IsDBNull(NewRow("NatureOfDeduction")), "", NewRow("NatureOfDeduction"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 11).Text = IIf(IsDBNull(NewRow("DDOMapping")), "", NewRow("DDOMapping"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 12).Text = IIf(IsDBNull(NewRow("Address1")), "", NewRow("Address1"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 13).Text = IIf(IsDBNull(NewRow("Address2")), "", NewRow("Address2"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 14).Text = IIf(IsDBNull(NewRow("Address3")), "", NewRow("Address3"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 15).Text = IIf(IsDBNull(NewRow("Address4")), "", NewRow("Address4"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 16).Text = IIf(IsDBNull(NewRow("City")), "", NewRow("City"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 17).Text = IIf(IsDBNull(NewRow("DDOState")), "", NewRow("DDOState"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 18).Text = IIf(IsDBNull(NewRow("PinCode")), "", NewRow("PinCode"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 19).Text = IIf(IsDBNull(NewRow("Email")), "", NewRow("Email"))
                    sprDDODetailsRevised_Sheet1.Cells(r, 20).Value = Val(IIf(IsDBNull(NewRow("LastTaxDeducted")), "", NewRow("LastTaxDeducted")))
                    sprDDODetailsRevised_Sheet1.Cells(r, 21).Value = Val(IIf(IsDBNull(NewRow("TaxDeducted")), "", NewRow("TaxDeducted")))
                    sprDDODetailsRevised_Sheet1.Cells(r, 22).Value = Val(IIf(IsDBNull(NewRow("TaxDeductedChange")), "", NewRow("TaxDeductedChange")))
                    sprDDODetailsRevised_Sheet1.Cells(r, 23).Value = Val(IIf(IsDBNull(NewRow("LastTDSRemitted")), "", NewRow("LastTDSRemitted")))
                    sprDDODetailsRevised_Sheet1.Cells(r, 24).Value = Val(IIf(IsDBNull(NewRow("TDSRemitted")), "", NewRow("TDSRemitted")))
                    sprDDODetailsRevised_Sheet1.Cells(r, 25).Value = Val(IIf(IsDBNull(NewRow("TDSRemittedChange")), "", NewRow("TDSRemittedChange")))
                    If dtblFILISTRevised.Columns.Contains("TANFlag") Then
                        sprDDODetailsRevised_Sheet1.Cells(r, 26).Text = IIf(IsDBNull(NewRow("TANFlag")), "", NewRow("TANFlag"))
                        If sprDDODetailsRevised_Sheet1.Cells(r, 26).Text = "Y" Then
                            sprDDODetailsRevised_Sheet1.Cells(r, 3).BackColor = Color.PaleGreen
                        ElseIf sprDDODetailsRevised_Sheet1.Cells(r, 26).Text = "N" Then
                            sprDDODetailsRevised_Sheet1.Cells(r, 3).BackColor = Color.LightPink
                        End If
                    End If
                Next
            End If
        End If


        ' This runs for any return type, after any load. Each row up to NonEmptyRowCount whose
        ' RevisionMode cell is blank or only spaces is passed to LockColumnForUpdationMode with
        ' True.
        For r = 0 To sprDDODetailsRevised_Sheet1.NonEmptyRowCount - 1
            If Trim(sprDDODetailsRevised_Sheet1.Cells(r, 1).Text) = "" Then
                LockColumnForUpdationMode(r, True)
            End If
        Next
    End Sub

#End Region


End Class
