' Lists the challans of the open assessee for one tax year, form and quarter, or for all four
' quarters. For each challan it shows how much of the tax has been used by deduction rows and how
' much is left. btnViewData_Click builds a query that joins TDS_ComputationChallan to the chosen
' form's year table, gathers the rows into one DataTable, binds it to the sprChallan grid and then
' calls sprChallan_Change to shade rows by balance. Button1_Click marks repeated challans pink,
' and the picture box exports the grid. All queries filter on GalreRen_TDS.lnAssesseeNo and the
' four drop-down choices.
Imports TPITTDSTools
Public Class frmChallanReport

    ''' <summary>
    ''' Checks the four drop-downs, then picks the year table for the chosen form and queries either
    ''' one quarter or each of Q1 to Q4, and binds whatever rows came back. Only one of the four
    ''' form blocks can match, since each compares cboForm.Text with a different number. Any other
    ''' form text leaves dtChallan as Nothing and ends in "Data not found".
    ''' </summary>
    Private Sub btnViewData_Click(sender As Object, e As EventArgs) Handles btnViewData.Click
        ' Every choice feeds the query. The tax year picks the table and the FY filter, the return
        ' type and quarter filter both tables, and the form picks the table and FormType. Or
        ' evaluates all four tests, which only read text here.
        If cboTY.Text = "" Or cboReturnType.Text = "" Or cboQuater.Text = "" Or cboForm.Text = "" Then
            GalreRen_TDS.ShowErrorMessage("Please Select option from dropdown list")
            Exit Sub
        End If

        ' Fixed quarter order used when "All" is chosen, so merged results come back quarter by
        ' quarter in this order.
        Dim strQuaters() As String = {"Q1", "Q2", "Q3", "Q4"}
        Dim strQuery As String = ""
        ' Stays Nothing until some query runs. The final check treats Nothing and an empty table
        ' the same way.
        Dim dtChallan As DataTable = Nothing
        Dim strTable1 As String = ""
        Dim strTable2 As String = ""
        ' Year table names embed the tax year with an underscore, e.g. "2026-2027" gives
        ' TDSForm138_SalaryTDSTransaction_2026_2027.
        Dim strTY As String = cboTY.Text.Replace("-", "_")
        ' Quotes are doubled so the return type can sit inside a single-quoted SQL literal.
        ' Backslashes are doubled for database engines that read a backslash as an escape inside
        ' literals.
        Dim strReturnType As String = cboReturnType.Text.Replace("\", "\\").Replace("'", "''")

        ' Form 138 names its columns Penalty, Mode and DateOfDeposit, unlike the other forms. All
        ' four forms still return the same fourteen columns in the same positions, so the fixed
        ' column indexes in Button1_Click and sprChallan_Change hold for every form.
        If cboForm.Text = "138" Then
            If cboQuater.Text = "All" Then
                ' Each quarter is queried on its own pass. The quarter is also written into a
                ' literal Quarter column so rows stay labelled once merged.
                For Each Quater In strQuaters
                    strTable1 = "TDS_ComputationChallan"
                    strTable2 = "TDSForm138_SalaryTDSTransaction_" & strTY

                    ' When either table is missing, that quarter is skipped without a message. If
                    ' every quarter is skipped, the user sees only "Data not found" at the end.
                    If GalreRen_TDS.CheckTableExist(strTable1) = True And GalreRen_TDS.CheckTableExist(strTable2) = True Then
                        ' The LEFT JOIN keeps slips that no deduction row points to, with
                        ' UtilizedAmount 0. Balance is the tax part only, not the full deposit:
                        ' tax, surcharge and cess, as each row's TotalTDS holds them together.
                        ' For example, TDS 10000, interest 200 and utilized 7500 give
                        ' ChallanAmount 10200 but BalanceAmount 2500. Deduction rows of the
                        ' year table point at their slip in TDS_ComputationChallan through
                        ' TagedChallanID.
                        strQuery = "SELECT " &
                   "'" & Quater & "' AS Quarter, " &
                   " C.ChallanID AS SrNo, " &
                   " C.TDS, " &
                   " C.Interest, " &
                   " C.Fees, " &
                   " C.Other AS Penalty, " &
                   " C.TotalTaxDeposited AS ChallanAmount, " &
                   " C.ModeOfDeposite AS Mode, " &
                   " C.BSRCode AS BSRCode, " &
                   " C.ChallanNo AS ChallanNo, " &
                   " C.DateOfDeposit, " &
                   " C.MinorHead, " &
                   " COALESCE(T.UtilizedAmount,0) AS UtilizedAmount, " &
                   " C.TDS + COALESCE(C.Surcharge,0) + COALESCE(C.EduCess,0) - COALESCE(T.UtilizedAmount,0) AS BalanceAmount " &
                   "FROM " & strTable1 & " C " &
                   "LEFT JOIN ( " &
                   "   SELECT TagedChallanID, " &
                   "   SUM(TotalTDS) AS UtilizedAmount " &
                   "   FROM " & strTable2 & " " &
                   "  WHERE AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   "  AND ReturnType = '" & strReturnType & "' AND Quarter = '" & Quater & "' " &
                   "   GROUP BY TagedChallanID " &
                   ") T ON C.ChallanID = T.TagedChallanID " &
                   "WHERE C.AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   " AND C.ReturnType = '" & strReturnType & "' AND C.Quarter = '" & Quater & "' AND C.FormType = '138' AND C.FY = '" & cboTY.Text & "' " &
                   "ORDER BY C.DateOfDeposit"

                        ' The first quarter that returns a table is copied to become the base, and
                        ' later quarters are merged into it. On a table with no primary key, Merge
                        ' appends rows, so the grid shows Q1 rows by deposit date, then Q2 rows,
                        ' and so on.
                        Dim dtChallanSub As DataTable = Connect.GetTable(strQuery)
                        If IsNothing(dtChallan) Then
                            dtChallan = dtChallanSub.Copy
                        Else
                            dtChallan.Merge(dtChallanSub)
                        End If
                    End If
                Next
            Else
                ' A single quarter needs one query. Here the quarter label and both quarter
                ' filters come straight from cboQuater.Text.
                strTable1 = "TDS_ComputationChallan"
                strTable2 = "TDSForm138_SalaryTDSTransaction_" & strTY
                If GalreRen_TDS.CheckTableExist(strTable1) = True And GalreRen_TDS.CheckTableExist(strTable2) = True Then
                    strQuery = "SELECT " &
                   "'" & cboQuater.Text & "' AS Quarter, " &
                   " C.ChallanID AS SrNo, " &
                   " C.TDS, " &
                   " C.Interest, " &
                   " C.Fees, " &
                   " C.Other AS Penalty, " &
                   " C.TotalTaxDeposited AS ChallanAmount, " &
                   " C.ModeOfDeposite AS Mode, " &
                   " C.BSRCode AS BSRCode, " &
                   " C.ChallanNo AS ChallanNo, " &
                   " C.DateOfDeposit, " &
                   " C.MinorHead, " &
                   " COALESCE(T.UtilizedAmount,0) AS UtilizedAmount, " &
                   " C.TDS + COALESCE(C.Surcharge,0) + COALESCE(C.EduCess,0) - COALESCE(T.UtilizedAmount,0) AS BalanceAmount " &
                   "FROM " & strTable1 & " C " &
                   "LEFT JOIN ( " &
                   "   SELECT TagedChallanID, " &
                   "          SUM(TotalTDS) AS UtilizedAmount " &
                   "   FROM " & strTable2 & " " &
                   "  WHERE AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   "    AND ReturnType = '" & strReturnType & "' AND Quarter = '" & cboQuater.Text & "' " &
                   "   GROUP BY TagedChallanID " &
                   ") T ON C.ChallanID = T.TagedChallanID " &
                   "WHERE C.AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   " AND C.ReturnType = '" & strReturnType & "' AND C.Quarter = '" & cboQuater.Text & "' AND C.FormType = '138' AND C.FY = '" & cboTY.Text & "' " &
                   "ORDER BY C.DateOfDeposit"

                    ' Replaces dtChallan outright, since only one query runs in this branch.
                    dtChallan = Connect.GetTable(strQuery)
                Else
                    ' Unlike the "All" branch, a missing table is reported here. The final check
                    ' then also shows "Data not found", because dtChallan is still Nothing.
                    GalreRen_TDS.ShowErrorMessage("Form 138 Table not found for selected quater.")
                End If
            End If
        End If

        ' Form 140 reads the year's non-salary deduction table. The query has the same shape as
        ' form 138, with the columns headed Other, ModeOfDeposit and DateOfChallan.
        If cboForm.Text = "140" Then
            If cboQuater.Text = "All" Then
                For Each Quater In strQuaters
                    strTable1 = "TDS_ComputationChallan"
                    strTable2 = "TDSForm140_NonSalaryTDSTransaction_" & strTY

                    If GalreRen_TDS.CheckTableExist(strTable1) = True And GalreRen_TDS.CheckTableExist(strTable2) = True Then
                        ' For form 140, deduction rows of the year table point at their challan
                        ' in TDS_ComputationChallan through TagedChallanID, and the utilized
                        ' amount is the sum of their TotalTDS.
                        strQuery = "SELECT " &
                   "'" & Quater & "' AS Quarter, " &
                   " C.ChallanID AS SrNo, " &
                   " C.TDS, " &
                   " C.Interest, " &
                   " C.Fees, " &
                   " C.Other, " &
                   " C.TotalTaxDeposited AS ChallanAmount, " &
                   " C.ModeOfDeposite AS ModeOfDeposit, " &
                   " C.BSRCode AS BSRCode, " &
                   " C.ChallanNo AS ChallanNo, " &
                   " C.DateOfDeposit AS DateOfChallan, " &
                   " C.MinorHead, " &
                   " COALESCE(T.UtilizedAmount,0) AS UtilizedAmount, " &
                   " C.TDS + COALESCE(C.Surcharge,0) + COALESCE(C.EduCess,0) - COALESCE(T.UtilizedAmount,0) AS BalanceAmount " &
                   "FROM " & strTable1 & " C " &
                   "LEFT JOIN ( " &
                   "   SELECT TagedChallanID, " &
                   "          SUM(TotalTDS) AS UtilizedAmount " &
                   "   FROM " & strTable2 & " " &
                   "  WHERE AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   "    AND ReturnType = '" & strReturnType & "' AND Quarter = '" & Quater & "' " &
                   "   GROUP BY TagedChallanID " &
                   ") T ON C.ChallanID = T.TagedChallanID " &
                   "WHERE C.AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   " AND C.ReturnType = '" & strReturnType & "' AND C.Quarter = '" & Quater & "' AND C.FormType = '140' AND C.FY = '" & cboTY.Text & "' " &
                   "ORDER BY C.DateOfDeposit"

                        ' Same gathering as for form 138: the first result is copied as the base,
                        ' and each later quarter is merged into it.
                        Dim dtChallanSub As DataTable = Connect.GetTable(strQuery)
                        If IsNothing(dtChallan) Then
                            dtChallan = dtChallanSub.Copy
                        Else
                            dtChallan.Merge(dtChallanSub)
                        End If
                    End If
                Next
            Else
                strTable1 = "TDS_ComputationChallan"
                strTable2 = "TDSForm140_NonSalaryTDSTransaction_" & strTY
                If GalreRen_TDS.CheckTableExist(strTable1) = True And GalreRen_TDS.CheckTableExist(strTable2) = True Then
                    strQuery = "SELECT " &
                   "'" & cboQuater.Text & "' AS Quarter, " &
                   " C.ChallanID AS SrNo, " &
                   " C.TDS, " &
                   " C.Interest, " &
                   " C.Fees, " &
                   " C.Other, " &
                   " C.TotalTaxDeposited AS ChallanAmount, " &
                   " C.ModeOfDeposite AS ModeOfDeposit, " &
                   " C.BSRCode AS BSRCode, " &
                   " C.ChallanNo AS ChallanNo, " &
                   " C.DateOfDeposit AS DateOfChallan, " &
                   " C.MinorHead, " &
                   " COALESCE(T.UtilizedAmount,0) AS UtilizedAmount, " &
                   " C.TDS + COALESCE(C.Surcharge,0) + COALESCE(C.EduCess,0) - COALESCE(T.UtilizedAmount,0) AS BalanceAmount " &
                   "FROM " & strTable1 & " C " &
                   "LEFT JOIN ( " &
                   "   SELECT TagedChallanID, " &
                   "          SUM(TotalTDS) AS UtilizedAmount " &
                   "   FROM " & strTable2 & " " &
                   "  WHERE AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   "    AND ReturnType = '" & strReturnType & "' AND Quarter = '" & cboQuater.Text & "' " &
                   "   GROUP BY TagedChallanID " &
                   ") T ON C.ChallanID = T.TagedChallanID " &
                   "WHERE C.AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   " AND C.ReturnType = '" & strReturnType & "' AND C.Quarter = '" & cboQuater.Text & "' AND C.FormType = '140' AND C.FY = '" & cboTY.Text & "' " &
                   "ORDER BY C.DateOfDeposit"

                    ' One query for the chosen quarter, so its table is taken as the result
                    ' directly.
                    dtChallan = Connect.GetTable(strQuery)
                Else
                    GalreRen_TDS.ShowErrorMessage("Form 140 Table not found for selected quater.")
                End If
            End If
        End If

        ' Form 143 reads the year's non-salary TCS table and filters challans on FormType 143.
        ' Apart from that and the first column heading, its query matches form 140.
        If cboForm.Text = "143" Then
            If cboQuater.Text = "All" Then
                For Each Quater In strQuaters
                    strTable1 = "TDS_ComputationChallan"
                    strTable2 = "TDSForm143_NonSalaryTCSTransaction_" & strTY

                    If GalreRen_TDS.CheckTableExist(strTable1) = True And GalreRen_TDS.CheckTableExist(strTable2) = True Then
                        ' Form 143 saves the tax collected in the challan's TDS column, shown as
                        ' TCS; the balance is that with its surcharge and cess, minus utilized,
                        ' under the same grid headings as the other forms.
                        strQuery = "SELECT " &
                   "'" & Quater & "' AS Quarter, " &
                   " C.ChallanID AS SrNo, " &
                   " C.TDS AS TCS, " &
                   " C.Interest, " &
                   " C.Fees, " &
                   " C.Other, " &
                   " C.TotalTaxDeposited AS ChallanAmount, " &
                   " C.ModeOfDeposite AS ModeOfDeposit, " &
                   " C.BSRCode AS BSRCode, " &
                   " C.ChallanNo AS ChallanNo, " &
                   " C.DateOfDeposit AS DateOfChallan, " &
                   " C.MinorHead, " &
                   " COALESCE(T.UtilizedAmount,0) AS UtilizedAmount, " &
                   " C.TDS + COALESCE(C.Surcharge,0) + COALESCE(C.EduCess,0) - COALESCE(T.UtilizedAmount,0) AS BalanceAmount " &
                   "FROM " & strTable1 & " C " &
                   "LEFT JOIN ( " &
                   "   SELECT TagedChallanID, " &
                   "          SUM(TotalTDS) AS UtilizedAmount " &
                   "   FROM " & strTable2 & " " &
                   "  WHERE AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   "    AND ReturnType = '" & strReturnType & "' AND Quarter = '" & Quater & "' " &
                   "   GROUP BY TagedChallanID " &
                   ") T ON C.ChallanID = T.TagedChallanID " &
                   "WHERE C.AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   " AND C.ReturnType = '" & strReturnType & "' AND C.Quarter = '" & Quater & "' AND C.FormType = '143' AND C.FY = '" & cboTY.Text & "' " &
                   "ORDER BY C.DateOfDeposit"

                        ' Same copy-then-merge gathering as the other forms.
                        Dim dtChallanSub As DataTable = Connect.GetTable(strQuery)
                        If IsNothing(dtChallan) Then
                            dtChallan = dtChallanSub.Copy
                        Else
                            dtChallan.Merge(dtChallanSub)
                        End If
                    End If
                Next
            Else
                strTable1 = "TDS_ComputationChallan"
                strTable2 = "TDSForm143_NonSalaryTCSTransaction_" & strTY

                If GalreRen_TDS.CheckTableExist(strTable1) = True And GalreRen_TDS.CheckTableExist(strTable2) = True Then
                    strQuery = "SELECT " &
                   "'" & cboQuater.Text & "' AS Quarter, " &
                   " C.ChallanID AS SrNo, " &
                   " C.TDS AS TCS, " &
                   " C.Interest, " &
                   " C.Fees, " &
                   " C.Other, " &
                   " C.TotalTaxDeposited AS ChallanAmount, " &
                   " C.ModeOfDeposite AS ModeOfDeposit, " &
                   " C.BSRCode AS BSRCode, " &
                   " C.ChallanNo AS ChallanNo, " &
                   " C.DateOfDeposit AS DateOfChallan, " &
                   " C.MinorHead, " &
                   " COALESCE(T.UtilizedAmount,0) AS UtilizedAmount, " &
                   " C.TDS + COALESCE(C.Surcharge,0) + COALESCE(C.EduCess,0) - COALESCE(T.UtilizedAmount,0) AS BalanceAmount " &
                   "FROM " & strTable1 & " C " &
                   "LEFT JOIN ( " &
                   "   SELECT TagedChallanID, " &
                   "          SUM(TotalTDS) AS UtilizedAmount " &
                   "   FROM " & strTable2 & " " &
                   "  WHERE AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   "    AND ReturnType = '" & strReturnType & "' AND Quarter = '" & cboQuater.Text & "' " &
                   "   GROUP BY TagedChallanID " &
                   ") T ON C.ChallanID = T.TagedChallanID " &
                   "WHERE C.AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   " AND C.ReturnType = '" & strReturnType & "' AND C.Quarter = '" & cboQuater.Text & "' AND C.FormType = '143' AND C.FY = '" & cboTY.Text & "' " &
                   "ORDER BY C.DateOfDeposit"

                    dtChallan = Connect.GetTable(strQuery)
                Else
                    GalreRen_TDS.ShowErrorMessage("Form 143 Table not found for selected quater.")
                End If
            End If
        End If

        ' Form 144 reads the year's non-resident deduction table, with the same column headings as
        ' form 140 and challans filtered on FormType 144.
        If cboForm.Text = "144" Then
            If cboQuater.Text = "All" Then
                For Each Quater In strQuaters
                    strTable1 = "TDS_ComputationChallan"
                    strTable2 = "TDSForm144_NonResidentTDSTransaction_" & strTY

                    If GalreRen_TDS.CheckTableExist(strTable1) = True And GalreRen_TDS.CheckTableExist(strTable2) = True Then
                        strQuery = "SELECT " &
                   "'" & Quater & "' AS Quarter, " &
                   " C.ChallanID AS SrNo, " &
                   " C.TDS, " &
                   " C.Interest, " &
                   " C.Fees, " &
                   " C.Other, " &
                   " C.TotalTaxDeposited AS ChallanAmount, " &
                   " C.ModeOfDeposite AS ModeOfDeposit, " &
                   " C.BSRCode AS BSRCode, " &
                   " C.ChallanNo AS ChallanNo, " &
                   " C.DateOfDeposit AS DateOfChallan, " &
                   " C.MinorHead, " &
                   " COALESCE(T.UtilizedAmount,0) AS UtilizedAmount, " &
                   " C.TDS + COALESCE(C.Surcharge,0) + COALESCE(C.EduCess,0) - COALESCE(T.UtilizedAmount,0) AS BalanceAmount " &
                   "FROM " & strTable1 & " C " &
                   "LEFT JOIN ( " &
                   "   SELECT TagedChallanID, " &
                   "          SUM(TotalTDS) AS UtilizedAmount " &
                   "   FROM " & strTable2 & " " &
                   "  WHERE AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   "    AND ReturnType = '" & strReturnType & "' AND Quarter = '" & Quater & "' " &
                   "   GROUP BY TagedChallanID " &
                   ") T ON C.ChallanID = T.TagedChallanID " &
                   "WHERE C.AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   " AND C.ReturnType = '" & strReturnType & "' AND C.Quarter = '" & Quater & "' AND C.FormType = '144' AND C.FY = '" & cboTY.Text & "' " &
                   "ORDER BY C.DateOfDeposit"

                        ' Same copy-then-merge gathering as the other forms.
                        Dim dtChallanSub As DataTable = Connect.GetTable(strQuery)
                        If IsNothing(dtChallan) Then
                            dtChallan = dtChallanSub.Copy
                        Else
                            dtChallan.Merge(dtChallanSub)
                        End If
                    End If
                Next
            Else
                strTable1 = "TDS_ComputationChallan"
                strTable2 = "TDSForm144_NonResidentTDSTransaction_" & strTY
                If GalreRen_TDS.CheckTableExist(strTable1) = True And GalreRen_TDS.CheckTableExist(strTable2) = True Then
                    strQuery = "SELECT " &
                   "'" & cboQuater.Text & "' AS Quarter, " &
                   " C.ChallanID AS SrNo, " &
                   " C.TDS, " &
                   " C.Interest, " &
                   " C.Fees, " &
                   " C.Other, " &
                   " C.TotalTaxDeposited AS ChallanAmount, " &
                   " C.ModeOfDeposite AS ModeOfDeposit, " &
                   " C.BSRCode AS BSRCode, " &
                   " C.ChallanNo AS ChallanNo, " &
                   " C.DateOfDeposit AS DateOfChallan, " &
                   " C.MinorHead, " &
                   " COALESCE(T.UtilizedAmount,0) AS UtilizedAmount, " &
                   " C.TDS + COALESCE(C.Surcharge,0) + COALESCE(C.EduCess,0) - COALESCE(T.UtilizedAmount,0) AS BalanceAmount " &
                   "FROM " & strTable1 & " C " &
                   "LEFT JOIN ( " &
                   "   SELECT TagedChallanID, " &
                   "          SUM(TotalTDS) AS UtilizedAmount " &
                   "   FROM " & strTable2 & " " &
                   "  WHERE AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   "    AND ReturnType = '" & strReturnType & "' AND Quarter = '" & cboQuater.Text & "' " &
                   "   GROUP BY TagedChallanID " &
                   ") T ON C.ChallanID = T.TagedChallanID " &
                   "WHERE C.AssesseeNo = " & GalreRen_TDS.lnAssesseeNo & " " &
                   " AND C.ReturnType = '" & strReturnType & "' AND C.Quarter = '" & cboQuater.Text & "' AND C.FormType = '144' AND C.FY = '" & cboTY.Text & "' " &
                   "ORDER BY C.DateOfDeposit"

                    dtChallan = Connect.GetTable(strQuery)
                Else
                    GalreRen_TDS.ShowErrorMessage("Form 144 Table not found for selected quater.")
                End If
            End If
        End If

        ' Rows are bound only when something came back. Otherwise the grid keeps whatever it
        ' showed before.
        If dtChallan IsNot Nothing AndAlso dtChallan.Rows.Count > 0 Then
            sprChallan.DataSource = dtChallan
            GalreRen_TDS.ShowMessage("Data load successfully.")
            ' Calls the change handler directly so rows are shaded as soon as the data lands,
            ' without waiting for an edit. The handler reads neither argument, so passing Nothing
            ' does no harm.
            sprChallan_Change(Nothing, Nothing)
        Else
            GalreRen_TDS.ShowErrorMessage("Data not found")
        End If


    End Sub

    ''' <summary>
    ''' Takes the colour and background image from frmAssesseeIndex so this form and both panels
    ''' match the index screen, stretched to fill.
    ''' </summary>
    Private Sub frmChallanReport_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        ' Appends the assessee name to the form's own title. The label adds the TAN as read from
        ' the text box on frmAssesseeIndex.
        Me.Text = Me.Text & "- " & GalreRen_TDS.strAssesseeName
        lblDeductorName.Text = GalreRen_TDS.strAssesseeName & "   [" & frmAssesseeIndex.txtTAN.Text & "]"
    End Sub

    ''' <summary>
    ''' Exports whatever the grid currently holds through the shared GalreRen_TDS helper.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        GalreRen_TDS.ExportSpreadsheetToExcel(sprChallan)
    End Sub

    ''' <summary>
    ''' Marks challans that appear more than once. The key joins the trimmed text of columns 6, 8, 9
    ''' and 10 with "|"; in the query's column order these are ChallanAmount, BSRCode, ChallanNo and
    ''' the deposit date. For example, if rows 2 and 5 share a key, reaching row 5 colours both row
    ''' 5 and row 2 pink.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim dict As New Dictionary(Of String, Integer)
        ' NonEmptyRowCount bounds the scan, so empty rows past the last filled one are never read.
        For row As Integer = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            Dim key As String = Trim(sprChallan_Sheet1.Cells(row, 6).Text) & "|" & Trim(sprChallan_Sheet1.Cells(row, 8).Text) & "|" & Trim(sprChallan_Sheet1.Cells(row, 9).Text) & "|" & Trim(sprChallan_Sheet1.Cells(row, 10).Text)

            ' Skip rows that are blank
            If key.Replace("|", "") = "" Then Continue For

            ' A third copy of a key colours itself and the first row again. Earlier copies stay
            ' pink from their own pass.
            If dict.ContainsKey(key) Then
                sprChallan_Sheet1.Rows(row).BackColor = Color.LightPink
                sprChallan_Sheet1.Rows(dict(key)).BackColor = Color.LightPink
            Else

                ' Only the first row with each key is stored, so every later copy pairs with that
                ' first row.
                dict.Add(key, row)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shades each row green when column 13, BalanceAmount in the query's order, is above zero, and
    ''' resets every other row to transparent. For example, a balance of 2500 turns a row green,
    ''' while a fully used challan with balance 0 does not. The handler runs on each cell edit, so a
    ''' changed balance recolours at once. Because it repaints every row, it also clears or
    ''' overrides the pink marks from Button1_Click.
    ''' </summary>
    Private Sub sprChallan_Change(sender As Object, e As FarPoint.Win.Spread.ChangeEventArgs) Handles sprChallan.Change
        If sprChallan_Sheet1.NonEmptyRowCount > 0 Then
            For i As Int16 = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                ' Val reads the leading number of the cell value. Blank or non-numeric text gives
                ' 0, so such a row is treated as having no balance.
                If Val(sprChallan_Sheet1.Cells(i, 13).Value) > 0 Then
                    sprChallan_Sheet1.Rows(i).BackColor = Color.LightGreen
                Else
                    sprChallan_Sheet1.Rows(i).BackColor = Color.Transparent
                End If

            Next
        End If
    End Sub
End Class
