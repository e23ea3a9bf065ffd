' Fills the mutual fund units and accounts grids of the form from their database tables, and sets
' the form up when it loads. Both loaders pick rows by the saved form ID in lblID when one is set,
' and otherwise by assessee number and PAN. They clear the grid, then copy each row into cells,
' growing the grid as needed and keeping the record ID in the last column. The Load handler
' derives the assessment year, makes sure every schedule table exists, binds F2 to editing, sizes
' and skins the controls, and loads margins and master data. Any error shows a message box and the
' routine exits.
Imports FarPoint.Win.Spread

Partial Public Class FrmForm15GOld
    Inherits System.Windows.Forms.Form

    Private Sub LoadForm15GUnits()
        On Error GoTo ErrHand

        CheckDatabaseConnection()
        checkForm15GUnitsTable()
        Dim strSQL As String = ""
        Dim dtTdsRecord As New DataTable
        ' Val("") is 0, so the blank ID set in Load, as well as "-1", means no saved form, and
        ' rows are found by assessee number and PAN instead. Quotes in the PAN are doubled to keep
        ' the SQL literal intact.
        If Val(lblID.Text) = 0 Or lblID.Text = "-1" Then
            strSQL = "Select * From TDS_Form15GUnits where AssesseeNo= " & lblAssesseeNo.Text & " And PAN ='" & txtPAN.Text.Replace("'", "''") & "' Order By ID"
        Else
            ' The ID is joined into the SQL unquoted, so it must be numeric text.
            strSQL = "Select * From TDS_Form15GUnits where ParentID= " & lblID.Text & " Order By ID"
        End If
        ' With True, only the cell data is cleared and the row count stays the same, so rows left
        ' over from an earlier load remain but are empty.
        sprUnits_Sheet1.ClearRange(0, 0, sprUnits_Sheet1.RowCount, sprUnits_Sheet1.ColumnCount, True)
        dtTdsRecord = Connect.GetTable(strSQL)
        If dtTdsRecord.Rows.Count > 0 Then
            Dim i As Integer
            Dim drwReader As DataRow
            For i = 0 To dtTdsRecord.Rows.Count - 1
                drwReader = dtTdsRecord.Rows(i)
                ' The grid grows one row at a time when the table has more rows than the grid. For
                ' example, 12 records on a 10-row sheet add rows at i = 10 and i = 11.
                If i >= sprUnits_Sheet1.RowCount Then sprUnits_Sheet1.RowCount += 1
                sprUnits_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(drwReader("NameAddrOfMutualFund")), "", drwReader("NameAddrOfMutualFund"))
                sprUnits_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(drwReader("UnitsNo")), "", drwReader("UnitsNo"))
                sprUnits_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(drwReader("UnitsClass")), "", drwReader("UnitsClass"))
                sprUnits_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(drwReader("UnitsDistinctiveNo")), "", drwReader("UnitsDistinctiveNo"))
                ' Val turns a null income into 0, so this column shows "0" where the other columns
                ' show blank.
                sprUnits_Sheet1.Cells(i, 4).Text = Val(IIf(IsDBNull(drwReader("UnitsIncome")), "", drwReader("UnitsIncome")))
                ' The last column holds the record ID of the row it was loaded from.
                sprUnits_Sheet1.Cells(i, 5).Text = IIf(IsDBNull(drwReader("ID")), "", drwReader("ID"))

            Next i
        Else
            ' The total is cleared only when nothing is found. When rows are found, this method
            ' leaves the total unchanged.
            txtUnitsIncomeTotal.Text = ""
        End If
ExitHere:
        Exit Sub
ErrHand:
        MsgBox("Error at frmForm15G : LoadForm15GUnits " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub

    ''' <summary>
    ''' Uses the same selection, clearing and row-growing steps as the units loader, for the four
    ''' account columns, with the ID in column 3.
    ''' </summary>
    Private Sub LoadForm15GAccounts()
        On Error GoTo ErrHand

        CheckDatabaseConnection()
        checkForm15GAccountsTable()
        Dim strSQL As String
        Dim dtTdsRecord As New DataTable
        If Val(lblID.Text) = 0 Or lblID.Text = "-1" Then
            strSQL = "Select * From TDS_Form15GAccounts where AssesseeNo= " & lblAssesseeNo.Text & " And PAN ='" & txtPAN.Text.Replace("'", "''") & "' Order By ID"
        Else
            strSQL = "Select * From TDS_Form15GAccounts where ParentID= " & lblID.Text & " Order By ID"
        End If
        SprAccount_Sheet1.ClearRange(0, 0, SprAccount_Sheet1.RowCount, SprAccount_Sheet1.ColumnCount, True)
        dtTdsRecord = Connect.GetTable(strSQL)
        If dtTdsRecord.Rows.Count > 0 Then
            Dim i As Integer
            Dim drwReader As DataRow
            For i = 0 To dtTdsRecord.Rows.Count - 1
                drwReader = dtTdsRecord.Rows(i)
                If i >= SprAccount_Sheet1.RowCount Then SprAccount_Sheet1.RowCount += 1

                SprAccount_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(drwReader("Particulars")), "", drwReader("Particulars"))
                SprAccount_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(drwReader("AccountDate")), "", drwReader("AccountDate"))
                ' The amount is copied as stored, without Val, so a null amount shows blank.
                SprAccount_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(drwReader("AccountAmt")), "", drwReader("AccountAmt"))
                SprAccount_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(drwReader("ID")), "", drwReader("ID"))

            Next i
        Else
            txtAccountsAmtTotal.Text = ""
        End If
