' Lets the user pick a deductee from a dropdown in the entry grid and moves the active cell along
' after each dropdown selection. LoadDeducteeMaster queries deductees for the current assessee on
' form 27EQ, stores the result in dtPAN, and fills a combo cell with names shown and IDs kept as
' values. sprEntry_ComboCloseUp then moves the active cell forward, and after the last dropdown it
' opens the save panel.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports VB = Microsoft.VisualBasic


Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    Private Sub LoadDeducteeMaster()

        On Error GoTo err_Renamed
        Dim strSQL As String = ""
        ' These three branch choices mean no branch filter. Otherwise single quotes in the branch
        ' name are doubled so the name stays inside its SQL string literal.
        If cboBranch.Text = "All" Or cboBranch.Text = "" Or cboBranch.Text = "(Blank)" Then
            If chkDeducteeListWithHiddenDeductee.Checked Then
                strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27EQ' Order by DeducteeName"
            Else
                ' A null HideFlag counts as 0, so rows never flagged still appear. MySQL spells
                ' the null-replacing function Ifnull and the other server Isnull.
                If TaxPro_TDS.blnIsMySql Then
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27EQ' And Ifnull(HideFlag,0)=0  Order by DeducteeName"
                Else
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27EQ' And Isnull(HideFlag,0)=0  Order by DeducteeName"
                End If
            End If
        Else
            If chkDeducteeListWithHiddenDeductee.Checked Then
                strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27EQ' And Branch='" & cboBranch.Text.Replace("'", "''") & "' Order by DeducteeName"
            Else
                If TaxPro_TDS.blnIsMySql Then
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27EQ' And Branch='" & cboBranch.Text.Replace("'", "''") & "' And Ifnull(HideFlag,0)=0  Order by DeducteeName"
                Else
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27EQ' And Branch='" & cboBranch.Text.Replace("'", "''") & "' And Isnull(HideFlag,0)=0  Order by DeducteeName"
                End If
            End If
        End If
        ' dtPAN is not a local, so the loaded table stays on the form after this method returns.
        dtPAN = Connect.GetTable(strSQL)

        Dim st As New CellType.ComboBoxCellType
        Dim pan As New CellType.ComboBoxCellType
        st.Editable = False
        st.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        st.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        st.AutoCompleteSource = AutoCompleteSource.ListItems
        st.ListWidth = 300
        st.MaxDrop = 25
        ' With zero rows the upper bound is -1, which gives empty arrays and an empty list rather
        ' than an error.
        Dim vItems(dtPAN.Rows.Count - 1) As String
        Dim vItemData(dtPAN.Rows.Count - 1) As String
        Dim i As Integer = 0
        For i = 0 To dtPAN.Rows.Count - 1
            ' Null names and IDs become empty strings. Both arrays share index i, so the i-th name
            ' pairs with the i-th ID.
            vItems(i) = IIf(IsDBNull(dtPAN.Rows(i).Item("DeducteeName")), "", dtPAN.Rows(i).Item("DeducteeName"))
            vItemData(i) = IIf(IsDBNull(dtPAN.Rows(i).Item("ID")), "", dtPAN.Rows(i).Item("ID"))
        Next
        st.Items = vItems
        st.ItemData = vItemData
        ' The cell's value becomes the chosen deductee's ID rather than the displayed name. For
        ' example, picking the third name stores vItemData(2).
        st.EditorValue = EditorValue.ItemData
        sprEntry_Sheet1.Cells(2, 1).CellType = st
ExitHandler:
        Exit Sub
' Any error shows the form and method name with the message, then resumes at ExitHandler so the
' sub simply ends.
err_Renamed:
        MsgBox("frmNonSalaryTCS -LoadDeducteeMaster :" & Err.Description)
        Resume ExitHandler

    End Sub
    Private Sub sprEntry_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboCloseUp
        On Error GoTo ErrHandler

        ' While blnShowTransaction is set, closing a dropdown moves nothing.
        If blnShowTransaction Then Exit Sub

        Select Case e.Column
            Case 1
                Select Case e.Row
                    ' After a choice in column 1 at row 2 or 3, focus drops one row in the same
                    ' column, so row 2 goes to row 3.
                    Case 2, 3
                        sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                End Select
            Case 3
                Select Case e.Row
                    Case 1
                        sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                End Select
            Case 5
                Select Case e.Row
                    Case 3
                        ' Row 3 jumps straight to row 6, skipping rows 4 and 5.
                        sprEntry_Sheet1.SetActiveCell(6, 5)
                    Case 6
                        ' The save panel is placed at a fixed position and size, and the grid is
                        ' disabled so typing goes to txtSave, which is cleared and focused.
                        grpSaveTransaction.Visible = True
                        grpSaveTransaction.Left = 333
                        grpSaveTransaction.Top = 80
                        grpSaveTransaction.Width = 240
                        grpSaveTransaction.Height = 90
                        grpSaveTransaction.BringToFront()
                        sprEntry.Enabled = False
                        txtSave.Text = ""
                        grpSaveTransaction.Focus()
                        txtSave.Focus()
                End Select
        End Select

ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("frmNonSalaryTCS -sprEntry_ComboCloseUp :" & Err.Description)
        Resume ExitHandler
    End Sub

End Class
