' Lets the user edit a Form 15G supplement in two grids (basic details and income details), print
' either grid, and export both to CSV. Editing a cell or pressing a key in a grid tags column 0 of
' that row with "1". The PAN source list fills the name and PAN dropdowns of the basic grid, and
' caches the full source rows in form-level tables. Selecting the second tab rebuilds the income
' grid's UIN dropdown from the basic grid. Export runs in this order: save if changed, check the
' acknowledgement number for non-Original returns, write the basic-details CSV from the grid,
' write the income-details CSV from the database, then validate.
Imports FarPoint.Win.Spread
Imports System.IO

Partial Public Class frmForm15GSupplement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs for the cell being left, so e.Column is the column the user just finished editing.
    ''' </summary>
    Private Sub sprIncomeDetails_LeaveCell(sender As Object, e As LeaveCellEventArgs) Handles sprIncomeDetails.LeaveCell
        On Error GoTo L1

        ' The row is tagged as edited even when its value did not change.
        sprIncomeDetails_Sheet1.Cells(e.Row, 0).Tag = "1"
        Dim strUIN As String = sprIncomeDetails_Sheet1.Cells(e.Row, 4).Text

        ' Only the piece after the first hyphen is copied to column 5: "X-Y-Z" gives "Y", and "X-"
        ' gives an empty string.
        If e.Column = 4 And strUIN.Contains("-") Then
            sprIncomeDetails_Sheet1.Cells(e.Row, 5).Text = strUIN.Split("-"c)(1)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at FrmForm15GSupplement : sprIncomeDetails_LeaveCell " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Clearing the selection raises SelectedIndexChanged with index -1, which matches none of its
    ''' cases.
    ''' </summary>
    Private Sub cboPANList_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboPANList.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboPANList.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Each source builds two queries: strQuery gives the distinct PAN and name pairs for the
    ''' dropdowns, and strDetail loads the full rows into a form-level table. The HideFlag filter
    ''' applies only to the deductee and assessee sources.
    ''' </summary>
    Private Sub cboPANList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPANList.SelectedIndexChanged
        On Error GoTo L1

        Dim strQuery As String = ""
        Dim strDetail As String = "", strWhere As String = "(HideFlag is null or HideFlag=0)"
        Select Case cboPANList.SelectedIndex
            Case 0 ' Deductee Details
                strQuery = "Select Distinct PAN, DeducteeName as DName from TDS_DeducteeDetails Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And " & strWhere & "  order by DeducteeName"
                strDetail = "Select * from TDS_DeducteeDetails Where AssesseeNo=" & Val(lblAssesseeNo.Text) & "  And " & strWhere & "  order by DeducteeName"
                dtDeducteeInfo = New DataTable
                dtDeducteeInfo = GetTable(strDetail)

            Case 1 ' Assessee
                strQuery = "Select Distinct PAN, Assessee_Name as DName from TDS_AssesseeInfo Where " & strWhere & "  order by Assessee_Name"
                strDetail = "Select * from TDS_AssesseeInfo Where " & strWhere & " order by Assessee_Name"
                dtAssesseeInfo = New DataTable
                dtAssesseeInfo = GetTable(strDetail)

            Case 2 'Prev Quarter
                Dim strTable As String = "TDS_Form15GSupBasicDetail"
                ' If the previous-quarter table does not exist, the method leaves early and the
                ' grid dropdowns keep their earlier lists.
                If CheckTableExist(strTable) = True Then
                    strQuery = "Select Distinct PAN, AssesseeName as DName from TDS_Form15GSupBasicDetail Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " order by AssesseeName"
                    ' Q1 reads Q4 of the prior year, with FY built from the first four characters
                    ' of lblFY: a label starting YYYY produces FY '(YYYY-1)-YYYY', using two
                    ' four-digit years.
                    If cboQuarter.Text = "Q1" Then
                        strDetail = "Select * from TDS_Form15GSupBasicDetail Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY ='" & Val(lblFY.Text.Substring(0, 4)) - 1 & "-" & lblFY.Text.Substring(0, 4).Replace("'", "''") & "' And Quarter='Q4' order by AssesseeName"
                    Else
                        ' Other quarters read the same FY and the quarter one lower, taken from
                        ' the last character: "Q3" reads 'Q2'.
                        strDetail = "Select * from TDS_Form15GSupBasicDetail Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY='" & lblFY.Text.Replace("'", "''") & "' And Quarter='Q" & Val(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) - 1 & "' order by AssesseeName"
                    End If

                    dtPrevQuarter = New DataTable
                    dtPrevQuarter = GetTable(strDetail)
                Else
                    Exit Sub
                End If
        End Select

        dtPAn = GetTable(strQuery)

        Dim cBox1 As New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim cBoxUIN As New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        cBox1.Editable = True
        cBox1.ListWidth = 300
        cBoxUIN.Editable = True
        cBoxUIN.ListWidth = 150
        ' Arrays sized Count-1 are empty when no rows come back, and both dropdowns then get empty
        ' lists. Entry i of each array comes from the same row, and DBNull becomes an empty
        ' string.
        Dim strPANList(dtPAn.Rows.Count - 1) As String
        Dim strIDs(dtPAn.Rows.Count - 1) As String
        Dim i As Integer = 0
        For i = 0 To dtPAn.Rows.Count - 1
            strPANList(i) = IIf(IsDBNull(dtPAn.Rows(i)("PAN")) = True, "", dtPAn.Rows(i)("PAN"))
            strIDs(i) = IIf(IsDBNull(dtPAn.Rows(i)("DName")) = True, "", dtPAn.Rows(i)("DName"))
        Next
        ' Column 4 lists names and column 5 lists PANs, and both are editable, so values outside
        ' the lists can still be typed.
        sprBasicDetails_Sheet1.Columns(4).CellType = cBox1
        cBox1.Items = strIDs
        sprBasicDetails_Sheet1.Columns(5).CellType = cBoxUIN
        cBoxUIN.Items = strPANList
