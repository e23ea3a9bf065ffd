' Saves and reloads the Form 15G detail grids against MySQL tables, fills the saved-declaration
' list, and copies assessee master data into the form. Each save reads the current declaration's
' detail rows into a DataTable. It matches every grid row to a table row through a hidden ID
' column, writes the cells back, hands the table to UpdateDataSet, and then calls the matching
' loader. Each loader clears its grid, selects rows by ParentID or by assessee number and PAN, and
' writes each row's ID back into the grid. lblID holds the chosen declaration's ID and decides
' which query each save and load runs. Picking an entry in cboSavedList sets lblID and reloads the
' header and five detail grids, while blnListLoad mutes that handler during rebinding.
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Web
Imports Newtonsoft.Json

Partial Public Class FrmForm15GOld
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the sums grid back to TDS_Form15GSums. A grid row with a blank or zero ID becomes a
    ''' new row, and any other ID must be one the query returned. The loop removes no rows from dt,
    ''' so a row the user cleared from the grid stays in the table. Any error jumps to err1 before
    ''' UpdateDataSet, so none of this grid's edits are written.
    ''' </summary>
    Private Sub SaveForm15GSums()
        On Error GoTo err1
        Dim strSQL As String
        Dim dr As DataRow
        Dim rowindex As Integer
        Dim lngSerialNo As Long = 0

        CheckDatabaseConnection()
        checkForm15GSumsTable()

        Dim dt As New DataTable

        ' When no saved declaration is selected (blank or -1), rows are matched by assessee number
        ' instead of ParentID, which covers every row the loaders can show, whatever the PAN now
        ' reads. The loaders also treat "0" this way, but this check does not, so "0" here queries
        ' ParentID = 0.
        If lblID.Text = "" Or lblID.Text = "-1" Then
            strSQL = "Select * From TDS_Form15GSums where " & "AssesseeNo= " & lblAssesseeNo.Text & " Order By ID"
        Else
            strSQL = "Select * From TDS_Form15GSums where ParentID= " & lblID.Text & " Order By ID"
        End If

        dt = GetTable(strSQL)

        ' Covers rows 0 to NonEmptyRowCount - 1, so a blank row inside that range is still
        ' processed, with empty text and zero amounts.
        For rowindex = 0 To sprSums_Sheet1.NonEmptyRowCount - 1

            ' Column 5 holds the ID written by LoadForm15GSums. Val turns a blank cell into 0, so
            ' unsaved rows take the insert path.
            lngSerialNo = Val(sprSums_Sheet1.Cells(rowindex, 5).Value)
            If lngSerialNo = 0 Then
                'adding new one
                dr = dt.NewRow
            Else
                'update.
                dr = dt.Select("ID=" & lngSerialNo.ToString)(0)
            End If

            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
            ' Val gives 0 for a blank lblID and -1 for "-1", so rows saved before a declaration is
            ' chosen carry that ParentID.
            dr("ParentID") = Val(lblID.Text)
            dr("PAN") = txtPAN.Text

            ' Serial numbers are renumbered from grid position on every save: the third grid row
            ' gets "3" even if it was stored as "5" before.
            dr("SrNo") = (rowindex + 1).ToString
            dr("SumsNameAddr") = sprSums_Sheet1.Cells(rowindex, 0).Text
            dr("SumsAmt") = Val(sprSums_Sheet1.Cells(rowindex, 1).Value)
            dr("SumsDate") = sprSums_Sheet1.Cells(rowindex, 2).Text
            dr("SumsPeriod") = sprSums_Sheet1.Cells(rowindex, 3).Text
            dr("RateOfInterest") = sprSums_Sheet1.Cells(rowindex, 4).Text


            ' Existing rows were edited in place inside dt, so only new rows need adding.
            If lngSerialNo = 0 Then
                dt.Rows.Add(dr)

            End If

        Next

        UpdateDataSet(strSQL, dt)

        ' Reloading puts the IDs of newly stored rows into column 5, so a second save updates them
        ' instead of inserting them again.
        LoadForm15GSums()

Exit_Err:
        Exit Sub
