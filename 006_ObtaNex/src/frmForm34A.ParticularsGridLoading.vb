' Fills two FarPoint Spread grids on frmForm34A from per-assessee database tables, and keeps one
' text box mirrored from another. Each loader runs its connection check and its sheet check, then
' queries one table by lnAssesseeNo. It copies the first returned row into a seven-row sheet: AY1
' to AY7 go to column 1 and Amount1 to Amount7 go to column 2, with the row index being the
' column's digit minus one. Either loader reports failures in a message box instead of raising
' them to the caller.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Partial Public Class frmForm34A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads grid sprPerticular6 from table TDS_Form34AsprPerticular6; both Check calls finish
    ''' before the query is built and run.
    ''' </summary>
    Private Sub LoadsprPerticular6()
        ' Any error, from the connection check through the cell writes, jumps to ErrHandle, and
        ' cells written before the failure keep their new text.
        On Error GoTo ErrHandle
        CheckDatabaseConnection()

        ChecksprPerticular6()

        Dim SQL As String
        Dim dt As New Data.DataTable

        SQL = "Select * From TDS_Form34AsprPerticular6 Where AssesseeNo = " & lnAssesseeNo.ToString & ""

        dt = New DataTable
        dt = Connect.GetTable(SQL)

        ' When no row matches the assessee, the grid is not touched and keeps whatever text it
        ' already had.
        If dt.Rows.Count > 0 Then
            ' Only the first row is read, so any further rows for the same assessee are ignored.
            With dt.Rows(0)
                ' A DBNull column becomes an empty cell, and any other value is converted to text;
                ' for example, a null AY3 leaves cell (2, 1) blank while AY1 still fills cell (0,
                ' 1).
                sprPerticular6_Sheet1.Cells(0, 1).Text = IIf(IsDBNull(.Item("AY1")) = True, "", .Item("AY1"))
                sprPerticular6_Sheet1.Cells(1, 1).Text = IIf(IsDBNull(.Item("AY2")) = True, "", .Item("AY2"))
                sprPerticular6_Sheet1.Cells(2, 1).Text = IIf(IsDBNull(.Item("AY3")) = True, "", .Item("AY3"))
                sprPerticular6_Sheet1.Cells(3, 1).Text = IIf(IsDBNull(.Item("AY4")) = True, "", .Item("AY4"))
                sprPerticular6_Sheet1.Cells(4, 1).Text = IIf(IsDBNull(.Item("AY5")) = True, "", .Item("AY5"))
                sprPerticular6_Sheet1.Cells(5, 1).Text = IIf(IsDBNull(.Item("AY6")) = True, "", .Item("AY6"))
                sprPerticular6_Sheet1.Cells(6, 1).Text = IIf(IsDBNull(.Item("AY7")) = True, "", .Item("AY7"))

                sprPerticular6_Sheet1.Cells(0, 2).Text = IIf(IsDBNull(.Item("Amount1")) = True, "", .Item("Amount1"))
                sprPerticular6_Sheet1.Cells(1, 2).Text = IIf(IsDBNull(.Item("Amount2")) = True, "", .Item("Amount2"))
                sprPerticular6_Sheet1.Cells(2, 2).Text = IIf(IsDBNull(.Item("Amount3")) = True, "", .Item("Amount3"))
                sprPerticular6_Sheet1.Cells(3, 2).Text = IIf(IsDBNull(.Item("Amount4")) = True, "", .Item("Amount4"))
                sprPerticular6_Sheet1.Cells(4, 2).Text = IIf(IsDBNull(.Item("Amount5")) = True, "", .Item("Amount5"))
                sprPerticular6_Sheet1.Cells(5, 2).Text = IIf(IsDBNull(.Item("Amount6")) = True, "", .Item("Amount6"))
                sprPerticular6_Sheet1.Cells(6, 2).Text = IIf(IsDBNull(.Item("Amount7")) = True, "", .Item("Amount7"))

            End With
        End If

        ' Stops the normal path from falling through into the error handler.
        Exit Sub
ErrHandle:
        ' The message names the method, so a failure in one grid can be told apart from one in the
        ' other.
        MsgBox("Error at frmForm34A: LoadsprPerticular6 " & vbNewLine & Err.Description, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Same steps as LoadsprPerticular6, but for sprPerticular9 and table
    ''' TDS_Form34AsprPerticular9, with the same row and column layout.
    ''' </summary>
    Private Sub LoadsprPerticular9()
        On Error GoTo ErrHandle
        CheckDatabaseConnection()

        ChecksprPerticular9()

        Dim SQL As String
        Dim dt As New Data.DataTable
        SQL = "Select * From TDS_Form34AsprPerticular9 Where AssesseeNo = " & lnAssesseeNo.ToString & ""
        dt = Connect.GetTable(SQL)

        If dt.Rows.Count > 0 Then
            With dt.Rows(0)
                sprPerticular9_Sheet1.Cells(0, 1).Text = IIf(IsDBNull(.Item("AY1")) = True, "", .Item("AY1"))
                sprPerticular9_Sheet1.Cells(1, 1).Text = IIf(IsDBNull(.Item("AY2")) = True, "", .Item("AY2"))
                sprPerticular9_Sheet1.Cells(2, 1).Text = IIf(IsDBNull(.Item("AY3")) = True, "", .Item("AY3"))
                sprPerticular9_Sheet1.Cells(3, 1).Text = IIf(IsDBNull(.Item("AY4")) = True, "", .Item("AY4"))
                sprPerticular9_Sheet1.Cells(4, 1).Text = IIf(IsDBNull(.Item("AY5")) = True, "", .Item("AY5"))
                sprPerticular9_Sheet1.Cells(5, 1).Text = IIf(IsDBNull(.Item("AY6")) = True, "", .Item("AY6"))
                sprPerticular9_Sheet1.Cells(6, 1).Text = IIf(IsDBNull(.Item("AY7")) = True, "", .Item("AY7"))

                sprPerticular9_Sheet1.Cells(0, 2).Text = IIf(IsDBNull(.Item("Amount1")) = True, "", .Item("Amount1"))
                sprPerticular9_Sheet1.Cells(1, 2).Text = IIf(IsDBNull(.Item("Amount2")) = True, "", .Item("Amount2"))
                sprPerticular9_Sheet1.Cells(2, 2).Text = IIf(IsDBNull(.Item("Amount3")) = True, "", .Item("Amount3"))
                sprPerticular9_Sheet1.Cells(3, 2).Text = IIf(IsDBNull(.Item("Amount4")) = True, "", .Item("Amount4"))
                sprPerticular9_Sheet1.Cells(4, 2).Text = IIf(IsDBNull(.Item("Amount5")) = True, "", .Item("Amount5"))
                sprPerticular9_Sheet1.Cells(5, 2).Text = IIf(IsDBNull(.Item("Amount6")) = True, "", .Item("Amount6"))
                sprPerticular9_Sheet1.Cells(6, 2).Text = IIf(IsDBNull(.Item("Amount7")) = True, "", .Item("Amount7"))

            End With
        End If

        Exit Sub
ErrHandle:
        MsgBox("Error at frmForm34A: LoadsprPerticular9 " & vbNewLine & Err.Description, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Every edit in txtAssessingOfficer overwrites txtRegister, so text typed directly into
    ''' txtRegister is replaced on the next officer change.
    ''' </summary>
    Private Sub txtAssessingOfficer_TextChanged(sender As Object, e As EventArgs) Handles txtAssessingOfficer.TextChanged

        txtRegister.Text = txtAssessingOfficer.Text

    End Sub

End Class
