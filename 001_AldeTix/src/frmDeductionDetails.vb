''' <summary>
''' Edits the investment entries or the other deductions for one salary detail row of an assessee,
''' using two spread grids backed by a table for each financial year. The caller sets lnSalaryRow
''' and strSalarySection, and the year, assessee number and return type are read from the form's
''' labels. LoadDeduction makes sure the table exists, binds the matching rows to one grid and
''' totals its amount column. Combo handlers fill column 2 with a section code derived from the text
''' chosen in column 1, and CellChanged keeps the total box current. SaveDeduction matches grid rows
''' to table rows by the ID in column 0, writes them back and closes the form, and the Delete Row
''' menu item removes the active row from the table and the grid.
''' </summary>
Public Class frmDeductionDetails
    ''' <summary>
    ''' Serial number of the salary detail row being edited. It filters every query through
    ''' SalDetailSrNo and is stored in SalDetailSrNo on every saved row.
    ''' </summary>
    Public lnSalaryRow As Long
    ''' <summary>
    ''' "OTHERS", in any letter case, selects the deduction grid. Any other value selects the
    ''' investment grid, which loads rows whose UnderSection is 80CCE. On save, this value is
    ''' written into UnderSection.
    ''' </summary>
    Public strSalarySection As String
    Public strFormType As String
    Public strPAN As String

    Private Sub frmDeductionDetails_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Any runtime error jumps to L1, which shows a message and then resumes at L0. The steps
        ' after the failing one are skipped, but the form still opens.
        On Error GoTo L1

        ' The form borrows its images and colours from the default instance of frmAssesseeIndex,
        ' so that form's btnImage must be available when this one loads.
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackColor = frmAssesseeIndex.BackColor

        'To open Combo type 2
        Dim im As New FarPoint.Win.Spread.InputMap
        ' The input maps apply only while a grid has focus. Mapping F2 to StartEditing lets a
        ' keyboard user open the column 1 combo without the mouse.
        im = sprInvestment.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        im = sprDeduction.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        Me.btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.Text = Me.Text & "- " & TaxPro_TDS.strAssesseeName

        ' Column 1 of each grid starts with the combo cell types held in TaxPro_TDS. The
        ' ComboCloseUp handlers later replace the type of the individual cell with this form's own
        ' cboInvestment or cboDeduction.
        sprInvestment_Sheet1.Columns(1).CellType = TaxPro_TDS.cboInvestment
        sprDeduction_Sheet1.Columns(1).CellType = TaxPro_TDS.cboDeduction

        ' These ten rows only matter until LoadDeduction runs, because it sets RowCount to 0 and
        ' rebinds the grids.
        sprInvestment_Sheet1.RowCount = 10
        sprDeduction_Sheet1.RowCount = 10
L0:
        Exit Sub
L1:
        MsgBox("Error at frmDeductionDetail : frmDeductionDetails_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Advance is raised when the user moves past the last cell. Adding a row on forward movement
    ''' lets entry continue without a fixed row limit.
    ''' </summary>
    Private Sub sprInvestment_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprInvestment.Advance
        If e.AdvanceNext Then
            sprInvestment_Sheet1.RowCount = sprInvestment_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprInvestment_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprInvestment_Sheet1.CellChanged
        Dim r As Int16
        ' An index of -1 means the change did not concern a single cell, so there is nothing to
        ' total.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        ' Column 3 holds DeductibleAmount, because the investment query selects ID, DeductionFor,
        ' SectionID, DeductibleAmount. The total is rebuilt from scratch: for amounts 1000, blank
        ' and 500 it gives 0+1000, then +0, then +500 = 1500, since Val turns blank or non-numeric
        ' text into 0. The Int16 counter limits the loop to 32767 rows.
        If e.Column = 3 Then
            txtInvestmentTotal.Text = ""
            For r = 0 To sprInvestment_Sheet1.NonEmptyRowCount - 1
                txtInvestmentTotal.Text = Val(txtInvestmentTotal.Text) + Val(sprInvestment_Sheet1.Cells(r, 3).Value)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Does the same summing as the CellChanged handler. LoadDeduction calls it after binding,
    ''' because binding does not raise CellChanged for column 3.
    ''' </summary>
    Public Sub CalculateTotalInvestMent()
        Dim r As Int16
        txtInvestmentTotal.Text = ""
        For r = 0 To sprInvestment_Sheet1.NonEmptyRowCount - 1
            txtInvestmentTotal.Text = Val(txtInvestmentTotal.Text) + Val(sprInvestment_Sheet1.Cells(r, 3).Value)
        Next
    End Sub

    ''' <summary>
    ''' Clears the active cell's text on Delete or Escape, but only when that cell is selected and
    ''' not locked. This way, locked cells and cells that are merely active keep their values.
    ''' </summary>
    Private Sub sprInvestment_KeyDown(sender As Object, e As KeyEventArgs) Handles sprInvestment.KeyDown
        Dim r As Integer, c As Integer
        r = sprInvestment_Sheet1.ActiveRowIndex
        c = sprInvestment_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprInvestment_Sheet1.IsSelected(r, c) And (Not sprInvestment_Sheet1.Cells(r, c).Locked) Then
                sprInvestment_Sheet1.Cells(r, c).ResetText()
            End If
        End If
    End Sub

    Private Sub sprDeduction_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprDeduction.Advance
        If e.AdvanceNext Then
            sprDeduction_Sheet1.RowCount = sprDeduction_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' When the column 1 combo closes, the chosen description is mapped to a section code in column
    ''' 2, and the cell's type is reset to cboDeduction. For example, choosing "Royalty on patents"
    ''' writes 80RRB and leaves the combo non-editable.
    ''' </summary>
    Private Sub sprDeduction_ComboCloseUp(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDeduction.ComboCloseUp
        Dim StrdeductionFor As String
        ' Only column 1 carries the deduction description, so closing a combo in any other column
        ' is ignored.
        Select Case e.Column
            Case 1
                StrdeductionFor = sprDeduction_Sheet1.Cells(e.Row, 1).Text
                Select Case StrdeductionFor
                    Case "Mediclaim Insurance Premium"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80D"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Maintenance & Treatment of Handicapped Dependent"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80DD"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Medical Treatment of Specified Disease"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80DDB"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Repayment of Loan for Higher Education"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80E"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Donations for Scientific Research or Rural Development"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80GGA"
                    Case "Rent Paid for Residential Accomodtion"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80GG"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Interest on Investments & Deposites"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80L"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Permanent Physical Disability"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80U"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Profits from industrial undertakings engaged in Infrastructure development, etc"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80IA"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Profits from industrial undertakings other than Infrastructure development"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80IB"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Royalty income of aurthors of books other than text books"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80QQB"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Royalty on patents"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80RRB"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Donations to Certain Funds, Charitable Institutions"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80G"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Donation to Political Party or an Electoral Trust"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80GGC"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Interest on deposits in saving account."
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80TTA"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    ' This is the only case that makes cboDeduction editable, so the user can type
                    ' a description of their own. Its section code is the literal OTHERS.
                    Case "Other Deduction under Chapter VIA"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "OTHERS"
                        cboDeduction.Editable = True
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Deductions on Home Loan Interest for First Time Home Owners"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80EE"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Additional contribution to NPS u/s 80CCD(1B)"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80CCD(1B)"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    Case "Exemption of interest from banks, post office (senior citizens)"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80TTB"
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                    ' Text that matches none of the listed descriptions, such as typed free text,
                    ' leaves column 2 as it was and turns editing off again.
                    Case Else
                        cboDeduction.Editable = False
                        sprDeduction_Sheet1.Cells(e.Row, 1).CellType = cboDeduction
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Same clear-on-Delete/Escape rule as the investment grid, applied to the deduction grid.
    ''' </summary>
    Private Sub sprDeduction_KeyDown(sender As Object, e As KeyEventArgs) Handles sprDeduction.KeyDown
        Dim r As Integer, c As Integer
        r = sprDeduction_Sheet1.ActiveRowIndex
        c = sprDeduction_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprDeduction_Sheet1.IsSelected(r, c) And (Not sprDeduction_Sheet1.Cells(r, c).Locked) Then
                sprDeduction_Sheet1.Cells(r, c).ResetText()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column 5 is DeductibleAmount, because the deduction query selects ID, DeductionFor,
    ''' SectionID, GrossAmount, QualifyingAmount, DeductibleAmount in that order. Blank cells add 0
    ''' through Val.
    ''' </summary>
    Public Sub CalculateTotalDeduction()
        Dim r As Int16
        txtDeductionTotal.Text = ""
        For r = 0 To sprDeduction_Sheet1.NonEmptyRowCount - 1
            txtDeductionTotal.Text = Val(txtDeductionTotal.Text) + Val(sprDeduction_Sheet1.Cells(r, 5).Value)
        Next
    End Sub

    Private Sub sprDeduction_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprDeduction_Sheet1.CellChanged
        Dim r As Int16
        If e.Column = -1 Or e.Row = -1 Then Exit Sub

        ' Only edits to the deductible amount column change the total. Gross and qualifying
        ' amounts in columns 3 and 4 are stored but not summed.
        If e.Column = 5 Then
            txtDeductionTotal.Text = ""
            For r = 0 To sprDeduction_Sheet1.NonEmptyRowCount - 1
                txtDeductionTotal.Text = Val(txtDeductionTotal.Text) + Val(sprDeduction_Sheet1.Cells(r, 5).Value)
            Next
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveDeduction()
    End Sub

    ''' <summary>
    ''' Creates the deduction table for the year shown in lblFY if it does not exist yet. Label text
    ''' A-B becomes TDS_DeductionDetails_A_B.
    ''' </summary>
    Private Sub CheckDeductionTable()
        Dim strSql As String
        Dim strTableName As String
        On Error GoTo L1

        ' Makes sure cnTPTDS is usable before the SQL Server branch runs commands on it directly.
        CheckDatabaseConnection()

        strTableName = "TDS_DeductionDetails_" & Me.lblFY.Text.Replace("-", "_")
        ' The flag blnIsMySql picks the SQL dialect. SQL Server has no plain IF NOT EXISTS for
        ' CREATE TABLE here, so the code looks the name up in sys.Tables first. The MySQL branch
        ' relies on IF NOT EXISTS instead.
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name = @name"
            Dim cmd As New SqlClient.SqlCommand(strSql, cnTPTDS)
            cmd.Parameters.AddWithValue("@name", strTableName)
            Dim dr As SqlClient.SqlDataReader
            dr = cmd.ExecuteReader
            ' The reader is closed before the next command runs because, unless multiple active
            ' result sets are enabled, a SqlConnection allows only one open reader.
            If dr.HasRows = True Then
                dr.Close()
                cmd = Nothing
                Exit Sub
            Else
                dr.Close()
                cmd = Nothing
            End If

            ' Both dialects create the same columns: an auto-numbered ID primary key plus
            ' assessee, salary row, section, return type, description, section code and three
            ' amounts.
            strSql = "CREATE TABLE [dbo].[" & strTableName & "](" &
                        "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                        "[AssesseeNo] [bigint] NULL," &
                        "[SalDetailSrNo] [bigint] NULL," &
                        "[UnderSection] [nvarchar](50) NULL," &
                        "[ReturnType] [nvarchar](50) NULL," &
                        "[DeductionFor] [nvarchar](250) NULL," &
                        "[SectionID] [nvarchar](50) NULL," &
                        "[GrossAmount] [float] NULL," &
                        "[QualifyingAmount] [float] NULL," &
                        "[DeductibleAmount] [float] NULL," &
                        "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED " &
                        "([ID] Asc)" &
                        "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
                        ") ON [PRIMARY]"
            cmd = New SqlClient.SqlCommand(strSql, cnTPTDS)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        Else
            ' Running this statement again when the table already exists does nothing.
            strSql = "CREATE TABLE  IF NOT EXISTS " & strTableName & "(ID bigint NOT NULL AUTO_INCREMENT," &
                        "AssesseeNo bigint NULL," &
                        "SalDetailSrNo bigint NULL," &
                        "UnderSection nvarchar(50) NULL," &
                        "ReturnType nvarchar(50) NULL," &
                        "DeductionFor nvarchar(250) NULL," &
                        "SectionID nvarchar(50) NULL," &
                        "GrossAmount Double NULL," &
                        "QualifyingAmount Double NULL," &
                        "DeductibleAmount Double NULL " &
                        ",PRIMARY KEY (`ID`));"
            Connect.RunSql(strSql)
        End If

L0:
        Exit Sub
' The error is only shown, not raised, so LoadDeduction and SaveDeduction continue after a failed
' table check.
L1:
        MsgBox("Error at frmDeductionDetails : CheckDeductionTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Fills one grid from the year table for the current assessee, return type and salary row. It
    ''' must run after lblFY, lblAssesseeNo, lblReturnType, lnSalaryRow and strSalarySection are
    ''' set, since every filter comes from them.
    ''' </summary>
    Public Sub LoadDeduction()
        Dim strSection As String
        Dim lngSalaryRow As Long
        Dim dblDeductibleAmountIncome As Double
        Dim dblDeductibleAmountChapIVA As Double
        Dim strSql As String
        Dim strTableName As String
        Dim dtInvestment As DataTable
        Dim dtDeduction As DataTable

        On Error GoTo L1
        strSection = strSalarySection
        lngSalaryRow = lnSalaryRow
        ' Built the same way as in CheckDeductionTable, so both refer to the same table.
        strTableName = "TDS_DeductionDetails_" & lblFY.Text.Replace("-", "_")
        CheckDeductionTable()

        dblDeductibleAmountIncome = 0
        dblDeductibleAmountChapIVA = 0
        ' Both grids are emptied, so the grid that is not loaded for this section shows no rows.
        sprInvestment_Sheet1.RowCount = 0
        sprDeduction_Sheet1.RowCount = 0

        ' The comparison ignores case, so "others" and "Others" also select the deduction grid.
        If UCase(strSection) = "OTHERS" Then
            ' CLng(Val(...)) turns the assessee label into a whole number, giving 0 for
            ' non-numeric text. Single quotes in the return type are doubled so they stay inside
            ' the string literal. The column order here fixes the grid column indexes that the
            ' totals and SaveDeduction rely on.
            strSql = "Select ID,DeductionFor,SectionID,GrossAmount,QualifyingAmount,DeductibleAmount " &
                  "From " & strTableName & " Where AssesseeNo=" & CLng(Val(lblAssesseeNo.Text)).ToString & " And ReturnType='" & lblReturnType.Text.Replace("'", "''") & "'" &
                       " And Upper(UnderSection) = 'OTHERS' " &
                       " And SalDetailSrNo=" & lngSalaryRow.ToString

            dtDeduction = Connect.GetTable(strSql)
            sprDeduction_Sheet1.RowCount = 0
            sprDeduction_Sheet1.DataSource = dtDeduction
            ' Gives the user at least five rows to type into. For example, two stored records
            ' leave three blank rows below them.
            If dtDeduction.Rows.Count < 5 Then
                sprDeduction_Sheet1.RowCount = 5
            End If
            CalculateTotalDeduction()
        Else
            '''Investment
            strSql = "Select ID,DeductionFor,SectionID,DeductibleAmount " &
                  "From " & strTableName & " Where AssesseeNo=" & CLng(Val(lblAssesseeNo.Text)).ToString & " And ReturnType='" & lblReturnType.Text.Replace("'", "''") & "'" &
                       " And Upper(UnderSection) = '80CCE' " &
                       " And SalDetailSrNo=" & lngSalaryRow.ToString

            ' Same filter as the deduction branch, but for UnderSection 80CCE, and only the four
            ' columns that the investment grid uses.
            dtInvestment = Connect.GetTable(strSql)
            sprInvestment_Sheet1.RowCount = 0
            sprInvestment_Sheet1.DataSource = dtInvestment
            If dtInvestment.Rows.Count < 5 Then
                sprInvestment_Sheet1.RowCount = 5
            End If
            CalculateTotalInvestMent()
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmDeductionDetails : LoadDeduction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Writes the active grid back to the year table and closes the form on success. New rows are
    ''' recognised by a zero ID, and existing rows are updated in place.
    ''' </summary>
    Private Sub SaveDeduction()
        Dim strSection As String
        Dim lngSalaryRow As Long
        Dim strSql As String
        Dim strTableName As String
        Dim dblDeductibleAmountIncome As Double
        Dim dblDeductibleAmountChapIVA As Double

        Dim dtInvestment As DataTable
        Dim drInvestment As DataRow
        Dim dtDeduction As DataTable
        Dim drDeduction As DataRow

        Dim lngID As Long
        Dim r As Integer
        On Error GoTo L1
        strSection = strSalarySection
        lngSalaryRow = lnSalaryRow
        strTableName = "TDS_DeductionDetails_" & lblFY.Text.Replace("-", "_")
        ' Ensures the table exists before reading from it. Column 0 of each grid holds the ID that
        ' was bound by LoadDeduction.
        CheckDeductionTable()

        dblDeductibleAmountIncome = 0
        dblDeductibleAmountChapIVA = 0


        If UCase(strSection) = "OTHERS" Then
            ' Re-reads the same row set that LoadDeduction showed, so existing rows can be found
            ' by ID. The same query text is then handed to UpdateDataSet together with the edited
            ' table.
            strSql = "Select * From " & strTableName & " Where AssesseeNo=" & CLng(Val(lblAssesseeNo.Text)).ToString & " And ReturnType='" & lblReturnType.Text.Replace("'", "''") & "'" &
                        " And Upper(UnderSection) = 'OTHERS'" &
                        " And SalDetailSrNo=" & lngSalaryRow.ToString
            dtDeduction = Connect.GetTable(strSql)

            For r = 0 To sprDeduction_Sheet1.NonEmptyRowCount - 1
                ' Val gives 0 for a blank ID cell, which marks the row as new. For an ID such as
                ' 17, Select("ID=17")(0) returns the matching DataRow. If no row matches, indexing
                ' the empty result raises an error, which goes to L1 before anything is written.
                lngID = Val(sprDeduction_Sheet1.Cells(r, 0).Value)
                If lngID = 0 Then
                    drDeduction = dtDeduction.NewRow
                Else
                    drDeduction = dtDeduction.Select("ID=" & lngID.ToString)(0)
                End If

                ' Every field is rewritten for every row up to the last non-empty one, even if it
                ' was unchanged, so blank rows in between are also stored.
                drDeduction.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                drDeduction.Item("SalDetailSrNo") = lngSalaryRow
                drDeduction.Item("UnderSection") = strSection
                drDeduction.Item("ReturnType") = lblReturnType.Text
                drDeduction.Item("DeductionFor") = sprDeduction_Sheet1.Cells(r, 1).Text
                drDeduction.Item("SectionID") = sprDeduction_Sheet1.Cells(r, 2).Text
                drDeduction.Item("GrossAmount") = Val(sprDeduction_Sheet1.Cells(r, 3).Value)
                drDeduction.Item("QualifyingAmount") = Val(sprDeduction_Sheet1.Cells(r, 4).Value)

                drDeduction.Item("DeductibleAmount") = Val(sprDeduction_Sheet1.Cells(r, 5).Value)
                ' Only new rows are added. Existing rows are already in the table and were edited
                ' in place.
                If lngID = 0 Then dtDeduction.Rows.Add(drDeduction)
            Next
            ' The table, holding its added and modified rows, is passed with the same query to
            ' Connect.UpdateDataSet to be written back.
            Connect.UpdateDataSet(strSql, dtDeduction)
        Else

            strSql = "Select * From " & strTableName & " Where AssesseeNo=" & CLng(Val(lblAssesseeNo.Text)).ToString & " And ReturnType='" & lblReturnType.Text.Replace("'", "''") & "'" &
                       " And Upper(UnderSection) = '80CCE' " &
                       " And SalDetailSrNo=" & lngSalaryRow.ToString
            dtInvestment = Connect.GetTable(strSql)

            For r = 0 To sprInvestment_Sheet1.NonEmptyRowCount - 1
                lngID = Val(sprInvestment_Sheet1.Cells(r, 0).Value)
                If lngID = 0 Then
                    drInvestment = dtInvestment.NewRow
                Else
                    drInvestment = dtInvestment.Select("ID=" & lngID.ToString)(0)
                End If

                drInvestment.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                drInvestment.Item("SalDetailSrNo") = lngSalaryRow
                drInvestment.Item("UnderSection") = strSection
                drInvestment.Item("ReturnType") = lblReturnType.Text
                drInvestment.Item("DeductionFor") = sprInvestment_Sheet1.Cells(r, 1).Text
                drInvestment.Item("SectionID") = sprInvestment_Sheet1.Cells(r, 2).Text
                ' Investment rows carry no gross or qualifying amount, so both are stored as 0.
                ' Column 3 of the investment grid holds the deductible amount.
                drInvestment.Item("GrossAmount") = 0
                drInvestment.Item("QualifyingAmount") = 0
                drInvestment.Item("DeductibleAmount") = Val(sprInvestment_Sheet1.Cells(r, 3).Value)
                If lngID = 0 Then dtInvestment.Rows.Add(drInvestment)
            Next
            Connect.UpdateDataSet(strSql, dtInvestment)
        End If

        ' Reached only when no error occurred, so a failed save leaves the form open with the
        ' user's entries.
        Me.Close()
L0:
        Exit Sub
L1:
        ' Unlike load, save errors go through ClsError for logging and reporting instead of a
        ' message box.
        ClsError.LogError("Error at frmDeductionDetails : SaveDeduction ")
        ClsError.ReportErrors()
        Resume L0
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hovering swaps in btnImage's Image, and leaving restores its BackgroundImage, which gives
    ''' the button a highlight effect.
    ''' </summary>
    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        Me.btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        Me.btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        Me.btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        Me.btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Derives the section code from the end of the chosen investment text, with 80C as the
    ''' fallback. For example, text ending in 80CCD(2) fails the 80CCC and 80CCD checks because it
    ''' ends in ")", so it matches the fourth test and writes 80CCD(2).
    ''' </summary>
    Private Sub sprInvestment_ComboCloseUp(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprInvestment.ComboCloseUp
        Select Case e.Column
            Case 1
                If sprInvestment_Sheet1.Cells(e.Row, 1).Text.EndsWith("80CCC") Then
                    sprInvestment_Sheet1.Cells(e.Row, 2).Text = "80CCC"
                ElseIf sprInvestment_Sheet1.Cells(e.Row, 1).Text.EndsWith("80CCD") Then
                    sprInvestment_Sheet1.Cells(e.Row, 2).Text = "80CCD"
                ElseIf sprInvestment_Sheet1.Cells(e.Row, 1).Text.EndsWith("80CCD(1)") Then
                    sprInvestment_Sheet1.Cells(e.Row, 2).Text = "80CCD(1)"
                ElseIf sprInvestment_Sheet1.Cells(e.Row, 1).Text.EndsWith("80CCD(2)") Then
                    sprInvestment_Sheet1.Cells(e.Row, 2).Text = "80CCD(2)"
                Else
                    sprInvestment_Sheet1.Cells(e.Row, 2).Text = "80C"
                End If

                ' Only "Other (Specify)" makes cboInvestment editable, so the user can type a
                ' custom description. Every other choice turns editing off again.
                If sprInvestment_Sheet1.Cells(e.Row, 1).Text = "Other (Specify)" Then
                    cboInvestment.Editable = True
                    sprInvestment_Sheet1.Cells(e.Row, 1).CellType = cboInvestment
                Else
                    cboInvestment.Editable = False
                    sprInvestment_Sheet1.Cells(e.Row, 1).CellType = cboInvestment
                End If
        End Select
    End Sub

    Private Sub sprDeduction_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprDeduction.CellClick

    End Sub

    Private Sub sprInvestment_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprInvestment.CellClick

    End Sub

    ''' <summary>
    ''' The section decides which grid's active row is deleted. A row with an ID above 0 is deleted
    ''' from the table at once, before it is removed from the grid. A row that was never saved has
    ''' ID 0 and is only removed from the grid.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteRowToolStripMenuItem.Click
        On Error GoTo L1
        Dim strTableName As String
        Dim lngID As Long
        Dim strSQL As String

        strTableName = "TDS_DeductionDetails_" & lblFY.Text.Replace("-", "_")
        If UCase(strSalarySection) = "OTHERS" Then
            lngID = Val(sprDeduction_Sheet1.Cells(sprDeduction_Sheet1.ActiveRowIndex, 0).Value)
            If lngID > 0 Then
                CheckDatabaseConnection()
                ' ID is the table's auto-numbered key, so it alone identifies the row.
                strSQL = "Delete from " & strTableName & " Where ID =" & lngID.ToString
                Connect.RunSql(strSQL)
                sprDeduction_Sheet1.RemoveRows(sprDeduction_Sheet1.ActiveRowIndex, 1)
            Else
                sprDeduction_Sheet1.RemoveRows(sprDeduction_Sheet1.ActiveRowIndex, 1)
            End If
        Else
            lngID = Val(sprInvestment_Sheet1.Cells(sprInvestment_Sheet1.ActiveRowIndex, 0).Value)
            If lngID > 0 Then
                CheckDatabaseConnection()
                strSQL = "Delete from " & strTableName & " Where ID =" & lngID.ToString
                Connect.RunSql(strSQL)
                sprInvestment_Sheet1.RemoveRows(sprInvestment_Sheet1.ActiveRowIndex, 1)
            Else
                sprInvestment_Sheet1.RemoveRows(sprInvestment_Sheet1.ActiveRowIndex, 1)
            End If
        End If
L0:
        Exit Sub
L1:
        ClsError.LogError("frmDeductionDetails - DeleteRowToolStripMenuItem_Click :")
        ClsError.ReportErrors()
        Resume L0
    End Sub

    Private Sub sprInvestment_KeyPress(sender As Object, e As KeyPressEventArgs) Handles sprInvestment.KeyPress

    End Sub

    ''' <summary>
    ''' Uses the same suffix rules as sprInvestment_ComboCloseUp, so column 2 follows the
    ''' highlighted item while the list is still open. Editability is left for the close-up handler
    ''' to set.
    ''' </summary>
    Private Sub sprInvestment_ComboSelChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprInvestment.ComboSelChange
        If e.Column = 1 Then
            If sprInvestment_Sheet1.Cells(e.Row, 1).Text.EndsWith("80CCC") Then
                sprInvestment_Sheet1.Cells(e.Row, 2).Text = "80CCC"
            ElseIf sprInvestment_Sheet1.Cells(e.Row, 1).Text.EndsWith("80CCD") Then
                sprInvestment_Sheet1.Cells(e.Row, 2).Text = "80CCD"
            ElseIf sprInvestment_Sheet1.Cells(e.Row, 1).Text.EndsWith("80CCD(1)") Then
                sprInvestment_Sheet1.Cells(e.Row, 2).Text = "80CCD(1)"
            ElseIf sprInvestment_Sheet1.Cells(e.Row, 1).Text.EndsWith("80CCD(2)") Then
                sprInvestment_Sheet1.Cells(e.Row, 2).Text = "80CCD(2)"
            Else
                sprInvestment_Sheet1.Cells(e.Row, 2).Text = "80C"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same description-to-code mapping as sprDeduction_ComboCloseUp, but without a Case
    ''' Else and without touching cboDeduction, so unmatched text leaves column 2 unchanged.
    ''' </summary>
    Private Sub sprDeduction_ComboSelChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDeduction.ComboSelChange
        Dim StrdeductionFor As String
        Select Case e.Column
            Case 1
                StrdeductionFor = sprDeduction_Sheet1.Cells(e.Row, 1).Text
                Select Case StrdeductionFor
                    Case "Mediclaim Insurance Premium"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80D"
                    Case "Maintenance & Treatment of Handicapped Dependent"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80DD"
                    Case "Medical Treatment of Specified Disease"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80DDB"
                    Case "Repayment of Loan for Higher Education"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80E"
                    Case "Donations for Scientific Research or Rural Development"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80GGA"
                    Case "Rent Paid for Residential Accomodtion"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80GG"
                    Case "Interest on Investments & Deposites"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80L"
                    Case "Permanent Physical Disability"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80U"
                    Case "Profits from industrial undertakings engaged in Infrastructure development, etc"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80IA"
                    Case "Profits from industrial undertakings other than Infrastructure development"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80IB"
                    Case "Royalty income of aurthors of books other than text books"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80QQB"
                    Case "Royalty on patents"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80RRB"
                    Case "Donations to Certain Funds, Charitable Institutions"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80G"
                    Case "Donation to Political Party or an Electoral Trust"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80GGC"
                    Case "Interest on deposits in saving account."
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80TTA"
                    Case "Other Deduction under Chapter VIA"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "OTHERS"
                    Case "Deductions on Home Loan Interest for First Time Home Owners"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80EE"
                    Case "Additional contribution to NPS u/s 80CCD(1B)"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80CCD(1B)"
                    Case "Exemption of interest from banks, post office (senior citizens)"
                        sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80TTB"
                End Select
        End Select
    End Sub
End Class