' Shows the error and resumes at Exit_Err, so the method returns normally and the caller goes on
' with its next step.
err1:
        MsgBox("Error at frmForm15G : SaveForm15GSums " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err
    End Sub


    ''' <summary>
    ''' Follows the same pattern as SaveForm15GSums for TDS_Form15GUnits, with the row ID in column
    ''' 5 of sprUnits. Only UnitsIncome goes through Val; the other cells are stored as text.
    ''' </summary>
    Private Sub SaveForm15GUnits()
        On Error GoTo err1
        Dim strSQL As String
        Dim dr As DataRow
        Dim rowindex As Integer
        Dim lngSerialNo As Long = 0

        CheckDatabaseConnection()
        checkForm15GUnitsTable()

        Dim dt As New DataTable

        If lblID.Text = "" Or lblID.Text = "-1" Then
            strSQL = "Select * From TDS_Form15GUnits where " & "AssesseeNo= " & lblAssesseeNo.Text & " Order By ID"
        Else
            strSQL = "Select * From TDS_Form15GUnits where ParentID= " & lblID.Text & " Order By ID"
        End If

        dt = GetTable(strSQL)

        For rowindex = 0 To sprUnits_Sheet1.NonEmptyRowCount - 1

            lngSerialNo = Val(sprUnits_Sheet1.Cells(rowindex, 5).Value)
            If lngSerialNo = 0 Then
                'adding new one
                dr = dt.NewRow
            Else
                'update.
                dr = dt.Select("ID=" & lngSerialNo.ToString)(0)
            End If

            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr("ParentID") = Val(lblID.Text)
            dr("PAN") = txtPAN.Text

            dr("SrNo") = (rowindex + 1).ToString
            dr("NameAddrOfMutualFund") = sprUnits_Sheet1.Cells(rowindex, 0).Text
            dr("UnitsNo") = sprUnits_Sheet1.Cells(rowindex, 1).Text
            dr("UnitsClass") = sprUnits_Sheet1.Cells(rowindex, 2).Text
            dr("UnitsDistinctiveNo") = sprUnits_Sheet1.Cells(rowindex, 3).Text
            ' Val keeps a leading number and gives 0 for blank or non-numeric text; "1500abc"
            ' becomes 1500.
            dr("UnitsIncome") = Val(sprUnits_Sheet1.Cells(rowindex, 4).Value)


            If lngSerialNo = 0 Then
                dt.Rows.Add(dr)

            End If

        Next

        UpdateDataSet(strSQL, dt)

        LoadForm15GUnits()

Exit_Err:
        Exit Sub
err1:
        MsgBox("Error at frmForm15G : SaveForm15GUnits " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err
    End Sub
    ''' <summary>
    ''' Differs from the other two saves in that the hidden ID sits in column 3, right after the
    ''' three data columns (particulars, date, amount).
    ''' </summary>
    Private Sub SaveForm15GAccounts()
        On Error GoTo err1
        Dim strSQL As String
        Dim dr As DataRow
        Dim rowindex As Integer
        Dim lngSerialNo As Long = 0

        CheckDatabaseConnection()
        checkForm15GAccountsTable()

        Dim dt As New DataTable

        If lblID.Text = "" Or lblID.Text = "-1" Then
            strSQL = "Select * From TDS_Form15GAccounts where " & "AssesseeNo= " & lblAssesseeNo.Text & " Order By ID"
        Else
            strSQL = "Select * From TDS_Form15GAccounts where ParentID= " & lblID.Text & " Order By ID"
        End If

        dt = GetTable(strSQL)

        For rowindex = 0 To SprAccount_Sheet1.NonEmptyRowCount - 1

            ' Must read the column where LoadForm15GAccounts writes the ID; reading any other
            ' column would make every row an insert.
            lngSerialNo = Val(SprAccount_Sheet1.Cells(rowindex, 3).Value)
            If lngSerialNo = 0 Then
                'adding new one
                dr = dt.NewRow
            Else
                'update.
                dr = dt.Select("ID=" & lngSerialNo.ToString)(0)
            End If

            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr("ParentID") = Val(lblID.Text)
            dr("PAN") = txtPAN.Text

            dr("SrNo") = (rowindex + 1).ToString
            dr("Particulars") = SprAccount_Sheet1.Cells(rowindex, 0).Text
            dr("AccountDate") = SprAccount_Sheet1.Cells(rowindex, 1).Text
            dr("AccountAmt") = Val(SprAccount_Sheet1.Cells(rowindex, 2).Value)


            If lngSerialNo = 0 Then
                dt.Rows.Add(dr)

            End If

        Next

        UpdateDataSet(strSQL, dt)

        LoadForm15GAccounts()

Exit_Err:
        Exit Sub
err1:
        MsgBox("Error at frmForm15G : SaveForm15GAccounts " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err
    End Sub
    ''' <summary>
    ''' Rebinds cboSavedList to the declarations saved for this assessee, each shown as name and
    ''' PAN.
    ''' </summary>
    Private Sub FillCombo()
        On Error GoTo err1
        Dim strSQL As String
        Dim dtCombo As New DataTable

        CheckDatabaseConnection()
        ' Set before binding so that cboSavedList_SelectedIndexChanged ignores the selection
        ' changes raised by setting DataSource and SelectedIndex.
        blnListLoad = True

        checkForm15GTable()

        strSQL = "Select ID,concat(NameOfAssessee ,' - ' , PAN) as Name From TDS_Form15G where AssesseeNo=" & lblAssesseeNo.Text & ""
        strSQL = strSQL & ""
        dtCombo = GetTable(strSQL)
        ' When there are no saved rows, the combo stays bound to whatever it held before.
        If dtCombo.Rows.Count > 0 Then
            cboSavedList.DisplayMember = "Name"
            cboSavedList.ValueMember = "ID"
            cboSavedList.DataSource = dtCombo
            ' Leaves nothing selected, so no declaration loads until the user picks one.
            cboSavedList.SelectedIndex = -1
        End If

Exit_Err:
        ' Cleared under Exit_Err, which both the normal path and the error path reach, so the flag
        ' cannot stay set after a failure.
        blnListLoad = False
        Exit Sub

err1:
        MsgBox("Error at frmForm15G : Fillcombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err
    End Sub
    ''' <summary>
    ''' Copies assessee master details from frmAssesseeIndex into this form's fields. There is no
    ''' error handler, so an exception here reaches the caller.
    ''' </summary>
    Private Sub FillFromMaster()
        ' When the master's status is its first entry, the assessee name is used; otherwise the
        ' name comes from the master's txtPRNAme field.
        If frmAssesseeIndex.cboStatus.SelectedIndex = 0 Then
            txtName.Text = strAssesseeName
        Else
            txtName.Text = frmAssesseeIndex.txtPRNAme.Text
        End If
        txtNameOfAssessee.Text = strAssesseeName
        txtFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtArea.Text = frmAssesseeIndex.txtArea.Text
        txtRoad.Text = frmAssesseeIndex.txtRoad.Text
        txtNameOfBusiness.Text = frmAssesseeIndex.txtOfficeName.Text
        txtWard.Text = frmAssesseeIndex.cboWard.Text
        ' The master's cboFY value fills the last assessment field; the ending year and previous
        ' year fields get 31 March of the year's end. lblAY fills both assessment year fields.
        txtLastAssessement.Text = frmAssesseeIndex.cboFY.Text
        txtresi.Text = frmAssesseeIndex.cboResStatus.Text
        cmbStatus.Text = frmAssesseeIndex.cboStatus.Text
        cmbState.Text = frmAssesseeIndex.cboState.Text
        txtCity.Text = frmAssesseeIndex.txtCity.Text
        txtPIN.Text = frmAssesseeIndex.mskPIN.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtSTD.Text = frmAssesseeIndex.txtSTD1.Text
        txtTelephone.Text = frmAssesseeIndex.txtPhone1.Text
        txtMobile.Text = frmAssesseeIndex.txtMobile1.Text
        txtAssessementyearD.Text = lblAY.Text
        ' Takes four characters starting at index 5, so lblFY needs at least nine characters. For
        ' a label of four digits, a separator and four digits, this picks the last four. A shorter
        ' label throws ArgumentOutOfRangeException.
        txtEndingYear.Text = "31/03/" & lblFY.Text.Substring(5, 4)
        txtPreviousyear.Text = "31/03/" & lblFY.Text.Substring(5, 4)
        txtAssessementYear2.Text = lblAY.Text
        txtplace.Text = frmAssesseeIndex.txtCity.Text
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text

    End Sub


    ''' <summary>
    ''' Loads the chosen saved declaration: it clears the form, sets lblID to the entry's ID, then
    ''' loads the header and each detail grid by that ID.
    ''' </summary>
    Private Sub cboSavedList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSavedList.SelectedIndexChanged
        If cboSavedList.SelectedIndex = -1 Then Exit Sub
        ' Skips an item whose text is the DataRowView type name rather than a Name value.
        If cboSavedList.Text = "System.Data.DataRowView" Then Exit Sub
        If blnListLoad = True Then Exit Sub

        If cboSavedList.Text <> "" Then

            ' The form is cleared first, so the picked entry shows only its own answers.
            ResetForm()
            ' The item is a DataRowView, and column 0 is ID because FillCombo's query selects ID
            ' first. lblID must be set before the loaders below, since each one picks its query
            ' from it.
            lblID.Text = cboSavedList.Items(cboSavedList.SelectedIndex)(0).ToString

            LoadForm15G()


            ' With lblID now holding a real ID, each detail loader filters by ParentID alone, so
            ' the PAN on screen does not affect them.
            LoadForm15GShares()
            LoadForm15GSecurities()
            LoadForm15GSums()
            LoadForm15GUnits()
            LoadForm15GAccounts()

        End If


    End Sub

    ''' <summary>
    ''' Fills sprShares from TDS_Form15GShares and writes each row's ID into column 5, the column a
    ''' save would read to choose between update and insert.
    ''' </summary>
    Private Sub LoadForm15GShares()
        On Error GoTo err1
        Dim strSQL As String
        Dim dt As New DataTable
        Dim rowindex As Integer
        Dim dr As DataRow
        CheckDatabaseConnection()
        checkForm15GSharesTable()

        'Reset the Form15G detail table fields
        sprShares_Sheet1.ClearRange(0, 0, sprShares_Sheet1.RowCount, sprShares_Sheet1.ColumnCount, True)

        ' Val also turns "" into 0, so with no chosen declaration, rows are found by assessee
        ' number and the PAN currently in txtPAN.
        If Val(lblID.Text) = 0 Or lblID.Text = "-1" Then
            ' Escapes the PAN for a MySQL string literal: backslashes are doubled first, then each
            ' single quote becomes two.
            strSQL = "Select * From TDS_Form15GShares where " & "AssesseeNo= " & lblAssesseeNo.Text & "  And PAN ='" & txtPAN.Text.Replace("\", "\\").Replace("'", "''") & "' Order By ID"
        Else
            strSQL = "Select * From TDS_Form15GShares where ParentID= " & lblID.Text & " Order By ID"
        End If

        dt = GetTable(strSQL)

        If dt.Rows.Count > 0 Then
            For rowindex = 0 To dt.Rows.Count - 1
                dr = dt.Rows(rowindex)

                ' Adds one sheet row at a time when the table has more rows than the sheet, so no
                ' fetched row is dropped.
                If rowindex >= sprShares_Sheet1.RowCount Then
                    sprShares_Sheet1.RowCount += 1
                End If

                ' IIf evaluates both branches, but reading a DBNull field through dr(...) does not
                ' throw, and DBNull values show as empty cells.
                sprShares_Sheet1.Cells(rowindex, 0).Text = IIf(IsDBNull(dr("NoOfShares")), "", dr("NoOfShares"))
                sprShares_Sheet1.Cells(rowindex, 1).Text = IIf(IsDBNull(dr("ClassOfShare")), "", dr("ClassOfShare"))
                sprShares_Sheet1.Cells(rowindex, 2).Text = IIf(IsDBNull(dr("FaceValue")), "", dr("FaceValue"))
                sprShares_Sheet1.Cells(rowindex, 3).Text = IIf(IsDBNull(dr("DistinctiveNoShares")), "", dr("DistinctiveNoShares"))
                sprShares_Sheet1.Cells(rowindex, 4).Text = IIf(IsDBNull(dr("DateAcquired")), "", dr("DateAcquired"))
                sprShares_Sheet1.Cells(rowindex, 5).Text = IIf(IsDBNull(dr("ID")), "", dr("ID"))
            Next rowindex
        Else
            ' The total box is cleared only when no rows come back. When rows are found it keeps
            ' its old value, since it is not recomputed here.
            txtFaceValueTotal.Text = ""

        End If
Exit_Err:
        Exit Sub
err1:
        MsgBox("Error at frmForm15G : LoadForm15GShares " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err
    End Sub
    ''' <summary>
    ''' Works like LoadForm15GShares for the securities grid, with the ID in column 5 and
    ''' txtSecuritiesAmtTotal cleared when nothing is found.
    ''' </summary>
    Private Sub LoadForm15GSecurities()
        On Error GoTo err1
        Dim strSQL As String
        Dim dt As New DataTable
        Dim rowindex As Integer
        Dim dr As DataRow
        CheckDatabaseConnection()
        checkForm15GSecuritiesTable()

        'Reset the Form15G detail table fields
        sprSecurities_Sheet1.ClearRange(0, 0, sprSecurities_Sheet1.RowCount, sprSecurities_Sheet1.ColumnCount, True)

        If Val(lblID.Text) = 0 Or lblID.Text = "-1" Then
            strSQL = "Select * From TDS_Form15GSecurities where " & "AssesseeNo= " & lblAssesseeNo.Text & " And PAN ='" & txtPAN.Text.Replace("\", "\\").Replace("'", "''") & "' Order By ID"
        Else
            strSQL = "Select * From TDS_Form15GSecurities where ParentID= " & lblID.Text & " Order By ID"
        End If

        dt = GetTable(strSQL)

        If dt.Rows.Count > 0 Then
            For rowindex = 0 To dt.Rows.Count - 1
                dr = dt.Rows(rowindex)

                If rowindex >= sprSecurities_Sheet1.RowCount Then
                    sprSecurities_Sheet1.RowCount += 1
                End If

                sprSecurities_Sheet1.Cells(rowindex, 0).Text = IIf(IsDBNull(dr("SecuritiesDesc")), "", dr("SecuritiesDesc"))
                sprSecurities_Sheet1.Cells(rowindex, 1).Text = IIf(IsDBNull(dr("SecuritiesNo")), "", dr("SecuritiesNo"))
                sprSecurities_Sheet1.Cells(rowindex, 2).Text = IIf(IsDBNull(dr("SecuritiesDate")), "", dr("SecuritiesDate"))
                sprSecurities_Sheet1.Cells(rowindex, 3).Text = IIf(IsDBNull(dr("SecuritiesAmt")), "", dr("SecuritiesAmt"))
                sprSecurities_Sheet1.Cells(rowindex, 4).Text = IIf(IsDBNull(dr("DeclarantDate")), "", dr("DeclarantDate"))
                sprSecurities_Sheet1.Cells(rowindex, 5).Text = IIf(IsDBNull(dr("ID")), "", dr("ID"))
            Next rowindex
        Else
            txtSecuritiesAmtTotal.Text = ""

        End If

Exit_Err:
        Exit Sub
err1:
        MsgBox("Error at frmForm15G : LoadForm15GSecurities " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err
    End Sub
    ''' <summary>
    ''' Paired with SaveForm15GSums: column 5 receives the ID that the save reads back to match grid
    ''' rows to stored rows.
    ''' </summary>
    Private Sub LoadForm15GSums()
        On Error GoTo err1
        Dim strSQL As String
        Dim dt As New DataTable
        Dim rowindex As Integer
        Dim dr As DataRow
        CheckDatabaseConnection()
        checkForm15GSumsTable()

        'Reset the Form15G detail table fields
        sprSums_Sheet1.ClearRange(0, 0, sprSums_Sheet1.RowCount, sprSums_Sheet1.ColumnCount, True)

        If Val(lblID.Text) = 0 Or lblID.Text = "-1" Then
            strSQL = "Select * From TDS_Form15GSums where " & "AssesseeNo= " & lblAssesseeNo.Text & " And PAN ='" & txtPAN.Text.Replace("\", "\\").Replace("'", "''") & "' Order By ID"
        Else
            strSQL = "Select * From TDS_Form15GSums where ParentID= " & lblID.Text & " Order By ID"
        End If

        dt = GetTable(strSQL)

        If dt.Rows.Count > 0 Then
            For rowindex = 0 To dt.Rows.Count - 1
                dr = dt.Rows(rowindex)

                If rowindex >= sprSums_Sheet1.RowCount Then
                    sprSums_Sheet1.RowCount += 1
                End If

                ' Column order here (name and address, amount, date, period, rate, ID) must match
                ' the cell indexes SaveForm15GSums reads, or values would be saved into the wrong
                ' fields.
                sprSums_Sheet1.Cells(rowindex, 0).Text = IIf(IsDBNull(dr("SumsNameAddr")), "", dr("SumsNameAddr"))
                sprSums_Sheet1.Cells(rowindex, 1).Text = IIf(IsDBNull(dr("SumsAmt")), "", dr("SumsAmt"))
                sprSums_Sheet1.Cells(rowindex, 2).Text = IIf(IsDBNull(dr("SumsDate")), "", dr("SumsDate"))
                sprSums_Sheet1.Cells(rowindex, 3).Text = IIf(IsDBNull(dr("SumsPeriod")), "", dr("SumsPeriod"))
                sprSums_Sheet1.Cells(rowindex, 4).Text = IIf(IsDBNull(dr("RateOfInterest")), "", dr("RateOfInterest"))
                sprSums_Sheet1.Cells(rowindex, 5).Text = IIf(IsDBNull(dr("ID")), "", dr("ID"))
            Next rowindex
        Else

            txtSumsAmtTotal.Text = ""

        End If

Exit_Err:
        Exit Sub
err1:
        MsgBox("Error at frmForm15G : LoadForm15GSums " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err
    End Sub

End Class
