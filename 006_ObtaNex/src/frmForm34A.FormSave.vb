' Saves the Form 34A screen to the database when Save is clicked. The header fields go to
' TDS_Form34A first, as one row per assessee number and FY. The flag bSaveForm34AFailed carries
' the outcome to the click handler, and the grid saves run only if that step succeeded. The
' particular 6 grid is stored by deleting its rows and inserting one fresh row, then reloading the
' grid.
Partial Public Class frmForm34A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Written only by SaveForm34A, both by the existing UpdateDataSet check and by its error
    ''' handler, and read right after that call.
    ''' </summary>
    Private bSaveForm34AFailed As Boolean

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        On Error GoTo L1
        SaveForm34A()
        ' If the header row failed, neither grid is written and no success message appears.
        If bSaveForm34AFailed Then Exit Sub
        SaveForm34AsprPerticular6()
        SaveForm34AsprPerticular9()
        ' SaveForm34AsprPerticular6 traps its own errors and returns normally, so a failure there
        ' still leads to this message.
        MsgBox("Data Saved Successfully")
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm34A:btnSave_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub SaveForm34A()
        ' Cleared on every call so that an earlier failed save does not block this one.
        bSaveForm34AFailed = False
        On Error GoTo L1
        Dim sSQL As String
        Dim dt As New DataTable
        sSQL = "Select * From TDS_Form34A Where AssesseeNo=" & lblAssesseeNo.Text & " And FY= '" & lblFY.Text & "'"
        dt = Connect.GetTable(sSQL)

        Dim dr As DataRow
        ' An existing row for this assessee and FY is updated in place, and otherwise a blank row
        ' with the table's columns is filled.
        If dt.Rows.Count = 0 Then dr = dt.NewRow Else dr = dt.Rows(0)

        dr("AssesseeNo") = Val(lblAssesseeNo.Text)
        dr("FY") = lblFY.Text
        dr("txtAssessingOfficer") = txtAssessingOfficer.Text
        dr("txtName") = txtName.Text
        dr("txtAdd") = txtAdd.Text
        dr("txtStatus") = txtStatus.Text

        dr("txtStatus") = txtStatus.Text
        dr("txtFatherName") = txtFatherName.Text

        dr("txtAssessmentMade") = txtAssessmentMade.Text

        dr("txtNoAssessment") = txtNoAssessment.Text

        dr("txtNameAddFirm") = txtNameAddFirm.Text
        dr("txtNameAddCompany") = txtNameAddCompany.Text

        dr("txtNatureOfDoc") = txtNatureOfDoc.Text
        dr("txtNatureOfApplicant") = txtNatureOfApplicant.Text
        dr("txtTranceferor") = txtTranceferor.Text

        dr("txtPropHeld") = txtPropHeld.Text

        dr("txtDate") = txtDate.Text

        dr("txtCostOfAcq") = txtCostOfAcq.Text
        dr("txtPerticulars") = txtPerticulars.Text
        dr("txtOnDistribution") = txtOnDistribution.Text
        dr("txtGift") = txtGift.Text
        dr("txtSuccession") = txtSuccession.Text
        dr("txtDistribution1") = txtDistribution1.Text
        dr("txtDistribution2") = txtDistribution2.Text
        dr("txtTrancefer") = txtTrancefer.Text
        dr("txtOtherMode") = txtOtherMode.Text

        dr("txtNameOfTranc") = txtNameOfTranc.Text

        dr("txtFulValue") = txtFulValue.Text

        dr("txtStampDuity") = txtStampDuity.Text

        dr("txtPerticularsOfProp") = txtPerticularsOfProp.Text

        dr("txtDesignation") = txtDesignation.Text
        dr("txtPertOfProp18") = txtPertOfProp18.Text

        dr("txtNameAdd18") = txtNameAdd18.Text

        dr("txtConsideration18") = txtConsideration18.Text

        dr("txtDate18") = txtDate18.Text

        dr("txtPlace1") = txtPlace1.Text
        dr("mskDate1") = mskDate1.Text
        dr("txtRegister") = txtRegister.Text
        dr("mskDate") = mskDate.Text

        ' Only a new row needs adding, because a row taken from dt.Rows already belongs to the
        ' table.
        If dt.Rows.Count = 0 Then dt.Rows.Add(dr)
        ' UpdateDataSet reports its own error and returns False; the save then counts as failed.
        If Not Connect.UpdateDataSet(sSQL, dt) Then bSaveForm34AFailed = True
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm34A:SaveForm34A" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Any runtime error while filling the row also marks the save as failed.
        bSaveForm34AFailed = True
        Resume L0
    End Sub

    Private Sub SaveForm34AsprPerticular6()
        On Error GoTo L1
        Dim sSQL As String
        Dim dt As New DataTable

        Call DataGateway.CheckDatabaseConnection()
        ' Clearing all rows for this key first means that each save leaves exactly the one row
        ' inserted below.
        sSQL = "delete From TDS_Form34AsprPerticular6 Where AssesseeNo = " & TaxPro_TDS.lnAssesseeNo.ToString & " And FY='" & lblFY.Text & "'"
        Connect.RunSql(sSQL)
        ' After the delete this query returns no rows but still gives the table schema that NewRow
        ' needs.
        sSQL = "Select * From TDS_Form34AsprPerticular6 Where AssesseeNo = " & TaxPro_TDS.lnAssesseeNo.ToString & " And FY='" & lblFY.Text & "'"
        dt = Connect.GetTable(sSQL)
        Dim dr As DataRow
        dr = dt.NewRow
        dr("AssesseeNo") = TaxPro_TDS.lnAssesseeNo.ToString
        dr("FY") = lblFY.Text
        ' Grid rows 0 to 6 map to AY1 to AY7 and Amount1 to Amount7. Column 1 holds the year text
        ' and column 2 the amount.
        dr("AY1") = sprPerticular6_Sheet1.Cells(0, 1).Text
        dr("AY2") = sprPerticular6_Sheet1.Cells(1, 1).Text
        dr("AY3") = sprPerticular6_Sheet1.Cells(2, 1).Text
        dr("AY4") = sprPerticular6_Sheet1.Cells(3, 1).Text
        dr("AY5") = sprPerticular6_Sheet1.Cells(4, 1).Text
        dr("AY6") = sprPerticular6_Sheet1.Cells(5, 1).Text
        dr("AY7") = sprPerticular6_Sheet1.Cells(6, 1).Text

        ' Val reads the leading number, so "250.50" is stored as 250.5, and a blank or non-numeric
        ' cell becomes 0.
        dr("Amount1") = Val(sprPerticular6_Sheet1.Cells(0, 2).Value)
        dr("Amount2") = Val(sprPerticular6_Sheet1.Cells(1, 2).Value)
        dr("Amount3") = Val(sprPerticular6_Sheet1.Cells(2, 2).Value)
        dr("Amount4") = Val(sprPerticular6_Sheet1.Cells(3, 2).Value)
        dr("Amount5") = Val(sprPerticular6_Sheet1.Cells(4, 2).Value)
        dr("Amount6") = Val(sprPerticular6_Sheet1.Cells(5, 2).Value)
        dr("Amount7") = Val(sprPerticular6_Sheet1.Cells(6, 2).Value)
        dt.Rows.Add(dr)
        Connect.UpdateDataSet(sSQL, dt)
        ' Reloads the grid from the saved row so that the screen shows what was stored.
        Call LoadsprPerticular6()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm34A : SaveForm34AsprPerticular6 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
