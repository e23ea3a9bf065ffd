' Fills the Form 15H screen when it opens and whenever a saved declaration is picked. The Load
' handler sets the year labels, creates any missing tables, maps F2 to cell editing on five grids,
' sizes and skins the controls, seeds default dates and place, then fills the combos and print
' margins. Picking a saved entry resets the form, puts its ID in lblID, and runs LoadForm15H and
' then the five grid loaders. Each loader reads lblID and txt15HPAN to choose its rows. Every
' method traps its own errors, shows a message box and returns, so later calls still run.
Partial Public Class frmForm15HOld
    Inherits System.Windows.Forms.Form

    Private Sub LoadForm15HShares()
        On Error GoTo err_Renamed
        CheckDatabaseConnection()
        checkForm15HSharesTable()
        Dim strSQL As String
        Dim tblMaster As DataTable = New DataTable
        ' The whole sheet is cleared first, so rows left by an earlier declaration never remain
        ' below the new rows.
        spr15HShares_Sheet1.ClearRange(0, 0, spr15HShares_Sheet1.RowCount, spr15HShares_Sheet1.ColumnCount, True)
        ' Val gives 0 for blank or non-numeric text, so an unsaved declaration (lblID "" after
        ' load, or "-1") is looked up by PAN. Any other value is used as the ParentID. For
        ' example, "" selects by PAN and "17" selects ParentID 17.
        If Val(lblID.Text) = 0 Or lblID.Text = "-1" Then
            ' Backslashes and apostrophes in the PAN are doubled before the PAN is placed inside
            ' the quoted SQL literal.
            strSQL = "Select * From TDS_Form15HShares where PAN= '" & txt15HPAN.Text.Replace("\", "\\").Replace("'", "''") & "' " & _
             "Order By ID"
        Else
            strSQL = "Select * From TDS_Form15HShares where ParentID= " & Val(lblID.Text) & " " & _
            "Order By ID"
        End If
        tblMaster = Connect.GetTable(strSQL)
        If tblMaster.Rows.Count > 0 Then
            Dim dRow As DataRow
            For i As Integer = 0 To tblMaster.Rows.Count - 1
                dRow = tblMaster.Rows(i)
                ' The sheet grows one row at a time only when the query returns more rows than the
                ' sheet already has.
                If i >= spr15HShares_Sheet1.RowCount Then
                    spr15HShares_Sheet1.RowCount += 1
                End If
                ' IIf evaluates both branches, which is harmless here because reading a DBNull
                ' field does not raise. NULL shows as a blank cell.
                spr15HShares_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dRow!NoOfShares), "", dRow!NoOfShares)
                spr15HShares_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(dRow!ClassOfShare), "", dRow!ClassOfShare)
                spr15HShares_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(dRow!FaceValue), "", dRow!FaceValue)
                spr15HShares_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(dRow!DistinctiveNoShares), "", dRow!DistinctiveNoShares)
                spr15HShares_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(dRow!DateAcquired), "", dRow!DateAcquired)
                ' The last column holds the stored row ID, so the grid keeps track of which
                ' database row each line came from.
                spr15HShares_Sheet1.Cells(i, 5).Text = IIf(IsDBNull(dRow!ID), "", dRow!ID)
            Next i
        Else
            ' The total box is cleared only when no rows are found. When rows exist, this sub
            ' leaves the total as it was.
            txt15HFaceValueTotal.Text = ""
        End If
exit_err:
        Exit Sub
