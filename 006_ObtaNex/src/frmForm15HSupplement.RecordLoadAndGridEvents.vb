' Loads the saved income rows of a supplement return into the income grid and keeps the
' basic-details grid and the income grid in step while the user edits them. LoadDetails loads the
' acknowledgement number for a Revised return, then the basic details, then the income rows. Each
' income row's column 2 is filled by matching its column 1 against the generated identifier in
' column 3 of the basic-details grid. Every edit path sets blnFormChange and tags column 0 of the
' touched row with "1", while loading clears that flag. Changing the quarter reloads everything
' and recomputes the due-date label from the FY text.
Imports ObtaNex.DataGateway
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient

Partial Public Class frmForm15HSupplement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the income grid for the assessee, FY, quarter and return type shown on the form. It
    ''' relies on the basic-details grid already being loaded, because column 2 of each income row
    ''' is copied from there.
    ''' </summary>
    Private Sub LoadIncomeDetails()
        On Error GoTo L1
        Dim strSQL As String
        Dim dt As New DataTable
        Dim intI As Integer
        Dim intRow As Integer
        Dim strINC As String

        ' These two checks run before the guards below, so they happen even when the method exits
        ' early.
        CheckDatabaseConnection()
        CheckIncomeDetailsTable()

        ' Returning here skips L0, so blnFormChange keeps whatever value it had before the call.
        If lblFY.Text = "" Then Exit Sub
        If cboQuarter.Text = "" Then Exit Sub
        If cboReturnType.Text = "" Then Exit Sub

        dt = New DataTable
        ' The empty literal '' reserves grid column 2 for the name looked up from the
        ' basic-details grid. Each form value is escaped before it is placed inside the quotes,
        ' and rows keep their saved SrNo order.
        strSQL = "Select ID,UIN,'',IdenficationNum,Section,NatureofIncome,Amount from TDS_Form15HSupIncomeDetail where AssesseeNo='" & MySqlHelper.EscapeString(lblAssesseeNo.Text) & "'  And FY='" & MySqlHelper.EscapeString(lblFY.Text) & "' and Quarter='" & MySqlHelper.EscapeString(cboQuarter.Text) & "' and ReturnType='" & MySqlHelper.EscapeString(cboReturnType.Text) & "' order by SrNo"
        dt = GetTable(strSQL)

        ' A Revised return with no saved rows does not take this branch and drops to the last
        ' Else, which works on the rows already in the grid.
        If dt.Rows.Count > 0 And cboReturnType.Text = "Revised" Then

            ' The row count is cleared and then set to 50 before binding. One extra row is
            ' appended after binding.
            sprIncomeDetails_Sheet1.RowCount = 0
            sprIncomeDetails_Sheet1.RowCount = 50

            sprIncomeDetails_Sheet1.DataSource = dt
            sprIncomeDetails_Sheet1.RowCount += 1

            ' This pass clears the row's change tag, fits the row height to its content, and
            ' resolves the display name for each filled row.
            For intI = 0 To sprIncomeDetails_Sheet1.NonEmptyRowCount - 1
                sprIncomeDetails_Sheet1.Cells(intI, 0).Tag = ""
                intRow = sprIncomeDetails_Sheet1.Rows(intI).GetPreferredHeight
                sprIncomeDetails_Sheet1.Rows(intI).Height = intRow

                strINC = sprIncomeDetails_Sheet1.Cells(intI, 1).Text.Trim
                ' intRow, which held the height, is reused here as the loop counter. That is
                ' harmless because the height has already been applied. The first basic-details
                ' row whose column 3 equals this row's UIN wins. If none matches, column 2 keeps
                ' its value from the query.
                For intRow = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                    If sprBasicDetails_Sheet1.Cells(intRow, 3).Text.Trim = strINC Then
                        sprIncomeDetails_Sheet1.Cells(intI, 2).Text = sprBasicDetails_Sheet1.Cells(intRow, 4).Text
                        Exit For
                    End If
                Next
            Next intI

        ElseIf cboReturnType.Text = "Original" Then

            ' This is the same load as the Revised branch. It runs for Original even when no rows
            ' come back, which leaves only the appended blank row.
            sprIncomeDetails_Sheet1.RowCount = 0
            sprIncomeDetails_Sheet1.RowCount = 50

            sprIncomeDetails_Sheet1.DataSource = dt
            sprIncomeDetails_Sheet1.RowCount += 1

            For intI = 0 To sprIncomeDetails_Sheet1.NonEmptyRowCount - 1
                sprIncomeDetails_Sheet1.Cells(intI, 0).Tag = ""
                intRow = sprIncomeDetails_Sheet1.Rows(intI).GetPreferredHeight
                sprIncomeDetails_Sheet1.Rows(intI).Height = intRow

                strINC = sprIncomeDetails_Sheet1.Cells(intI, 1).Text.Trim
                For intRow = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                    If sprBasicDetails_Sheet1.Cells(intRow, 3).Text.Trim = strINC Then
                        sprIncomeDetails_Sheet1.Cells(intI, 2).Text = sprBasicDetails_Sheet1.Cells(intRow, 4).Text
                        Exit For
                    End If
                Next
            Next intI

        Else
            ' No query result is bound here. Rows already in the grid are tagged "1" and their
            ' column 0 text, which holds the ID from the query, is cleared.
            lblStatus.Text = "Data Copied from Original Return"
            For intI = 0 To sprIncomeDetails_Sheet1.NonEmptyRowCount - 1
                sprIncomeDetails_Sheet1.Cells(intI, 0).Tag = "1"
                sprIncomeDetails_Sheet1.Cells(intI, 0).Text = ""

            Next intI

        End If

L0:
        ' Both a normal finish and the error path (through Resume L0) clear the change flag, so a
        ' failed load still leaves the form marked unchanged.
        blnFormChange = False
        Exit Sub
L1:
        MsgBox("Error at FrmForm15HSupplement : LoadIncomeDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' The order matters: LoadIncomeDetails reads names from the basic-details grid, so
    ''' LoadBasicDetails must run first.
    ''' </summary>
    Private Sub LoadDetails()
        On Error GoTo L1
        If cboReturnType.Text = "Revised" Then

            LoadAckNo()

        End If

        LoadBasicDetails()
        LoadIncomeDetails()

L0:
        blnFormChange = False
        Exit Sub
L1:
        MsgBox("Error at FrmForm15HSupplement : LoadDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Adds one row when the user moves forward past a cell, so data entry can keep going below the
    ''' last row. Moving backward adds nothing.
    ''' </summary>
    Private Sub sprBasicDetails_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprBasicDetails.Advance
        If e.AdvanceNext Then
            sprBasicDetails_Sheet1.RowCount += 1
        End If
    End Sub

    ''' <summary>
    ''' Marks the row as edited and refits its height. A change in column 2 rebuilds the identifier
    ''' in column 3 that income rows match against.
    ''' </summary>
    Private Sub sprBasicDetails_Change(sender As Object, e As FarPoint.Win.Spread.ChangeEventArgs) Handles sprBasicDetails.Change
        On Error GoTo L1
        blnFormChange = True
        sprBasicDetails_Sheet1.Cells(e.Row, 0).Tag = "1"

        Dim intRow As Integer = sprBasicDetails_Sheet1.Rows(e.Row).GetPreferredHeight
        sprBasicDetails_Sheet1.Rows(e.Row).Height = intRow

        If e.Column = 2 Then
            If IsNumeric(sprBasicDetails_Sheet1.Cells(e.Row, 2).Text) Then
                ' Val(...) is padded to nine digits, followed by the first four and last two
                ' characters of lblFY and then the txtTAN text. For example, 12 with FY
                ' "2016-2017" gives "H000000012201617" plus the txtTAN text.
                sprBasicDetails_Sheet1.Cells(e.Row, 3).Text = "H" & Format(Val(sprBasicDetails_Sheet1.Cells(e.Row, 2).Value), "000000000") & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & txtTAN.Text
            Else
                ' A non-numeric column 2 blanks the identifier, so no income row can match this
                ' row.
                sprBasicDetails_Sheet1.Cells(e.Row, 3).Text = ""
            End If

        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at FrmForm15HSupplement : sprBasicDetails_Change " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub sprBasicDetails_ClipboardPasting(sender As Object, e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles sprBasicDetails.ClipboardPasting
        blnFormChange = True
        ' Only the active row is tagged, even when the pasted block covers several rows.
        sprBasicDetails_Sheet1.Cells(sprBasicDetails_Sheet1.ActiveRowIndex, 0).Tag = "1"
    End Sub

    ''' <summary>
    ''' After a drop-down closes in column 4 or 5, looks up the other of the two and fills the date
    ''' and address columns. The source is chosen by cboPANList: index 1 uses dtAssesseeInfo, 0 uses
    ''' dtDeducteeInfo and 2 uses dtPrevQuarter.
    ''' </summary>
    Private Sub sprBasicDetails_ComboCloseUp(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprBasicDetails.ComboCloseUp
        On Error GoTo L1
        ' Row or column -1 means no cell is attached to the event, so nothing is tagged.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub

        sprBasicDetails_Sheet1.Cells(e.Row, 0).Tag = "1"
        blnFormChange = True

        ' Column 4 holds the name. Single quotes in it are doubled so that the DataTable.Select
        ' filter stays well formed.
        If e.Column = 4 Then
            If cboPANList.Text <> "" Then
                If dtPAn.Rows.Count > 0 Then
                    If dtPAn.Select("DName='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'").Length > 0 Then
                        ' The PAN comes from the first dtPAn row with that name. If no row has
                        ' that name, column 5 is blanked. If dtPAn is empty, column 5 is left as
                        ' it was.
                        sprBasicDetails_Sheet1.Cells(e.Row, 5).Text = dtPAn.Select("DName='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'")(0)("PAN")
                    Else
                        sprBasicDetails_Sheet1.Cells(e.Row, 5).Text = ""
                    End If
                End If

                If cboPANList.SelectedIndex = 1 Then
                    If dtAssesseeInfo.Select("Assessee_Name='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'").Length > 0 Then
                        Dim dr As DataRow = dtAssesseeInfo.Select("Assessee_Name='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'")(0)
                        If IsDate(dr("Date_of_Birth").ToString()) Then
                            ' Dates are rewritten as dd/MM/yyyy. A value that IsDate rejects
                            ' blanks column 6.
                            sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = CDate(dr("Date_of_Birth").ToString()).ToString("dd/MM/yyyy")
                        Else
                            sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = ""
                        End If

                        sprBasicDetails_Sheet1.Cells(e.Row, 9).Text = dr("Address1").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 10).Text = dr("Address2").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 11).Text = dr("Address3").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 12).Text = dr("Address4").ToString()
                        ' Equal city and district are shown once. Otherwise both are joined with a
                        ' comma, for example "A" and "B" give "A,B".
                        If dr("City").ToString() = dr("District").ToString() Then
                            sprBasicDetails_Sheet1.Cells(e.Row, 13).Text = dr("City").ToString()
                        Else
                            sprBasicDetails_Sheet1.Cells(e.Row, 13).Text = dr("City").ToString() & "," & dr("District").ToString()
                        End If
                        sprBasicDetails_Sheet1.Cells(e.Row, 14).Text = dr("PIN").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 16).Text = dr("State").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 18).Text = dr("eMail").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 19).Text = dr("STDCode").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 20).Text = dr("Phone").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 21).Text = dr("MobileNo").ToString()
                    End If
                End If

                If cboPANList.SelectedIndex = 0 Then
                    ' A deductee match fills only the date and columns 9, 10, 11 and 14. The other
                    ' address and contact columns keep their prior text.
                    If dtDeducteeInfo.Select("DeducteeName='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'").Length > 0 Then
                        Dim dr As DataRow = dtDeducteeInfo.Select("DeducteeName='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'")(0)
                        If IsDate(dr("DOB").ToString()) Then
                            sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = CDate(dr("DOB").ToString()).ToString("dd/MM/yyyy")
                        Else
                            sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = ""
                        End If

                        sprBasicDetails_Sheet1.Cells(e.Row, 9).Text = dr("Address1").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 10).Text = dr("Address2").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 11).Text = dr("Address3").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 14).Text = dr("Pin").ToString()
                    End If
                End If

                If cboPANList.SelectedIndex = 2 Then
                    ' Previous-quarter rows use Flat, Road, Premises, Area and Town for columns 9
                    ' to 13.
                    If dtPrevQuarter.Select("AssesseeName='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'").Length > 0 Then
                        Dim dr As DataRow = dtPrevQuarter.Select("AssesseeName='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'")(0)
                        If IsDate(dr("DOB").ToString()) Then
                            sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = CDate(dr("DOB").ToString()).ToString("dd/MM/yyyy")
                        Else
                            sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = ""
                        End If

                        sprBasicDetails_Sheet1.Cells(e.Row, 9).Text = dr("Flat").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 10).Text = dr("Road").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 11).Text = dr("Premises").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 12).Text = dr("Area").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 13).Text = dr("Town").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 14).Text = dr("PIN").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 16).Text = dr("State").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 18).Text = dr("Email").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 19).Text = dr("STDCode").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 20).Text = dr("Phone").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 21).Text = dr("MobileNo").ToString()
                    End If
                End If

            End If
            ' Focus moves to the date column once the lookup is done, whether or not a match was
            ' found.
            sprBasicDetails_Sheet1.SetActiveCell(e.Row, 6)
        End If

        ' Column 5 holds the PAN, and the lookups below run in reverse: the name comes from dtPAn
        ' and the other columns from the chosen source.
        If e.Column = 5 Then
            If cboPANList.Text <> "" Then
                If dtPAn.Rows.Count > 0 Then
                    If dtPAn.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'").Length > 0 Then
                        sprBasicDetails_Sheet1.Cells(e.Row, 4).Text = dtPAn.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'")(0)("DName")
                    Else
                        sprBasicDetails_Sheet1.Cells(e.Row, 4).Text = ""
                    End If
                End If

                If cboPANList.SelectedIndex = 1 Then
                    If dtAssesseeInfo.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'").Length > 0 Then
                        Dim dr As DataRow = dtAssesseeInfo.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'")(0)
                        ' In this assessee path, an unparseable date leaves column 6 untouched
                        ' instead of blanking it.
                        If IsDate(dr("Date_of_Birth").ToString()) Then
                            sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = CDate(dr("Date_of_Birth").ToString()).ToString("dd/MM/yyyy")
                        End If

                        sprBasicDetails_Sheet1.Cells(e.Row, 9).Text = dr("Address1").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 10).Text = dr("Address2").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 11).Text = dr("Address3").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 12).Text = dr("Address4").ToString()
                        If dr("City").ToString() = dr("District").ToString() Then
                            sprBasicDetails_Sheet1.Cells(e.Row, 13).Text = dr("City").ToString()
                        Else
                            sprBasicDetails_Sheet1.Cells(e.Row, 13).Text = dr("City").ToString() & "," & dr("District").ToString()
                        End If
                        sprBasicDetails_Sheet1.Cells(e.Row, 14).Text = dr("PIN").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 16).Text = dr("State").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 18).Text = dr("eMail").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 19).Text = dr("STDCode").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 20).Text = dr("Phone").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 21).Text = dr("MobileNo").ToString()
                    End If
                End If

                If cboPANList.SelectedIndex = 0 Then
                    If dtDeducteeInfo.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'").Length > 0 Then
                        Dim dr As DataRow = dtDeducteeInfo.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'")(0)

                        If IsDate(dr("DOB").ToString()) Then
                            sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = CDate(dr("DOB").ToString()).ToString("dd/MM/yyyy")
                        Else
                            sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = ""
                        End If
                        sprBasicDetails_Sheet1.Cells(e.Row, 9).Text = dr("Address1").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 10).Text = dr("Address2").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 11).Text = dr("Address3").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 14).Text = dr("Pin").ToString()
                    End If
                End If

                If cboPANList.SelectedIndex = 2 Then
                    If dtPrevQuarter.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'").Length > 0 Then
                        Dim dr As DataRow = dtPrevQuarter.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'")(0)
                        If IsDate(dr("DOB").ToString()) Then
                            sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = CDate(dr("DOB").ToString()).ToString("dd/MM/yyyy")
                        Else
                            sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = ""
                        End If

                        sprBasicDetails_Sheet1.Cells(e.Row, 9).Text = dr("Flat").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 10).Text = dr("Road").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 11).Text = dr("Premises").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 12).Text = dr("Area").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 13).Text = dr("Town").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 16).Text = dr("State").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 14).Text = dr("PIN").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 18).Text = dr("Email").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 19).Text = dr("STDCode").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 20).Text = dr("Phone").ToString()
                        sprBasicDetails_Sheet1.Cells(e.Row, 21).Text = dr("MobileNo").ToString()
                    End If
                End If
            End If

            sprBasicDetails_Sheet1.SetActiveCell(e.Row, 6)
        End If

        ' For these drop-down columns, closing the list moves focus one column to the right of the
        ' active cell.
        If e.Column = 8 Or e.Column = 16 Or e.Column = 22 Or e.Column = 23 Then
            sprBasicDetails_Sheet1.SetActiveCell(e.Row, sprBasicDetails_Sheet1.ActiveColumnIndex + 1)
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15HSupplement : sprBasicDetails_ComboCloseUp " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub sprBasicDetails_ComboSelChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprBasicDetails.ComboSelChange
        ' Errors such as an invalid row index are ignored, so a bad event cannot interrupt the
        ' selection.
        On Error Resume Next
        sprBasicDetails_Sheet1.Cells(e.Row, 0).Tag = "1"
    End Sub

    Private Sub sprBasicDetails_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprBasicDetails.EditChange
        blnFormChange = True
        sprBasicDetails_Sheet1.Cells(e.Row, 0).Tag = "1"
    End Sub

    ''' <summary>
    ''' Grows the income grid by one row when the user moves forward, as in the basic-details grid.
    ''' </summary>
    Private Sub sprIncomeDetails_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprIncomeDetails.Advance
        If e.AdvanceNext Then
            sprIncomeDetails_Sheet1.RowCount += 1
        End If
    End Sub

    ''' <summary>
    ''' Marks the row as edited, refits its height and, when the UIN in column 1 changes, redoes the
    ''' name lookup that LoadIncomeDetails performs at load time.
    ''' </summary>
    Private Sub sprIncomeDetails_Change(sender As Object, e As FarPoint.Win.Spread.ChangeEventArgs) Handles sprIncomeDetails.Change
        On Error GoTo L1
        blnFormChange = True
        sprIncomeDetails_Sheet1.Cells(e.Row, 0).Tag = "1"

        Dim intRow, intRow1 As Integer
        intRow = sprIncomeDetails_Sheet1.Rows(e.Row).GetPreferredHeight
        sprIncomeDetails_Sheet1.Rows(e.Row).Height = intRow

        If e.Column = 1 Then
            Dim strINC As String
            strINC = sprIncomeDetails_Sheet1.Cells(e.Row, 1).Text.Trim
            ' Only the first match is copied. If nothing matches, column 2 keeps its previous text
            ' instead of being cleared.
            For intRow1 = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                If sprBasicDetails_Sheet1.Cells(intRow1, 3).Text.Trim = strINC Then
                    sprIncomeDetails_Sheet1.Cells(e.Row, 2).Text = sprBasicDetails_Sheet1.Cells(intRow1, 4).Text
                    Exit For
                End If
            Next

        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at FrmForm15HSupplement : sprIncomeDetails_Change " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub sprIncomeDetails_ClipboardPasting(sender As Object, e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles sprIncomeDetails.ClipboardPasting
        blnFormChange = True
        sprIncomeDetails_Sheet1.Cells(sprIncomeDetails_Sheet1.ActiveRowIndex, 0).Tag = "1"
    End Sub

    ''' <summary>
    ''' Tags the row but does not set blnFormChange. The section choice in column 4 fills column 5,
    ''' and focus then jumps forward.
    ''' </summary>
    Private Sub sprIncomeDetails_ComboCloseUp(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprIncomeDetails.ComboCloseUp
        On Error GoTo L1
        sprIncomeDetails_Sheet1.Cells(e.Row, 0).Tag = "1"
        Dim strSection As String = sprIncomeDetails_Sheet1.Cells(e.Row, 4).Text

        ' The text after the first "-" is trimmed into column 5, for example "X - Y" gives "Y".
        ' With more dashes, only the second piece is used. Text without a dash changes nothing and
        ' keeps focus in place.
        If e.Column = 4 And strSection.Contains("-") Then
            sprIncomeDetails_Sheet1.Cells(e.Row, 5).Text = Trim(strSection.Split("-"c)(1))
            sprIncomeDetails_Sheet1.SetActiveCell(e.Row, 6)
        End If

        If e.Column = 1 Then
            sprIncomeDetails_Sheet1.SetActiveCell(e.Row, 3)
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at FrmForm15HSupplement : sprIncomeDetails_ComboCloseUp " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub sprIncomeDetails_ComboSelChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprIncomeDetails.ComboSelChange
        On Error Resume Next
        sprIncomeDetails_Sheet1.Cells(e.Row, 0).Tag = "1"
    End Sub

    Private Sub sprIncomeDetails_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprIncomeDetails.EditChange
        blnFormChange = True
        sprIncomeDetails_Sheet1.Cells(e.Row, 0).Tag = "1"
    End Sub

    ''' <summary>
    ''' Reloads the return data, fills from the master and loads the authorised person, and only
    ''' then sets the due-date label from lblFY and the quarter.
    ''' </summary>
    Private Sub cboQuarter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboQuarter.SelectedIndexChanged
        LoadDetails()
        btnFillFromMaster_Click(sender, e)

        LoadAuthorizePersonDetails()

        If lblFY.Text <> "" Then

            Select Case lblFY.Text

                ' This is a string comparison. For FY text shaped "YYYY-YYYY", string order
                ' matches year order, so "2018-2019" takes this branch.
                Case Is >= "2016-2017"

                    Dim strQuarter As String = cboQuarter.Text
                    Select Case strQuarter
                        Case "Q1"
                            If lblFY.Text = "2016-2017" Then
                                ' Only FY "2016-2017" uses these later Q1 and Q2 dates. Later
                                ' years build the date from the first year, for example
                                ' "2018-2019" with Q1 gives "15/07/2018".
                                lblDueDate.Text = "31/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                            Else
                                lblDueDate.Text = "15/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                            End If

                        Case "Q2"
                            If lblFY.Text = "2016-2017" Then
                                lblDueDate.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                            Else
                                lblDueDate.Text = "15/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                            End If

                        Case "Q3"
                            ' Q3 and Q4 take the second year of the FY text, for example
                            ' "2018-2019" with Q3 gives "15/01/2019".
                            lblDueDate.Text = "15/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)

                        Case "Q4"
                            lblDueDate.Text = "30/04/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)

                        Case Else
                            lblDueDate.Text = ""

                    End Select
                ' For this FY, Q1 and Q2 show a text note instead of a date, and Q3 and Q4 show a
                ' fixed date.
                Case "2015-2016"
                    Dim strQuarter As String = cboQuarter.Text
                    Select Case strQuarter
                        Case "Q1"
                            lblDueDate.Text = "Not Applicable as w.e.f. 01/10/2015"

                        Case "Q2"
                            lblDueDate.Text = "Not Applicable as w.e.f. 01/10/2015"

                        Case "Q3"
                            lblDueDate.Text = "31/10/2016"

                        Case "Q4"
                            lblDueDate.Text = "31/10/2016"

                        Case Else
                            lblDueDate.Text = ""

                    End Select
                Case "2014-2015"
                    lblDueDate.Text = "Not Applicable as w.e.f. 01/10/2015"
                ' Any other FY text, including earlier years not listed, blanks the label. An
                ' empty FY leaves the label untouched.
                Case Else
                    lblDueDate.Text = ""
            End Select
        End If
    End Sub

End Class