L0:
        Exit Sub
L1:
        MsgBox("FrmForm15GSupplement-cboPANList_SelectedIndexChanged")
        Resume L0
    End Sub

    ''' <summary>
    ''' Marks the active row as edited before handling the key, whatever the key is.
    ''' </summary>
    Private Sub sprBasicDetails_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles sprBasicDetails.KeyDown
        sprBasicDetails_Sheet1.Cells(sprBasicDetails_Sheet1.ActiveRowIndex, 0).Tag = "1"

        Dim iRow As Integer = sprBasicDetails_Sheet1.ActiveRowIndex
        Dim iCol As Integer = sprBasicDetails_Sheet1.ActiveColumnIndex
        ' Text is cleared only when the active cell is selected and both its column and the cell
        ' itself are unlocked.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprBasicDetails_Sheet1.IsSelected(iRow, iCol) And sprBasicDetails_Sheet1.Columns(iCol).Locked = False Then
                If sprBasicDetails_Sheet1.Cells(iRow, iCol).Locked = False Then
                    sprBasicDetails_Sheet1.Cells(iRow, iCol).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter moves as follows: from column 2 it skips column 3 and lands on column 4; from
            ' the listed columns it moves one column right; from column 32 it goes to column 1 of
            ' the next row. Other columns get the grid's default handling.
            Select Case sprBasicDetails_Sheet1.ActiveColumnIndex
                Case 2
                    sprBasicDetails_Sheet1.SetActiveCell(sprBasicDetails_Sheet1.ActiveRowIndex, sprBasicDetails_Sheet1.ActiveColumnIndex + 2)
                Case 8, 9, 10, 11, 12, 14, 15, 16, 17, 18, 21, 22, 23, 24, 25, 26
                    sprBasicDetails_Sheet1.SetActiveCell(sprBasicDetails_Sheet1.ActiveRowIndex, sprBasicDetails_Sheet1.ActiveColumnIndex + 1)
                Case 32
                    sprBasicDetails_Sheet1.SetActiveCell(sprBasicDetails_Sheet1.ActiveRowIndex + 1, 1)
            End Select
        End If
    End Sub

    Private Sub tab15G_Selected(sender As Object, e As TabControlEventArgs) Handles tab15G.Selected
        ' Errors from PopulateUIN are ignored here, so the tab still opens if building the list
        ' fails.
        On Error Resume Next

        If e.TabPageIndex = 1 Then
            PopulateUIN()
        End If
        On Error GoTo L1
L0:
        Exit Sub
L1:
        MsgBox("FrmForm15GSupplement-tab15G_Selected")
        Resume L0
    End Sub

    ''' <summary>
    ''' Every income row's UIN must then be picked from the column 3 values of the basic grid,
    ''' because the dropdown is not editable. An empty basic grid gives an empty list.
    ''' </summary>
    Private Sub PopulateUIN()
        Dim strUIN(sprBasicDetails_Sheet1.NonEmptyRowCount - 1) As String
        Dim cBoxPAn As New FarPoint.Win.Spread.CellType.ComboBoxCellType()

        For i As Integer = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
            strUIN(i) = sprBasicDetails_Sheet1.Cells(i, 3).Text
        Next

        cBoxPAn.Editable = False
        cBoxPAn.Items = strUIN
        sprIncomeDetails_Sheet1.Columns(1).CellType = cBoxPAn
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        On Error GoTo L1

        Dim strTitle As String = ""
        strTitle = "F.Y. - " & lblFY.Text & "   Quarter  - " & cboQuarter.Text _
                & "  ReturnType  - " & cboReturnType.Text _
                & " /n /n Assessee Name  - " & lblAssesseeName.Text & "  TAN  - " & txtTAN.Text _
                & " /n /n /c Form 15G Statement"

        ' Only the grid on the active tab is printed.
        If tab15G.SelectedIndex = 0 Then
            ' Frozen columns are released before the basic grid prints, and column 156 resets the
            ' count to 6 after printing either grid.
            sprBasicDetails_Sheet1.FrozenColumnCount = 0
            TaxPro_TDS.PrintSpreadSheet(sprBasicDetails, strTitle & "-Basic Details /n ", "TaxPro e-TDS")
        ElseIf tab15G.SelectedIndex = 1 Then
            TaxPro_TDS.PrintSpreadSheet(sprIncomeDetails, strTitle & "-Income Details /n ", "TaxPro e-TDS")
        End If
        sprBasicDetails_Sheet1.FrozenColumnCount = 6

L0:
        Exit Sub
L1:
        MsgBox("Error at FrmForm15GSupplement : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnGenerateXML_Click(sender As Object, e As EventArgs) Handles btnGenerateXML.Click
        ' Unsaved edits are saved first, so the income file, which is read from the database,
        ' matches the grid.
        If blnFormChange = True Then btnSave_Click(Nothing, Nothing)
        If cboReturnType.Text = "Original" Then
            GenerateCSV()
        Else
            ' Any return type other than "Original" needs the acknowledgement number. When it is
            ' missing, the method stops before both export and validation.
            If txtAckNo.Text = "" Then
                MsgBox("Give the Acknowledgement No. of Original Statement")
                txtAckNo.Focus()
                Exit Sub
            Else
                GenerateCSV()
            End If
        End If
        ' Validation runs even when the user cancels the save dialog inside GenerateCSV.
        btnValidateData_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Writes two files to the folder the user picks. The income file name is always rebuilt from
    ''' TAN, FY and quarter, whatever name the user typed for the basic file.
    ''' </summary>
    Private Sub GenerateCSV()
        On Error GoTo L1
        Dim strpath As String
        strpath = System.IO.Directory.GetParent(Application.StartupPath).FullName
        Dim sfdGenXML As New SaveFileDialog
        sfdGenXML.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
        sfdGenXML.FilterIndex = 0
        ' Default name example: TAN "T", FY "X-Y" and quarter "Q2" give "TXY15G-BasicDetailsQ2".
        sfdGenXML.FileName = txtTAN.Text & lblFY.Text.Replace("-", "") & "15G-BasicDetails" & cboQuarter.Text
        If sfdGenXML.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            Dim sfiles As String = sfdGenXML.FileName

            ' This StreamWriter constructor overwrites any existing file at the chosen path.
            Dim objwrite As New StreamWriter(sfiles)
            Dim strLine As String = ""
            strLine = "Unique Identification No."
            strLine = strLine & ",Name of Assessee (Declarant)"
            strLine = strLine & ",PAN of the Assessee"
            strLine = strLine & ",Aadhaar Number"
            strLine = strLine & ",Status"
            strLine = strLine & ",Sub-Status"
            strLine = strLine & ",Previous year (P.Y.) (for which declaration is being made)"
            strLine = strLine & ",Residential Status"
            strLine = strLine & ",Country/Region"
            strLine = strLine & ",Flat / Door / Building"
            strLine = strLine & ",Road / Street / Block / Sector"
            strLine = strLine & ",Pincode"
            strLine = strLine & ",Post Office"
            strLine = strLine & ",Area/ Locality"
            strLine = strLine & ",District"
            strLine = strLine & ",State"
            strLine = strLine & ",Email"
            strLine = strLine & ",Telephone No."
            strLine = strLine & ",Mobile No."
            ' Headers that contain commas are wrapped in quotes so each stays a single CSV field.
            strLine = strLine & ",""Whether assessed to tax under the Income-tax Act, 1961"""
            strLine = strLine & ",""If yes, latest assessment year for which assessed"""
            strLine = strLine & ",Estimated income for which this declaration is made"
            strLine = strLine & ",Estimated total income of the P.Y. (including income for which this declaration is made)"
            strLine = strLine & ",Total No. of Form No. 15G filed"
            strLine = strLine & ",Aggregate amount of income for which Form No.15G filed"
            strLine = strLine & ",Date on which Declaration is received"
            strLine = strLine & ",Amount of income paid"
            strLine = strLine & ",Date on which the income has been paid/credited"
            ' The 28 shared headers gain a 29th, Record Type, only for revised returns. Each data
            ' row adds a matching field at its end.
            If cboReturnType.Text = "Revised" Then
                strLine = strLine & ",Record Type (Only in case of correction)"
            End If
            objwrite.WriteLine(strLine)

            ' The CSV order differs from the grid order: Aadhaar comes from column 8 ahead of
            ' status and sub-status in 6 and 7, and country from 19 comes before the address
            ' columns 11 to 18. Free-text fields are quoted.
            For i As Integer = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                strLine = Trim(sprBasicDetails_Sheet1.Cells(i, 3).Text)
                strLine = strLine & ",""" & sprBasicDetails_Sheet1.Cells(i, 4).Text.Trim & """"
                strLine = strLine & "," & UCase(Trim(sprBasicDetails_Sheet1.Cells(i, 5).Text))
                strLine = strLine & "," & Trim(sprBasicDetails_Sheet1.Cells(i, 8).Text)
                strLine = strLine & "," & Trim(sprBasicDetails_Sheet1.Cells(i, 6).Text)
                strLine = strLine & "," & Trim(sprBasicDetails_Sheet1.Cells(i, 7).Text)
                strLine = strLine & "," & sprBasicDetails_Sheet1.Cells(i, 10).Text
                strLine = strLine & "," & ResStatus(sprBasicDetails_Sheet1.Cells(i, 9).Text)
                ' Only the text before the first hyphen of column 19 is written: "X-Y" gives "X".
                If sprBasicDetails_Sheet1.Cells(i, 19).Text.Contains("-") = True Then
                    strLine = strLine & "," & Split(sprBasicDetails_Sheet1.Cells(i, 19).Text, "-")(0)
                Else
                    strLine = strLine & "," & sprBasicDetails_Sheet1.Cells(i, 19).Text
                End If
                strLine = strLine & ",""" & sprBasicDetails_Sheet1.Cells(i, 11).Text.Trim & """"
                strLine = strLine & ",""" & sprBasicDetails_Sheet1.Cells(i, 12).Text.Trim & """"
                strLine = strLine & "," & Trim(sprBasicDetails_Sheet1.Cells(i, 16).Text)
                strLine = strLine & ",""" & sprBasicDetails_Sheet1.Cells(i, 17).Text.Trim & """"
                strLine = strLine & ",""" & sprBasicDetails_Sheet1.Cells(i, 14).Text.Trim & """"
                strLine = strLine & ",""" & sprBasicDetails_Sheet1.Cells(i, 15).Text.Trim & """"
                strLine = strLine & "," & Trim(sprBasicDetails_Sheet1.Cells(i, 18).Text)
                strLine = strLine & "," & Trim(sprBasicDetails_Sheet1.Cells(i, 20).Text)
                ' Columns 21 and 22 are joined with no separator into the single Telephone No.
                ' field.
                strLine = strLine & "," & Trim(sprBasicDetails_Sheet1.Cells(i, 21).Text) & Trim(sprBasicDetails_Sheet1.Cells(i, 22).Text)
                strLine = strLine & "," & Trim(sprBasicDetails_Sheet1.Cells(i, 23).Text)
                strLine = strLine & "," & sprBasicDetails_Sheet1.Cells(i, 24).Text
                ' Column 25 is written as its raw value. Columns 26 to 29 pass through Val, so an
                ' empty cell becomes 0 and "12abc" becomes 12.
                strLine = strLine & "," & sprBasicDetails_Sheet1.Cells(i, 25).Value
                strLine = strLine & "," & (Val(sprBasicDetails_Sheet1.Cells(i, 26).Value))
                strLine = strLine & "," & (Val(sprBasicDetails_Sheet1.Cells(i, 27).Value))
                strLine = strLine & "," & (Val(sprBasicDetails_Sheet1.Cells(i, 28).Value))
                strLine = strLine & "," & (Val(sprBasicDetails_Sheet1.Cells(i, 29).Value))
                ' Dates are parsed with the current culture and rewritten as dd-MMM-yyyy. A cell
                ' that is not a date leaves an empty field, which keeps the columns aligned.
                If IsDate(sprBasicDetails_Sheet1.Cells(i, 30).Text) Then
                    strLine = strLine & "," & CDate(sprBasicDetails_Sheet1.Cells(i, 30).Text).ToString("dd-MMM-yyyy")
                Else
                    strLine = strLine & "," & ""
                End If
                strLine = strLine & "," & (Val(sprBasicDetails_Sheet1.Cells(i, 31).Value))
                If IsDate(sprBasicDetails_Sheet1.Cells(i, 32).Text) Then
                    strLine = strLine & "," & CDate(sprBasicDetails_Sheet1.Cells(i, 32).Text).ToString("dd-MMM-yyyy")
                Else
                    strLine = strLine & "," & ""
                End If
                If cboReturnType.Text = "Revised" Then
                    ' Record Type comes from grid column 1.
                    strLine = strLine & "," & Trim(sprBasicDetails_Sheet1.Cells(i, 1).Text)
                End If
                objwrite.WriteLine(strLine)
            Next

            ' The basic file is closed before the income file is opened.
            objwrite.Close()
            objwrite.Dispose()

            sfiles = Path.GetDirectoryName(sfiles).ToString & "\" & txtTAN.Text & lblFY.Text.Replace("-", "") & "15G-IncomeDetails" & cboQuarter.Text & ".csv"
            ' Any earlier income file at that fixed name is replaced.
            If File.Exists(sfiles) Then
                File.Delete(sfiles)
            End If

            ' Income rows come from saved database rows for this assessee, FY, quarter and return
            ' type, ordered by SrNo, not from the income grid. Single quotes in the text values
            ' are doubled for the SQL literals.
            Dim strIncome As String = "Select UIN,IdenficationNum,NatureofIncome,Section,Amount from TDS_Form15GSupIncomeDetail where AssesseeNo=" & Val(lblAssesseeNo.Text) & "  And FY='" & lblFY.Text.Replace("'", "''") _
                & "' and Quarter='" & cboQuarter.Text.Replace("'", "''") & "' and ReturnType='" & cboReturnType.Text.Replace("'", "''") & "' order by SrNo"
            Dim dtIncome As DataTable = GetTable(strIncome)
            Dim objwriteIncome As New StreamWriter(sfiles)
            strLine = "Unique Identification No."
            strLine = strLine & ",""Identification number of relevant investment/account, etc."""
            strLine = strLine & ",Nature of income"
            strLine = strLine & ",Section under which tax is deductible"
            strLine = strLine & ",Amount of income"
            objwriteIncome.WriteLine(strLine)
            For i As Integer = 0 To dtIncome.Rows.Count - 1
                strLine = dtIncome.Rows(i)("UIN").ToString
                strLine = strLine & "," & dtIncome.Rows(i)("IdenficationNum").ToString
                ' Nature of income and section are quoted; UIN, identification number and amount
                ' are not.
                strLine = strLine & ",""" & Trim(dtIncome.Rows(i)("NatureofIncome").ToString) & """"
                strLine = strLine & ",""" & Trim(dtIncome.Rows(i)("Section").ToString) & """"
                strLine = strLine & "," & dtIncome.Rows(i)("Amount").ToString
                objwriteIncome.WriteLine(strLine)
            Next
            objwriteIncome.Close()
            objwriteIncome.Dispose()

            ShowMessage("CSV file Generated Successfully in -" & Path.GetDirectoryName(sfiles).ToString)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at FrmForm15GSupplement : GenerateCSV " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Converts the grid's residential-status text into a code-plus-description value for the CSV.
    ''' Any text it does not recognise, including an empty string, falls back to "RES - Resident".
    ''' </summary>
    Private Function ResStatus(strRes As String) As String
        If strRes = "Resident" Then
            Return "RES - Resident"
        ElseIf strRes = "Non Resident" Then
            Return "NRI - Non Resident"
        ElseIf strRes = "R-NOR" Then
            Return "NOR - Resident but not Ordinarily resident"
        Else
            Return "RES - Resident"
        End If
    End Function
End Class