err_Renamed:
        ' The message names the sub. Resume exit_err clears the error, so a failed query leaves
        ' the grid empty or partly filled and the caller is not told.
        MsgBox("Error at frmForm15H : LoadForm15HShares " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exit_err
    End Sub
    Private Sub LoadForm15HSecurities()
        On Error GoTo err_Renamed
        CheckDatabaseConnection()
        checkForm15HSecuritiesTable()
        Dim strSQL As String
        Dim tblMaster As DataTable = New DataTable
        spr15HSecurities_Sheet1.ClearRange(0, 0, spr15HSecurities_Sheet1.RowCount, spr15HSecurities_Sheet1.ColumnCount, True)
        ' This uses the same rule as the shares: lblID blank, non-numeric or "-1" selects by PAN,
        ' and anything else selects by ParentID.
        If Val(lblID.Text) = 0 Or lblID.Text = "-1" Then
            strSQL = "Select * From TDS_Form15HSecurities where PAN= '" & txt15HPAN.Text.Replace("\", "\\").Replace("'", "''") & "' " & _
             "Order By ID"
        Else
            strSQL = "Select * From TDS_Form15HSecurities where ParentID= " & Val(lblID.Text) & " " & _
            "Order By ID"
        End If
        tblMaster = Connect.GetTable(strSQL)
        If tblMaster.Rows.Count > 0 Then
            Dim dRow As DataRow
            For i As Integer = 0 To tblMaster.Rows.Count - 1
                dRow = tblMaster.Rows(i)
                If i >= spr15HSecurities_Sheet1.RowCount Then
                    spr15HSecurities_Sheet1.RowCount += 1
                End If
                spr15HSecurities_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dRow!SecuritiesDesc), "", dRow!SecuritiesDesc)
                spr15HSecurities_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(dRow!SecuritiesNo), "", dRow!SecuritiesNo)
                spr15HSecurities_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(dRow!SecuritiesDate), "", dRow!SecuritiesDate)
                spr15HSecurities_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(dRow!SecuritiesAmt), "", dRow!SecuritiesAmt)
                spr15HSecurities_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(dRow!DeclarantDate), "", dRow!DeclarantDate)
                spr15HSecurities_Sheet1.Cells(i, 5).Text = IIf(IsDBNull(dRow!ID), "", dRow!ID)
            Next i
        Else
            ' As with shares, the total is blanked only when the declaration has no securities
            ' rows.
            txt15HSecuritiesAmtTotal.Text = ""
        End If
exit_err:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm15H : LoadForm15HSecurities " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exit_err
    End Sub 'LoadForm15HSecurities
    Private Sub LoadForm15HSums()
        On Error GoTo err_Renamed
        CheckDatabaseConnection()
        checkForm15HSumsTable()
        Dim strSQL As String
        Dim tblMaster As DataTable = New DataTable
        spr15HSums_Sheet1.ClearRange(0, 0, spr15HSums_Sheet1.RowCount, spr15HSums_Sheet1.ColumnCount, True)
        ' Sums rows are chosen by PAN or by ParentID under the same lblID rule.
        If Val(lblID.Text) = 0 Or lblID.Text = "-1" Then
            strSQL = "Select * From TDS_Form15HSums where PAN= '" & txt15HPAN.Text.Replace("\", "\\").Replace("'", "''") & "' " & _
             "Order By ID"
        Else
            strSQL = "Select * From TDS_Form15HSums where ParentID= " & Val(lblID.Text) & " " & _
            "Order By ID"
        End If
        tblMaster = Connect.GetTable(strSQL)
        If tblMaster.Rows.Count > 0 Then
            Dim dRow As DataRow
            For i As Integer = 0 To tblMaster.Rows.Count - 1
                dRow = tblMaster.Rows(i)
                If i >= spr15HSums_Sheet1.RowCount Then
                    spr15HSums_Sheet1.RowCount += 1
                End If
                ' Columns 0 to 4 follow the order of the table's detail columns, and column 5
                ' carries the ID.
                spr15HSums_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dRow!SumsNameAddr), "", dRow!SumsNameAddr)
                spr15HSums_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(dRow!SumsAmt), "", dRow!SumsAmt)
                spr15HSums_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(dRow!SumsDate), "", dRow!SumsDate)
                spr15HSums_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(dRow!SumsPeriod), "", dRow!SumsPeriod)
                spr15HSums_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(dRow!RateOfInterest), "", dRow!RateOfInterest)
                spr15HSums_Sheet1.Cells(i, 5).Text = IIf(IsDBNull(dRow!ID), "", dRow!ID)
            Next i
        Else
            txt15HSumsAmtTotal.Text = ""
        End If
