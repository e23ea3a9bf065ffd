' Builds a transaction-wise TDS summary for one assessee in a scratch table and shows it with
' per-PAN subtotals in a FarPoint grid. The click handler first empties TDS_TDSSummary. It then
' runs one INSERT ... SELECT for each of up to 32 ticked status cells, in a bracket-quoted or a
' backtick-quoted dialect chosen by blnIsMySql. The table is read back ordered by PAN, bound
' column by column to sprSectionWiseReport, and walked row by row to insert grey Total rows. The
' steps must run in that order, because the walk reads amounts from grid cells that exist only
' after binding.
Imports AldeTix.Connect
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Partial Public Class frmETDSReport
    Inherits Form

    ''' <summary>
    ''' Rebuilds TDS_TDSSummary for the assessee in lblAssesseeNo and the year in
    ''' frmAssesseeIndex.cboFY. It runs one INSERT ... SELECT for each ticked status cell whose
    ''' deductee table exists. It then binds the table to sprSectionWiseReport ordered by PAN and
    ''' inserts a grey Total row under each PAN group. A status cell that is empty compares as not
    ''' ticked.
    ''' </summary>
    Private Sub btnTransWise_Click(sender As Object, e As EventArgs) Handles btnTransWise.Click

        ' This report is shown in the section-wise grid, and the other report grid is hidden while
        ' it is visible.
        Me.sprReport.Visible = False
        ' Neither flag is set back later in this method, so sprReport stays hidden after the click
        ' finishes.
        Me.sprSectionWiseReport.Visible = True

        ' i is used later as the column index of the width loop and is reset before the subtotal
        ' walk. Its value carries no meaning from one of those uses to the other.
        Dim i As Integer = 0

        ' Hyphens in the chosen year become underscores because the year text is embedded in every
        ' per-year table name built below.
        Dim fy As String = frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' The summary table is emptied on every run, so only the rows inserted below are reported.
        ' Without this step, rows from an earlier assessee, year or selection would be added into
        ' the totals.
        Dim sql As String = "delete from TDS_TDSSummary"
        ' No Try block surrounds this delete or the inserts. An exception that RunSql lets through
        ' therefore ends the handler after the delete, with the summary table empty or only partly
        ' refilled and the grid not rebuilt.
        Connect.RunSql(sql)
        ' tbl holds the deductee table name for the block being run. Only the family prefix and
        ' the year text vary, so each family resolves to a single table for the chosen year.
        Dim tbl As String
        ' This branch quotes every table name in brackets. Here status rows 2 and 3 select 26Q
        ' Original and Revised, rows 0 and 1 select 24Q, rows 4 and 5 select 27Q, and rows 6 and 7
        ' select 27EQ. Columns 2 to 5 are Q1 to Q4.
        If blnIsMySql = False Then
            ' The 32 cell tests in this branch are independent Ifs, not an ElseIf chain. Any mix
            ' of families, return types and quarters can be ticked, and each ticked cell adds its
            ' own insert.
            If sprStatus_Sheet1.Cells(2, 2).Value = True Then
                ' For a year text with one hyphen, the name is this prefix followed by the two
                ' year parts joined by an underscore. An empty cboFY text leaves a name ending in
                ' a bare underscore, which the existence check then tests like any other name.
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                ' Only the deductee table's existence is checked, and a quarter whose table is
                ' missing is skipped without a message. The quarter's rows are taken from the year
                ' table, and their challans from TDS_ComputationChallan.
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' INSERT ... SELECT fills the target columns by position, not by the select
                    ' aliases. The ten values land as PAN, name, section, date, amount and tax,
                    ' then RateOfTDS into Quarter, challan number into ReturnType, challan date
                    ' into FormNo and branch code into BSRCode. The grid labels and bindings
                    ' depend on this order. The assessee number is spliced in unquoted, so
                    ' lblAssesseeNo must hold a plain number. The inner join drops deductions
                    ' whose TagedChallanID has no challan with that ChallanID and return type.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from [" + tbl + "] " _
                    & " as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo And deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " And challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " And challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' And deductee.ReturnType=challan.ReturnType And challan.ReturnType='Original' order by deductee.DeducteeName"
                    ' The rows are appended to whatever the earlier blocks of this click inserted.
                    ' The insert's row count is not read, so a quarter with no matching deductions
                    ' adds nothing and the report shows no sign of it.
                    Connect.RunSql(sql)
                End If
            End If
            ' Row 2, columns 3, 4 and 5 repeat the Q1 block for Q2, Q3 and Q4. Only the Quarter
            ' literal changes until Q4, whose insert is shorter in this branch.
            If sprStatus_Sheet1.Cells(2, 3).Value = True Then
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                ' Every quarter block re-checks the same year table. When that table is missing,
                ' each ticked 26Q cell is skipped in turn while the other families still run.
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' Worked example of the positional mapping: a deduction with AmountPaid 10000,
                    ' TotalTDS 1000 and Rate 10, tagged to challan number 501, becomes a summary
                    ' row with TotalPaymentMade 10000, TotalTDSDeducted 1000, Quarter 10 and
                    ' ReturnType 501. The deposit date goes into FormNo and the challan's BSRCode
                    ' into BSRCode.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from  [" + tbl + "]" _
                    & " as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    ' A deduction whose own ReturnType differs from that of the challan it is
                    ' tagged to matches neither this Original block nor the Revised one, so it
                    ' stays out of the report whichever cells are ticked.
                    Connect.RunSql(sql)
                End If
            End If
            ' Quarter is matched against the exact literal 'Q3'. A deductee row holding any other
            ' text in Quarter is picked up by none of the four quarter blocks.
            If sprStatus_Sheet1.Cells(2, 4).Value = True Then
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' With an inner join, the assessee, quarter and return-type tests in the ON
                    ' clause have the same effect a WHERE clause would have. Their placement
                    ' starts to matter only if the join type is changed to an outer join.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from  [" + tbl + "] as deductee" _
                    & " inner join [TDS_ComputationChallan] As challan On deductee.AssesseeNo=challan.AssesseeNo And deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " And challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " And challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3'" _
                    & " And deductee.ReturnType=challan.ReturnType And challan.ReturnType='Original' order by deductee.DeducteeName"
                    ' If two challan rows share this ChallanID, AssesseeNo and ReturnType, the
                    ' deduction is inserted once for each matching challan. Its amount and tax
                    ' then count once per copy in the PAN's Total.
                    Connect.RunSql(sql)
                End If
            End If
            ' For 26Q Q4, this branch uses the nine-column insert while the MySQL branch uses the
            ' ten-column one. The Rate of TDS cell for these rows therefore depends on blnIsMySql.
            If sprStatus_Sheet1.Cells(2, 5).Value = True Then
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' This insert names nine target columns without Quarter, and it selects no
                    ' rate. Quarter stays empty for these rows, while the challan number, date and
                    ' branch code still land in ReturnType, FormNo and BSRCode.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from  [" + tbl + "] As deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    ' The nine selected values and the nine targets still line up one to one.
                    ' Adding the rate back would need Quarter placed in the target list at the
                    ' same relative position as in the Q1 to Q3 blocks.
                    Connect.RunSql(sql)
                End If
            End If

            '--26Q Revised

            'Q1
            If sprStatus_Sheet1.Cells(3, 2).Value = True Then
                ' Revised rows come from the same deductee and challan tables as Original rows;
                ' only the ReturnType filter differs. Ticking both for one quarter reports both
                ' sets, one after the other, under the same PANs.
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                ' These Revised blocks test the same name as the Original ones. A missing 26Q year
                ' table therefore drops both rows of the family together.
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' Apart from the 'Revised' literal, this statement matches the Original Q1
                    ' block in its column lists, join keys and ordering. A column change made
                    ' there has to be repeated here and in the backtick branch.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from [" + tbl + "] " _
                    & " as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo And deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " And challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " And challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' And deductee.ReturnType=challan.ReturnType And challan.ReturnType='Revised' order by deductee.DeducteeName"
                    ' A PAN ticked under both Original and Revised for a quarter gets rows from
                    ' both, and its Total adds them together. For example, Original 1000/100 plus
                    ' Revised 1200/120 gives a Total of 2200/220.
                    Connect.RunSql(sql)
                End If
            End If
            'Q2
            If sprStatus_Sheet1.Cells(3, 3).Value = True Then
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                ' CheckTableExist runs once per ticked cell even though every 26Q block asks about
                ' the same table, so ticking all eight 26Q cells makes eight identical checks.
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' The select list and the target list must keep ten entries each. If one side
                    ' loses an entry, the counts differ and the database rejects the whole insert,
                    ' so none of that quarter's rows arrive.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from  [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    ' Blocks run strictly in the order they appear, each as its own statement.
                    ' This method opens no transaction around them, so an error in one block
                    ' leaves the rows from earlier blocks in place.
                    Connect.RunSql(sql)
                End If
            End If
            'Q3
            If sprStatus_Sheet1.Cells(3, 4).Value = True Then
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' Both sides of the join are held to the label's assessee. Rows for other
                    ' assessees in the same year table are excluded even when their challan IDs
                    ' coincide with this assessee's.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] As challan On deductee.AssesseeNo=challan.AssesseeNo And deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " And challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " And challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3' And deductee.ReturnType=challan.ReturnType And challan.ReturnType='Revised' order by deductee.DeducteeName"
                    ' An empty lblAssesseeNo would leave the text reading "deductee.AssesseeNo=
                    ' And", which is not valid SQL. So that block inserts nothing.
                    Connect.RunSql(sql)
                End If
            End If
            'Q4
            If sprStatus_Sheet1.Cells(3, 5).Value = True Then
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then

                    ' Like Original Q4, Revised Q4 here selects no rate and names nine targets, so
                    ' these rows also leave Quarter unfilled.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from  [" + tbl + "] As deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If

            End If


            '24Q Original
            'Q1
            If sprStatus_Sheet1.Cells(0, 2).Value = True Then
                ' 24Q Original, from status row 0. The 24Q year table has employee
                ' columns, which are mapped into the summary layout by aliases.
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                ' The salary table is checked under its own name. A year that has a 26Q table but
                ' no 24Q table still reports its 26Q rows.
                If GalreRen_TDS.CheckTableExist(tbl) Then

                    ' 24Q rows carry no rate. Nine values fill PAN through BSRCode, skipping
                    ' Quarter, so the rate column shows empty for employees. The challan link here
                    ' is deductee.TagedChallanID against challan.ChallanID, and the columns are mapped by
                    ' aliases into the same positions as the 26Q rows.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode" _
                    & " from  [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.EmployeeName"
                    ' The tax value here comes from the salary table's TotalTaxDeducted column,
                    ' not from TotalTDS as in the other families. A rename in that table therefore
                    ' affects only the 24Q blocks.
                    Connect.RunSql(sql)
                End If
            End If
            'Q2
            If sprStatus_Sheet1.Cells(0, 3).Value = True Then
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' Q2 to Q4 for 24Q Original differ from Q1 only in the Quarter literal. All
                    ' four put the employee name into DeducteeName, so the grid's Deductee Name
                    ' column shows employees for these rows.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.EmployeeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q3
            If sprStatus_Sheet1.Cells(0, 4).Value = True Then
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.EmployeeName"
                    ' Each quarter adds separate rows, so an employee with salary deductions in
                    ' two quarters has two rows in one PAN group. With 30000/3000 in each quarter,
                    ' the group's Total reads 60000/6000.
                    Connect.RunSql(sql)
                End If
            End If
            'Q4
            If sprStatus_Sheet1.Cells(0, 5).Value = True Then
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.EmployeeName"
                    Connect.RunSql(sql)
                End If
            End If


            '24Q Revised
            'Q1
            If sprStatus_Sheet1.Cells(1, 2).Value = True Then
                ' 24Q Revised, from status row 1. These are the same tables as 24Q Original,
                ' keeping only rows whose ReturnType is Revised on both sides.
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then


                    ' The nine names in this target list match the nine selected values.
                    ' ReturnType in that list receives challan.ChallanNo, not the return type that
                    ' the join tests.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                      & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                      & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.EmployeeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q2
            If sprStatus_Sheet1.Cells(1, 3).Value = True Then
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then


                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                      & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                      & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.EmployeeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q3
            If sprStatus_Sheet1.Cells(1, 4).Value = True Then
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then


                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                      & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                      & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.EmployeeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q4
            If sprStatus_Sheet1.Cells(1, 5).Value = True Then
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then


                    ' These nine names leave out Quarter. For salary rows, the Rate of TDS column
                    ' therefore shows whatever the summary table gives a column that an insert
                    ' does not name.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                      & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                      & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.EmployeeName"
                    Connect.RunSql(sql)
                End If
            End If

            '27Q Original
            'Q1
            If sprStatus_Sheet1.Cells(4, 2).Value = True Then
                ' 27Q Original, from status row 4. The challan table's own ChallanNo and
                ' BankBranchCode columns are used, with the same ten-column positional mapping as
                ' 26Q Q1 to Q3, so the rate lands in Quarter.
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy
                ' The non-resident table is tested on its own, so a missing table here affects
                ' only the 27Q cells in status rows 4 and 5.
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' Unlike 26Q in this branch, 27Q keeps the ten-column insert for all four
                    ' quarters, so every 27Q row carries its rate into Quarter.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q2
            If sprStatus_Sheet1.Cells(4, 3).Value = True Then
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' The select reads DeducteeName, TDSSection, AmountPaid, TotalTDS and Rate by
                    ' those exact names. The non-resident year table must have the same column
                    ' names as the 26Q table for this insert to run.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q3
            If sprStatus_Sheet1.Cells(4, 4).Value = True Then
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    ' The ON clause compares challan.ChallanID with deductee.TagedChallanID. A
                    ' null TagedChallanID equals nothing in SQL, so a deduction with no tagged
                    ' challan is dropped by the inner join as well.
                    Connect.RunSql(sql)
                End If
            End If
            'Q4
            If sprStatus_Sheet1.Cells(4, 5).Value = True Then
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from  " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & "and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If

            '27Q Revised
            'Q1
            If sprStatus_Sheet1.Cells(5, 2).Value = True Then
                ' 27Q Revised, from status row 5. This uses the same tables as 27Q Original,
                ' filtered on ReturnType Revised.
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' Revised 27Q rows use the same ten-column mapping, so their rates show in
                    ' Rate of TDS next to any Original rows for the same PAN.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q2
            If sprStatus_Sheet1.Cells(5, 3).Value = True Then
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q3
            If sprStatus_Sheet1.Cells(5, 4).Value = True Then
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' A 27Q deduction lands in the Original or the Revised block according to its
                    ' own ReturnType. Ticking only one of status rows 4 and 5 leaves the other set
                    ' out.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q4
            If sprStatus_Sheet1.Cells(5, 5).Value = True Then
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from  " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & "and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If

            '27EQ TCS Original
            'Q1
            If sprStatus_Sheet1.Cells(6, 2).Value = True Then
                ' 27EQ collection data is mapped into the TDS layout. Party PAN and name go to PAN
                ' and name, collection code to section, collected tax to deducted tax, and
                ' collection rate into Quarter. Status row 6 selects Original.
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy
                ' The TCS year table is tested under its own name. When it is missing, only the
                ' 27EQ cells in status rows 6 and 7 add nothing.
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' The collected tax fills TotalTDSDeducted, so the Total rows add deducted and
                    ' collected tax together in column 5 when a PAN appears under both.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    ' TCS rows land in the same columns as deduction rows and sort into the same
                    ' PAN groups. Nothing in the grid marks a row as collected rather than
                    ' deducted.
                    Connect.RunSql(sql)
                End If
            End If
            'Q2
            If sprStatus_Sheet1.Cells(6, 3).Value = True Then
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from  " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    ' Q2 to Q4 of 27EQ Original change only the Quarter literal, and each ticked
                    ' quarter adds its rows independently of the others.
                    Connect.RunSql(sql)
                End If
            End If
            'Q3
            If sprStatus_Sheet1.Cells(6, 4).Value = True Then
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from  " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q4
            If sprStatus_Sheet1.Cells(6, 5).Value = True Then
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If

            '27EQ TCS Revised
            'Q1
            If sprStatus_Sheet1.Cells(7, 2).Value = True Then
                ' 27EQ Revised, from status row 7. This uses the same tables as 27EQ Original,
                ' filtered on ReturnType Revised.
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' Revised TCS rows reuse the Original TCS mapping unchanged, with the rate
                    ' again written into Quarter.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q2
            If sprStatus_Sheet1.Cells(7, 3).Value = True Then
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from  " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q3
            If sprStatus_Sheet1.Cells(7, 4).Value = True Then
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from  " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q4
            If sprStatus_Sheet1.Cells(7, 5).Value = True Then
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from " _
                    & " [" + tbl + "] as deductee inner join [TDS_ComputationChallan] as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    ' This is the last insert of the bracket branch. Control then goes straight to
                    ' rebuilding the grid, so every ticked cell's rows are already in the table
                    ' when the read runs.
                    Connect.RunSql(sql)
                End If
            End If

        Else


            '--26Q Original
            'Q1
            If sprStatus_Sheet1.Cells(2, 2).Value = True Then
                ' In the MySQL branch, the deductee table is quoted with backticks and the challan
                ' table name is left bare. Status rows 2 and 3 select 26Q Original and
                ' Revised, and rows 0 and 1 select 24Q. Rows 4 to 7 select 27Q and 27EQ, as above.
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                ' The existence check receives the name without backticks. The quoting appears
                ' only where the name is spliced into the SQL text.
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' The backticks quote the deductee table for MySQL, while the challan table
                    ' name is bare.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    ' Apart from the quoting, this statement matches the bracketed 26Q Q1 block.
                    ' The two branches are kept in step by hand, so a change to the column lists
                    ' or join keys of one belongs in the other too.
                    Connect.RunSql(sql)
                End If
            End If
            'Q2
            If sprStatus_Sheet1.Cells(2, 3).Value = True Then
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    ' blnIsMySql selects exactly one branch, so each ticked cell runs one insert
                    ' per click, never both dialects.
                    Connect.RunSql(sql)
                End If
            End If
            'Q3
            If sprStatus_Sheet1.Cells(2, 4).Value = True Then
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q4
            If sprStatus_Sheet1.Cells(2, 5).Value = True Then
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' This Q4 insert names all ten target columns and carries RateOfTDS into
                    ' Quarter, like Q1 to Q3.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    ' With the ten-column Q4 insert, 26Q Q4 rows from this branch show their rate
                    ' under Rate of TDS, which the same rows from the bracket branch do not.
                    Connect.RunSql(sql)
                End If
            End If


            '--26Q Revised

            'Q1
            If sprStatus_Sheet1.Cells(3, 2).Value = True Then
                ' 26Q Revised, from status row 3. This uses the same tables as 26Q
                ' Original, keeping only rows whose ReturnType is Revised on both sides.
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q2
            If sprStatus_Sheet1.Cells(3, 3).Value = True Then
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q3
            If sprStatus_Sheet1.Cells(3, 4).Value = True Then
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q4
            If sprStatus_Sheet1.Cells(3, 5).Value = True Then
                tbl = "TDSForm140_NonSalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' Revised Q4 in this branch also uses ten columns, so every 26Q row shows a
                    ' rate when blnIsMySql is True.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If


            '24Q Original
            'Q1
            If sprStatus_Sheet1.Cells(0, 2).Value = True Then
                ' 24Q Original, from status row 0. There are nine target columns
                ' without Quarter, so no rate is shown for these rows.
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then

                    ' The 24Q inserts use nine columns in both branches, so salary rows never
                    ' carry a rate, whichever dialect runs.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode" _
                    & " from `" + tbl + "` as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.EmployeeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q2
            If sprStatus_Sheet1.Cells(0, 3).Value = True Then
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' EmployeeName and TotalTaxDeducted are mapped by position here exactly as in
                    ' the bracket branch.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.EmployeeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q3
            If sprStatus_Sheet1.Cells(0, 4).Value = True Then
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.EmployeeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q4
            If sprStatus_Sheet1.Cells(0, 5).Value = True Then
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.EmployeeName"
                    Connect.RunSql(sql)
                End If
            End If


            '24Q Revised
            'Q1
            If sprStatus_Sheet1.Cells(1, 2).Value = True Then
                ' 24Q Revised, from status row 1. This uses the same tables as 24Q
                ' Original, filtered on ReturnType Revised.
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then


                    ' Revised 24Q here follows the bracket branch's mapping exactly, with
                    ' ChallanNo landing in the ReturnType column.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                      & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                      & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.EmployeeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q2
            If sprStatus_Sheet1.Cells(1, 3).Value = True Then
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then


                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                      & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                      & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.EmployeeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q3
            If sprStatus_Sheet1.Cells(1, 4).Value = True Then
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then


                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                      & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                      & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.EmployeeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q4
            If sprStatus_Sheet1.Cells(1, 5).Value = True Then
                tbl = "TDSForm138_SalaryTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then

                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " _
                      & " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTaxDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                      & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.EmployeeName"
                    Connect.RunSql(sql)
                End If
            End If

            '27Q Original
            'Q1
            If sprStatus_Sheet1.Cells(4, 2).Value = True Then
                ' 27Q Original, from status row 4. It uses the same ten-column positional mapping
                ' as 26Q, with the challan's ChallanNo and BankBranchCode.
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' In this branch, too, 27Q carries the rate into Quarter for all four
                    ' quarters.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q2
            If sprStatus_Sheet1.Cells(4, 3).Value = True Then
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q3
            If sprStatus_Sheet1.Cells(4, 4).Value = True Then
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from  `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q4
            If sprStatus_Sheet1.Cells(4, 5).Value = True Then
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If

            '27Q Revised
            'Q1
            If sprStatus_Sheet1.Cells(5, 2).Value = True Then
                ' 27Q Revised, from status row 5. This uses the same tables as 27Q Original,
                ' filtered on ReturnType Revised.
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q2
            If sprStatus_Sheet1.Cells(5, 3).Value = True Then
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q3
            If sprStatus_Sheet1.Cells(5, 4).Value = True Then
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from  `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q4
            If sprStatus_Sheet1.Cells(5, 5).Value = True Then
                tbl = "TDSForm144_NonResidentTDSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If

            '27EQ TCS Original
            'Q1
            If sprStatus_Sheet1.Cells(6, 2).Value = True Then
                ' 27EQ Original, from status row 6. Party and collection columns are renamed into
                ' the TDS layout, and the collection rate lands in Quarter.
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    ' TCS rows are read from the TCS year table by the same column names used for
                    ' 26Q, so they map into the same ten summary positions.
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q2
            If sprStatus_Sheet1.Cells(6, 3).Value = True Then
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q3
            If sprStatus_Sheet1.Cells(6, 4).Value = True Then
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q4
            If sprStatus_Sheet1.Cells(6, 5).Value = True Then
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy
                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If

            '27EQ TCS Revised
            'Q1
            If sprStatus_Sheet1.Cells(7, 2).Value = True Then
                ' 27EQ Revised, from status row 7. This uses the same tables as 27EQ Original,
                ' filtered on ReturnType Revised.
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q1' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q2
            If sprStatus_Sheet1.Cells(7, 3).Value = True Then
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q2' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q3
            If sprStatus_Sheet1.Cells(7, 4).Value = True Then
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q3' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    Connect.RunSql(sql)
                End If
            End If
            'Q4
            If sprStatus_Sheet1.Cells(7, 5).Value = True Then
                tbl = "TDSForm143_NonSalaryTCSTransaction_" & fy

                If GalreRen_TDS.CheckTableExist(tbl) Then
                    sql = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " _
                    & " select deductee.PAN as PAN,deductee.DeducteeName as deducteeName,deductee.TDSSection as SectionCode,deductee.DeductionDate as DateOfTDS,deductee.AmountPaid as AmountOfPayment,deductee.TotalTDS as TotalTaxDeducted,deductee.Rate as RateOfTDS,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan,challan.BSRCode as BankBranchCode from `" + tbl + "`" _
                    & " as deductee inner join TDS_ComputationChallan as challan on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.AssesseeNo=" & Me.lblAssesseeNo.Text & " and challan.ChallanID=deductee.TagedChallanID and deductee.Quarter='Q4' and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised' order by deductee.DeducteeName"
                    ' This is the last insert of the MySQL branch. Control then falls through to
                    ' the grid code, which both dialects share.
                    Connect.RunSql(sql)
                End If
            End If

        End If


        ' Setting the counts to 0 before the new values clears the columns and rows left from a
        ' previous run. The 10 rows remain only when no data gets bound.
        sprSectionWiseReport_Sheet1.ColumnCount = 0
        ' Eleven columns hold the ten bound summary fields plus hidden column 6. Another bound
        ' field would need a higher count here, a label and its own BindDataColumn call.
        sprSectionWiseReport_Sheet1.ColumnCount = 11
        sprSectionWiseReport_Sheet1.RowCount = 0
        sprSectionWiseReport_Sheet1.RowCount = 10

        ' Display order comes only from this ORDER BY, because the ORDER BY clauses on the inserts
        ' do not fix the order in which rows are read back. Within one PAN, rows appear in
        ' whatever order the database returns them. The subtotal walk below relies only on equal
        ' PANs being adjacent.
        sql = "select * from TDS_TDSSummary order by PAN"
        ' select * returns every TDS_TDSSummary column, including any that no insert names. Only
        ' the ten named in the BindDataColumn calls are shown.
        Dim tblreport As DataTable
        ' GetTable loads the whole sorted summary before any grid work, so the grid sees the table
        ' as it stood after the last insert.
        tblreport = GetTable(sql)

        ' These labels describe the values the inserts actually put into each summary column.
        ' Quarter carries the rate, ReturnType the challan number, FormNo the challan or deposit
        ' date, and BSRCode the branch code.
        sprSectionWiseReport_Sheet1.Columns(0).Label = "PAN" '0
        sprSectionWiseReport_Sheet1.Columns(1).Label = "Deductee Name" '1
        sprSectionWiseReport_Sheet1.Columns(2).Label = "Section Code" '2
        ' Payment Date shows the DeductionDate that the inserts copy into PaymentDate.
        sprSectionWiseReport_Sheet1.Columns(3).Label = "Payment Date" '3
        ' Amount Paid is the AmountPaid value of each source row. It is the column the subtotal
        ' walk adds into Amt.
        sprSectionWiseReport_Sheet1.Columns(4).Label = "Amount Paid" '4
        ' TDS Deducted holds TotalTDS, or TotalTaxDeducted for 24Q rows. It is the column the
        ' subtotal walk adds into Amt1.
        sprSectionWiseReport_Sheet1.Columns(5).Label = "TDS Deducted" '5
        ' Column 6 is never bound and stays hidden. The bound columns therefore keep positions 7
        ' to 10, which the labels and the BindDataColumn calls use.
        sprSectionWiseReport_Sheet1.Columns(6).Visible = False '6
        sprSectionWiseReport_Sheet1.Columns(7).Label = "Rate of TDS" '7
        sprSectionWiseReport_Sheet1.Columns(8).Label = "Challan No." '8
        sprSectionWiseReport_Sheet1.Columns(9).Label = "Date Of Deposite" '9
        sprSectionWiseReport_Sheet1.Columns(10).Label = "BSR Code" '10

        ' With no summary rows, nothing is bound. The sheet keeps its empty rows, and the walk
        ' below then only appends one blank row.
        If tblreport.Rows.Count > 0 Then
            ' Auto-generation is turned off before DataSource is set. That keeps the 11 labelled
            ' columns, and BindDataColumn alone decides which summary column shows in which grid
            ' column.
            sprSectionWiseReport_Sheet1.AutoGenerateColumns = False
            sprSectionWiseReport_Sheet1.DataSource = tblreport
            ' With data auto-sizing off, column widths come only from the loop and the three fixed
            ' widths below.
            sprSectionWiseReport_Sheet1.DataAutoSizeColumns = False

            ' Preferred widths are taken for columns 3 onward. Columns 0 to 2 are then given fixed
            ' widths instead.
            For i = 3 To sprSectionWiseReport_Sheet1.Columns.Count - 1
                ' GetPreferredWidth measures what each column currently shows, so these widths fit
                ' this run's bound data. Hidden column 6 is measured too but stays hidden.
                sprSectionWiseReport_Sheet1.Columns(i).Width = sprSectionWiseReport_Sheet1.Columns(i).GetPreferredWidth
            Next
            sprSectionWiseReport_Sheet1.Columns(0).Width = 90
            ' The name column is fixed at 200. It relies on the wrapping text type set below, so
            ' long names wrap within it instead of widening it.
            sprSectionWiseReport_Sheet1.Columns(1).Width = 200
            ' Column 2 also carries the word Total on subtotal rows, and its 270 width is fixed
            ' whatever the length of the section codes.
            sprSectionWiseReport_Sheet1.Columns(2).Width = 270


            ' Binding is by summary-table column name. Each index here must match the label set
            ' for it above, and index 6 is skipped on purpose to match the hidden column.
            sprSectionWiseReport_Sheet1.BindDataColumn(0, "PAN")
            sprSectionWiseReport_Sheet1.BindDataColumn(1, "DeducteeName")
            sprSectionWiseReport_Sheet1.BindDataColumn(2, "SectionCode")
            sprSectionWiseReport_Sheet1.BindDataColumn(3, "PaymentDate")
            sprSectionWiseReport_Sheet1.BindDataColumn(4, "TotalPaymentMade")
            sprSectionWiseReport_Sheet1.BindDataColumn(5, "TotalTDSDeducted")
            ' Binding Quarter to column 7 is what puts the rate under Rate of TDS. For example, a
            ' 26Q row whose insert wrote 10 into Quarter shows 10 here.
            sprSectionWiseReport_Sheet1.BindDataColumn(7, "Quarter")
            sprSectionWiseReport_Sheet1.BindDataColumn(8, "ReturnType")
            sprSectionWiseReport_Sheet1.BindDataColumn(9, "FormNo")
            sprSectionWiseReport_Sheet1.BindDataColumn(10, "BSRCode")

            ' A single TextCellType instance is assigned to several columns, so any property later
            ' set on it changes all of them at once.
            Dim txtChallanNo As New FarPoint.Win.Spread.CellType.TextCellType
            txtChallanNo.WordWrap = True
            txtChallanNo.Multiline = True


            ' One wrapping, multi-line text cell type is shared by the BSR code, PAN and name
            ' columns. Always-merge on PAN and name shows a group's repeated values as one cell.
            sprSectionWiseReport_Sheet1.Columns(10).CellType = txtChallanNo
            sprSectionWiseReport_Sheet1.Columns(0).CellType = txtChallanNo
            sprSectionWiseReport_Sheet1.Columns(1).CellType = txtChallanNo
            sprSectionWiseReport_Sheet1.Columns(1).MergePolicy = MergePolicy.Always
            ' For example, three rows for PAN A under one name show as one tall PAN cell and one
            ' tall name cell.
            sprSectionWiseReport_Sheet1.Columns(0).MergePolicy = MergePolicy.Always

        End If
        i = 0
        ' str holds the trimmed PAN of row j, but the next row's PAN is compared as it stands.
        ' PANs that differ only by surrounding spaces therefore count as different groups.
        Dim str As String = ""
        ' Amt and Amt1 are running sums of columns 4 and 5 for the current group. Both start at 0
        ' and are cleared after each Total.
        Dim Amt, Amt1 As Double
        ' j is the grid row being read. It advances by 1 inside a group and by 2 past a newly
        ' inserted Total.
        Dim j As Long
        ' flg stays True until the single trailing blank row has been appended after the last data
        ' row.
        Dim flg As Boolean = True
        j = 0


        ' r is the index of the last filled row, and it is -1 when nothing was bound. Each
        ' inserted Total row pushes the later rows down by one, so r is raised with every insert
        ' to keep pointing at the last data row.
        Dim r As Long = sprSectionWiseReport_Sheet1.NonEmptyRowCount - 1
        ' Worked example: PAN A has rows of 1000/100 and 500/50 at rows 0 and 1, and PAN B has
        ' 2000/200 at row 2, so r = 2. At j=0, A is followed by A, so 1000/100 goes into the sums.
        ' At j=1, B follows, so 500/50 is added and a Total of 1500/150 is inserted at row 2,
        ' giving j=3 and r=3. At j=3 the walk has reached r, so a blank row 4 is appended and B's
        ' Total of 2000/200 is written into it. Then j=5 and r=4, and the next pass exits.
        Do Until j > r + 1
            'Findout affected Row Group wise
            If j >= r Then
                ' While flg is True, j never passes r, because a Total step adds 2 to j and 1 to r
                ' from a point where j was below r. So the first time j reaches r it sits on the
                ' last data row. When nothing was bound, r is -1 and the blank row goes under row
                ' 0.
                If flg = True Then
                    sprSectionWiseReport_Sheet1.AddRows(j + 1, 1)
                    flg = False
                Else
                    ' Reaching r again means the trailing blank row is already in place and every
                    ' data row has been summed, so the walk stops here instead of adding another
                    ' row.
                    Exit Do
                End If

            End If

            ' The PAN in column 0 is the group key. Cells(j + 1, 0) always exists here, because a
            ' blank row is appended before j passes the last data row.
            str = Trim(sprSectionWiseReport_Sheet1.Cells(j, 0).Text)

            ' Rows arrive ordered by PAN, so a non-empty PAN that differs from the next row's PAN
            ' is the last row of its group. A row with a blank PAN never closes a group, and its
            ' amounts roll into the next Total that is written.
            If str <> sprSectionWiseReport_Sheet1.Cells(j + 1, 0).Text And str <> "" Then

                ' The group's last row is added to the sums before its Total is written, so the
                ' Total includes it.
                Amt = Amt + Val(sprSectionWiseReport_Sheet1.Cells(j, 4).Value)
                Amt1 = Amt1 + Val(sprSectionWiseReport_Sheet1.Cells(j, 5).Value)

                ' Once the trailing blank row exists, flg is False and the last Total is written
                ' into that row instead of inserting another.
                If flg = True Then
                    sprSectionWiseReport_Sheet1.AddRows(j + 1, 1)
                End If
                ' The Total row leaves columns 0 and 1 blank. Because those columns merge only
                ' equal neighbours, this also keeps the row apart from the merged PAN and name
                ' cells above it.
                sprSectionWiseReport_Sheet1.Cells(j + 1, 2).Text = "Total"
                ' CShort throws OverflowException once j + 1 passes 32767, so this row colouring
                ' bounds the report's length.
                sprSectionWiseReport_Sheet1.Rows(CShort(j + 1)).BackColor = Color.FromArgb(&HE0, &HE0, &HE0)
                ' Amt and Amt1 are Doubles, so the Total cells receive Double values whatever
                ' numeric type the bound amounts had.
                sprSectionWiseReport_Sheet1.Cells(j + 1, 4).Value = Amt
                sprSectionWiseReport_Sheet1.Cells(j + 1, 5).Value = Amt1

                Amt = 0
                Amt1 = 0
                ' Step over the group's last row and the Total just inserted. r grows by one for
                ' the added row, so the exit test still finds the end.
                j = j + 2
                r = r + 1

            Else
                ' Rows inside a group, and rows with a blank PAN, only add to the running sums of
                ' amount (column 4) and tax (column 5).
                Amt = Amt + Val(sprSectionWiseReport_Sheet1.Cells(j, 4).Value)
                ' Val turns the cell value into a Double. If a cell holds text, Val reads only its
                ' leading number, so "1,500" adds 1 rather than 1500.
                Amt1 = Amt1 + Val(sprSectionWiseReport_Sheet1.Cells(j, 5).Value)
                j = j + 1
            End If
        Loop
    End Sub

End Class