ExitHere:
        Exit Sub
ErrHand:
        MsgBox("Error at frmForm15G : LoadForm15GAccounts " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub

    Private Sub FrmForm15G_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Left As Short
        Dim Top As Short
        On Error GoTo ErrHand
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' Characters 5 to 8 of the FY text give the year. For example, "2019-2020" gives "2020"
        ' and an AY of "2020-2021". Text shorter than nine characters throws, and the error goes
        ' to ErrHand.
        lblAY.Text = lblFY.Text.Substring(5, 4) & "-" & (Val(lblFY.Text.Substring(5, 4)) + 1).ToString
        lblAssesseeNo.Text = lnAssesseeNo.ToString
        ' A blank ID makes the loaders select rows by assessee number and PAN.
        lblID.Text = ""
        Me.MdiParent = MDIParent1
        checkForm15GAccountsTable()
        checkForm15GSecuritiesTable()
        checkForm15GSharesTable()
        checkForm15GSumsTable()
        checkForm15GTable()
        checkForm15GUnitsTable()

        ' F2 is mapped to start editing in the accounts, securities, shares and sums grids while
        ' each has focus.
        Dim objIm As New InputMap
        objIm = Me.SprAccount.GetInputMap(InputMapMode.WhenFocused)
        objIm.Put(New Keystroke(System.Windows.Forms.Keys.F2, Keys.None), SpreadActions.StartEditing)
        objIm = Me.sprSecurities.GetInputMap(InputMapMode.WhenFocused)
        objIm.Put(New Keystroke(System.Windows.Forms.Keys.F2, Keys.None), SpreadActions.StartEditing)
        objIm = Me.sprShares.GetInputMap(InputMapMode.WhenFocused)
        objIm.Put(New Keystroke(System.Windows.Forms.Keys.F2, Keys.None), SpreadActions.StartEditing)
        objIm = Me.sprSums.GetInputMap(InputMapMode.WhenFocused)
        objIm.Put(New Keystroke(System.Windows.Forms.Keys.F2, Keys.None), SpreadActions.StartEditing)

        ' The tab control follows the MDI parent's width, and each schedule frame sits 50 pixels
        ' narrower than the tab control.
        tab15G.Width = MDIParent1.Width - 30
        frScheduleI.Width = tab15G.Width - 50
        frScheduleII.Width = tab15G.Width - 50
        frScheduleIII.Width = tab15G.Width - 50
        frScheduleIV.Width = tab15G.Width - 50
        frScheduleV.Width = tab15G.Width - 50

        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        tab15G.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab15G.BackgroundImageLayout = ImageLayout.Stretch


        ' The year end is 31 March of the second year in the FY text.
        txtEndingYear.Text = "31/03/" & lblFY.Text.Substring(5, 4)
        txtAssessementyearD.Text = lblAY.Text

        txtPreviousyear.Text = "31/03/" & lblFY.Text.Substring(5, 4)
        txtAssessementYear2.Text = lblAY.Text

        txtplace.Text = frmAssesseeIndex.txtCity.Text
        txtDate.Text = System.DateTime.Today.ToString("dd/MM/yyyy")

        ' Calls the handler directly so the option's dependent fields are set up before the user
        ' acts.
        optAssesseeIndex_CheckedChanged(sender, e)

        FillCombo()
        cboSchedule.SelectedIndex = 0

        ' Left and Top are passed to GetMargin, then shown in the margin boxes.
        GetMargin("Form15G", Left, Top)
        txtLeft.Text = Left
        txtTop.Text = Top

        ' Reset after the margin boxes are filled. It is reset again at ExitHere, so it ends False
        ' whether or not an error occurred.
        blnMarginChange = False
        FillFromMaster()

        ' Adds the assessee name to the title.
        Me.Text = Me.Text & "- " & strAssesseeName
ExitHere:
        blnMarginChange = False

        Exit Sub
ErrHand:
        MsgBox("Error at frmForm15G : Form_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub

End Class