exit_err:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm15H : LoadForm15HSums " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exit_err
    End Sub 'LoadForm15HSums
    Private Sub LoadForm15HUnits()
        On Error GoTo err_Renamed
        CheckDatabaseConnection()
        checkForm15HUnitsTable()
        Dim strSQL As String
        Dim tblMaster As DataTable = New DataTable
        spr15HUnits_Sheet1.ClearRange(0, 0, spr15HUnits_Sheet1.RowCount, spr15HUnits_Sheet1.ColumnCount, True)
        ' Units rows are chosen by PAN or by ParentID under the same lblID rule.
        If Val(lblID.Text) = 0 Or lblID.Text = "-1" Then
            strSQL = "Select * From TDS_Form15HUnits where PAN= '" & txt15HPAN.Text.Replace("\", "\\").Replace("'", "''") & "' " & _
             "Order By ID"
        Else
            strSQL = "Select * From TDS_Form15HUnits where ParentID= " & Val(lblID.Text) & " " & _
            "Order By ID"
        End If
        tblMaster = Connect.GetTable(strSQL)
        If tblMaster.Rows.Count > 0 Then
            Dim dRow As DataRow
            For i As Integer = 0 To tblMaster.Rows.Count - 1
                dRow = tblMaster.Rows(i)
                If i >= spr15HUnits_Sheet1.RowCount Then
                    spr15HUnits_Sheet1.RowCount += 1
                End If
                spr15HUnits_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dRow!NameAddrOfMutualFund), "", dRow!NameAddrOfMutualFund)
                spr15HUnits_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(dRow!UnitsNo), "", dRow!UnitsNo)
                spr15HUnits_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(dRow!UnitsClass), "", dRow!UnitsClass)
                spr15HUnits_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(dRow!UnitsDistinctiveNo), "", dRow!UnitsDistinctiveNo)
                ' Val wraps the result, so a NULL income shows as "0" rather than blank. Text with
                ' non-numeric characters keeps only its leading number.
                spr15HUnits_Sheet1.Cells(i, 4).Text = Val(IIf(IsDBNull(dRow!UnitsIncome), "", dRow!UnitsIncome))
                spr15HUnits_Sheet1.Cells(i, 5).Text = IIf(IsDBNull(dRow!ID), "", dRow!ID)
            Next i
        Else
            txt15HUnitsIncomeTotal.Text = ""
        End If
exit_err:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm15H : LoadForm15HUnits " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exit_err
    End Sub 'LoadForm15HUnits
    Private Sub LoadForm15HAccounts()
        On Error GoTo err_Renamed
        CheckDatabaseConnection()
        checkForm15HAccountsTable()
        Dim strSQL As String
        Dim tblMaster As DataTable = New DataTable
        spr15HAccount_Sheet1.ClearRange(0, 0, spr15HAccount_Sheet1.RowCount, spr15HAccount_Sheet1.ColumnCount, True)
        ' Accounts rows are chosen by PAN or by ParentID under the same lblID rule.
        If Val(lblID.Text) = 0 Or lblID.Text = "-1" Then
            strSQL = "Select * From TDS_Form15HAccounts where PAN= '" & txt15HPAN.Text.Replace("\", "\\").Replace("'", "''") & "' " & _
             "Order By ID"
        Else
            strSQL = "Select * From TDS_Form15HAccounts where ParentID= " & Val(lblID.Text) & " " & _
            "Order By ID"
        End If
        tblMaster = Connect.GetTable(strSQL)
        If tblMaster.Rows.Count > 0 Then
            Dim dRow As DataRow
            For i As Integer = 0 To tblMaster.Rows.Count - 1
                dRow = tblMaster.Rows(i)
                If i >= spr15HAccount_Sheet1.RowCount Then
                    spr15HAccount_Sheet1.RowCount += 1
                End If
                spr15HAccount_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dRow!Particulars), "", dRow!Particulars)
                spr15HAccount_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(dRow!AccountDate), "", dRow!AccountDate)
                spr15HAccount_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(dRow!AccountAmt), "", dRow!AccountAmt)
                ' This sheet has only four columns, so the ID sits in column 3 instead of 5.
                spr15HAccount_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(dRow!ID), "", dRow!ID)
            Next i
        Else
            txt15HAccountsAmtTotal.Text = ""
        End If
