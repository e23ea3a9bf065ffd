' Written from its callers in this form (none of its files holds them): the deductee master list
' that the entry grid's PAN combo offers (the list Form 143 loads for 27EQ, here for form 27Q), and
' CalculateTDS, which the grid runs when whole-rupee rounding is off: CalculateTDSRounded to two
' decimals.
Partial Public Class frm144_NonSalaryNonResidence

    Private Sub LoadDeducteeMaster()
        Try
            ' One branch unless "All", an empty text or "(Blank)" is chosen; hidden deductees
            ' (HideFlag, NULL counting as not hidden) only when the box asks for them.
            Dim strSql As String = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27Q'"
            If Not (cboBranch.Text = "All" Or cboBranch.Text = "" Or cboBranch.Text = "(Blank)") Then strSql &= " And Branch='" & cboBranch.Text.Replace("'", "''") & "'"
            If chkDeducteeListWithHiddenDeductee.Checked = False Then strSql &= If(blnIsMySql, " And Ifnull(HideFlag,0)=0", " And Isnull(HideFlag,0)=0")
            dtPAN = Connect.GetTable(strSql & " Order by DeducteeName")
            Dim rows = dtPAN.Rows.Cast(Of DataRow)()
            ' The cell's value is the deductee's ID, the list shows the names.
            Me.sprEntry_Sheet1.Cells.Item(2, 1).CellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType With {
                .Editable = False, .AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter, .ListWidth = 300, .MaxDrop = 25,
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend, .AutoCompleteSource = AutoCompleteSource.ListItems,
                .Items = rows.Select(Function(r) If(IsDBNull(r("DeducteeName")), "", CStr(r("DeducteeName")))).ToArray(),
                .ItemData = rows.Select(Function(r) If(IsDBNull(r("ID")), "", CStr(r("ID")))).ToArray(),
                .EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData}
        Catch ex As Exception
            MsgBox("frm144_NonSalaryNonResidence -LoadDeducteeMaster :" & ex.Message)
        End Try
    End Sub

    Private Sub CalculateTDS(blnEC As Boolean, blnSC As Boolean, dblSCRate As Double)
        CalculateTDSRounded(blnEC, blnSC, dblSCRate, 2)
    End Sub
End Class
