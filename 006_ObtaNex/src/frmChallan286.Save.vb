' Challan 286 came with New, Save and Delete buttons but no handlers for them, and nothing loaded
' the challan chosen in the list (LoadChallan stood uncalled): written like Challan 285's. The row
' holds what LoadChallan and LoadList read back; the challan's ID goes to the database as a
' parameter.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmChallan286

    ''' <summary>
    ''' ResetChallan sets lblChallanID to -1, so a later Save queries ChallanID -1 and, if that
    ''' matches no row, adds a new one.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ResetChallan()
    End Sub

    Private Sub cboChallanList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChallanList.SelectedIndexChanged
        If cboChallanList.SelectedIndex = -1 Then Exit Sub
        ' LoadList puts the ID after the third "|", so "AY 2024-2025 | x | Rs.5000 | 12" gives
        ' "12". An entry with fewer than four parts raises an error here, and this handler has
        ' none of its own.
        lblChallanID.Text = Split(cboChallanList.Text, "|")(3).Trim
        LoadChallan()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        On Error GoTo L1
        Dim dt As New DataTable
        ' The adapter reads lblChallanID when it is built, so it must be made after the label
        ' holds the wanted ID.
        Dim adp As DbDataAdapter = ChallanAdapter()
        adp.Fill(dt)
        ' No matching row means an insert. Otherwise only the first returned row is edited.
        Dim blnNew As Boolean = dt.Rows.Count = 0
        Dim row As DataRow = If(blnNew, dt.NewRow(), dt.Rows(0))
        row("AssesseeNo") = Val(lblAssesseeNo.Text)
        row("AY") = cboAY.Text
        row("ChallanNo") = "286"
        Dim dtChallanDate As Date
        ' The "/" in the pattern is the culture's date separator, as in ResetChallan. Text that
        ' does not parse leaves ChallanDate as it was in the row.
        If Date.TryParseExact(mskChallanDate.Text, "d/M/yyyy", System.Globalization.CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None, dtChallanDate) Then row("ChallanDate") = dtChallanDate
        row("IncomeTax") = Val(txtIncomeTax.Text)
        row("Surcharge") = Val(txtSurcharge.Text)
        row("Penalty") = Val(txtPenalty.Text)
        row("Total") = Val(txtTotal.Text)
        row("ChqNo") = txtChequeNo.Text
        If IsDate(mskChequeDate.Text) Then row("ChqDate") = CDate(mskChequeDate.Text).ToString("dd/MM/yyyy")
        row("DrawnOnBank") = cboBankName.Text
        If IsDate(mskPaymentDate.Text) Then row("DateOfPayment") = CDate(mskPaymentDate.Text).ToString("dd/MM/yyyy")
        row("BankBranchName") = txtPaymentBank.Text
        row("BSRCode") = txtBSRCode.Text
        row("ChallanSrNo") = txtChallanNo.Text
        ' With neither option checked, MinorHead keeps its earlier value.
        If radCompany.Checked Then row("MinorHead") = "111-Company"
        If radOther.Checked Then row("MinorHead") = "111-Other"
        If blnNew Then dt.Rows.Add(row)
        adp.Update(dt)
        If blnNew Then
            ' Selecting the last entry fires cboChallanList_SelectedIndexChanged, which sets
            ' lblChallanID from that entry and calls LoadChallan.
            LoadList()
            cboChallanList.SelectedIndex = cboChallanList.Items.Count - 1
        End If
        Exit Sub
L1:
        MsgBox("Error at frmChallan286 : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' A new challan (-1) or non-numeric text (Val gives 0) is skipped.
        If Val(lblChallanID.Text) <= 0 Then Exit Sub
        Dim dt As New DataTable
        Dim adp As DbDataAdapter = ChallanAdapter()
        adp.Fill(dt)
        For Each row As DataRow In dt.Rows
            row.Delete()
        Next
        adp.Update(dt)
        MsgBox("Challan Deleted", MsgBoxStyle.Information)
        LoadList()
    End Sub

    ''' <summary>The TDS_Challan row of lblChallanID, with the commands that write it back.</summary>
    Private Function ChallanAdapter() As DbDataAdapter
        Const strSQL As String = "Select * From TDS_Challan Where ChallanID=@ChallanID"
        CheckDatabaseConnection()
        If blnIsMySql Then
            ' The command builder registers itself on the adapter, so Update gets its insert,
            ' update and delete commands without using cb.
            Dim adp As New MySqlDataAdapter(strSQL, cnTPTDSMySql)
            adp.SelectCommand.Parameters.AddWithValue("@ChallanID", CLng(Val(lblChallanID.Text)))
            Dim cb As New MySqlCommandBuilder(adp)
            Return adp
        Else
            Dim adp As New SqlDataAdapter(strSQL, cnTPTDS)
            adp.SelectCommand.Parameters.AddWithValue("@ChallanID", CLng(Val(lblChallanID.Text)))
            Dim cb As New SqlCommandBuilder(adp)
            Return adp
        End If
    End Function
End Class