exit_err:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm15H : LoadForm15HAccounts " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exit_err
    End Sub 'LoadForm15HAccounts
    Private Sub FrmForm15H_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_Renamed
        Dim form15Hkey As FarPoint.Win.Spread.InputMap
        Dim side As Short
        Dim topMargin As Short
        ' lblFY is copied from the index form's combo at load time. Later changes to that combo do
        ' not reach this form.
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' The assessment year is built from characters 5 to 8 of the FY text plus one. For
        ' example, if those characters are "1234", AY becomes "1234-1235". FY text shorter than
        ' nine characters makes Substring raise, and the rest of the load is skipped through the
        ' handler.
        lblAY.Text = lblFY.Text.Substring(5, 4) & "-" & (Val(lblFY.Text.Substring(5, 4)) + 1).ToString
        lblAssesseeNo.Text = lnAssesseeNo.ToString
        ' A blank lblID makes every loader and save treat the form as an unsaved declaration and
        ' match rows by PAN.
        lblID.Text = ""
        Me.MdiParent = MDIParent1

        ' All six tables are created here before any query runs. Each loader also re-checks its
        ' own table.
        checkForm15HAccountsTable()
        checkForm15HSecuritiesTable()
        checkForm15HSharesTable()
        checkForm15HSumsTable()
        checkForm15HTable()
        checkForm15HUnitsTable()

        form15Hkey = New FarPoint.Win.Spread.InputMap
        ' The WhenFocused map of each grid gets F2 bound to StartEditing, so F2 opens the current
        ' cell for editing.
        form15Hkey = spr15HAccount.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        form15Hkey.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        form15Hkey = spr15HSecurities.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        form15Hkey.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        form15Hkey = spr15HShares.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        form15Hkey.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        form15Hkey = spr15HSums.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        form15Hkey.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        form15Hkey = spr15HUnits.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        form15Hkey.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        ' The tab control is sized from the MDI parent's width, and each schedule frame is set 50
        ' narrower than the tab.
        tab15H.Width = MDIParent1.Width - 30
        frScheduleI.Width = tab15H.Width - 50
        frScheduleII.Width = tab15H.Width - 50
        frScheduleIII.Width = tab15H.Width - 50
        frScheduleIV.Width = tab15H.Width - 50
        frScheduleV.Width = tab15H.Width - 50

        ' The form, panel, buttons and tab all share the background image of the index form's
        ' btnImage.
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

        tab15H.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab15H.BackgroundImageLayout = ImageLayout.Stretch
        ' The previous-year field is set to 31 March of the same four characters used for the AY.
        txt15HPreviousYear.Text = "31/03/" & lblFY.Text.Substring(5, 4)
        txtDateOfDeclaration2.Text = DateTime.Today.ToString("dd/MM/yyyy")
        txt15HAssessementYear.Text = lblAY.Text
        txt15HPlace.Text = frmAssesseeIndex.txtCity.Text
        txt15HDate11.Text = DateTime.Today.ToString("dd/MM/yyyy")
        ' The option handler is called directly so that its dependent controls take their initial
        ' state before the combos are filled.
        optDeductee_CheckedChanged(sender, e)

        FillCombo()
        FillFromMaster()
        cboSchedule.SelectedIndex = 0
        ' side and topMargin start at 0. txtLeft and txtTop show whatever values they hold after
        ' GetMargin.
        GetMargin("Form15H", side, topMargin)
        txtLeft.Text = side
        txtTop.Text = topMargin
        blnMarginChange = False
        Me.Text = Me.Text & "- " & strAssesseeName
exit_err:
        ' This line sits under exit_err, so it runs on both the normal and the error path. The
        ' margin-change flag therefore always ends False after load.
        blnMarginChange = False
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm15H : Form_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exit_err
    End Sub
    Private Sub cbo15HSaved_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo15HSaved.SelectedIndexChanged
        ' Nothing is loaded when the selection is cleared, while blnLoadList is set, or when the
        ' combo text is the type name that a bound list shows before its display text is ready.
        If cbo15HSaved.SelectedIndex = -1 Then Exit Sub
        If blnLoadList Then Exit Sub
        If cbo15HSaved.Text = "System.Data.DataRowView" Then
            Exit Sub
        End If
        If cbo15HSaved.Text = "" Then Exit Sub
        ' The form is cleared first, so the picked declaration shows only its own ticks; the ID
        ' is set after, since ResetForm makes it -1.
        ' The Assessment Year is not saved with the declaration: it stays as it was.
        Dim strAssessmentYear As String = txt15HAssessementYear.Text
        ResetForm()
        txt15HAssessementYear.Text = strAssessmentYear
        ' The first field of the selected list item becomes lblID. A nonzero value switches the
        ' grid loaders from PAN matching to ParentID matching.
        lblID.Text = cbo15HSaved.Items(cbo15HSaved.SelectedIndex)(0).ToString
        ' The header is loaded first. The five detail loaders then fill the grids from the ID that
        ' was just set.
        LoadForm15H()
        LoadForm15HShares()
        LoadForm15HSecurities()
        LoadForm15HSums()
        LoadForm15HUnits()
        LoadForm15HAccounts()
    End Sub
End Class
