' Builds a transaction list of deductions and collections for the assessee shown on the form and
' the year chosen on frmAssesseeIndex, grouped by PAN with a subtotal under each group. The click
' handler empties TDS_TDSSummary and then runs one INSERT ... SELECT for each ticked status-grid
' cell whose year table exists. Each insert joins one year table of deductee or collectee rows to
' the challan table, with the quoting style chosen by blnIsMySql. The handler then reads the
' summary table back sorted by PAN, binds ten of its columns to sprSectionWiseReport by index, and
' walks the bound rows to insert shaded Total rows. The summary table is the only thing passed
' from the insert phase to the display phase, so the delete has to come first and the read has to
' come last.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread.CellType
Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread
Imports Microsoft.VisualBasic.FileIO
Imports RestSharp
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Net.WebRequestMethods
Imports Newtonsoft.Json
Imports FarPoint.Excel
Imports DateTimePicker = System.Windows.Forms.DateTimePicker
Imports FarPoint.Win.Spread.CellType.TextCellType
Imports System.Drawing

Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

#Region "BUTTON EVENTS"

    ''' <summary>
    ''' Builds the per-PAN report. It first empties TDS_TDSSummary. Then, for every ticked cell in
    ''' the status grid, it copies that form and quarter's deductee rows, joined to their challan
    ''' rows, into the summary table. Finally it loads the table into sprSectionWiseReport and
    ''' inserts a grey Total row after each PAN group. In the status grid, columns 2 to 5 are Q1 to
    ''' Q4. Each form owns two rows, as the grid labels them: the first is Original and the second
    ''' is Revised.
    ''' </summary>
    Private Sub btnTransWise_Click(sender As Object, e As EventArgs) Handles btnTransWise.Click
        ' Query holds one statement at a time: first the delete, then each block's insert, then
        ' the final select. Each assignment replaces the previous text before it is run.
        Dim Query As String
        Dim Rsts As DataTable
        ' TDSSumTable holds the year table name for the block being run. Every block sets it again
        ' before checking it, so no block depends on what an earlier block left in it.
        Dim TDSSumTable As String
        ' i is the column index for the auto-width loop further down.
        Dim i As Integer

        ' The section grid is shown before any data is loaded. sprReport stays hidden from here
        ' on, whatever the queries return.
        sprReport.Visible = False
        sprSectionWiseReport.Visible = True

        ' FY is read once from the other form's combo box and added to the end of every year table
        ' name. The year selected there when the button is clicked therefore decides which tables
        ' are read.
        Dim FY As String
        ' The returns keep each form's rows in one table per year (the year as it stands, so the
        ' names are quoted), the quarter in its Quarter column, and their challans in
        ' TDS_ComputationChallan, to which the rows are tagged by TagedChallanID. Both are read
        ' under the column names the statements below use.
        FY = frmAssesseeIndex.cboFY.Text
        ' This select list is shared by the Form 26Q and Form 27Q blocks, and each block adds its
        ' own From and Where. The outer selects refer to these aliases exactly as written here,
        ' DudecteePAN and DudecteeName included. Renaming an alias means editing every block that
        ' reads it, in both quoting parts.
        Dim str26QColumns As String = "Select AssesseeNo, ReturnType, PAN As DudecteePAN, DeducteeName As DudecteeName, TDSSection As SectionCode, DeductionDate As DateOfTDS, AmountPaid As AmountOfPayment, TotalTDS As TotalTaxDeducted, Rate As RateOfTDS, TagedChallanID As ChallanRowNo"
        ' No rate column is selected for Form 24Q. PAN and EmployeeName keep their own names, and
        ' TagedChallanID is exposed as ChallanNo, which is the key the Form 24Q joins compare with
        ' challan.SrNo.
        Dim str24QColumns As String = "Select AssesseeNo, ReturnType, PAN, EmployeeName, TDSSection As SectionCode, DeductionDate As DateOfDeduction, AmountPaid, TotalTDS As TotalTDSDeducted, TagedChallanID As ChallanNo"
        ' This list has the same ten-field shape as the Form 26Q list, but uses collection names:
        ' PartyPAN, PartyName, CollectionCode, DateOfTCS, TotalTaxCollected and RateOfTCS. They
        ' are read from the same source column names in the TCS year table.
        Dim str27EQColumns As String = "Select AssesseeNo, ReturnType, PAN As PartyPAN, DeducteeName As PartyName, TDSSection As CollectionCode, DeductionDate As DateOfTCS, AmountPaid As AmountOfPayment, TotalTDS As TotalTaxCollected, Rate As RateOfTCS, TagedChallanID As ChallanRowNo"
        ' The parentheses make this a derived table that can follow "inner join". It repeats
        ' source columns under several names so that each form's outer select finds its own:
        ' ChallanNo appears twice, DateOfDeposit twice and BSRCode three times. The table itself
        ' is not filtered; the assessee and return type filters are applied in each join's ON
        ' clause.
        Dim strChallanTable As String = "(Select AssesseeNo, ReturnType, ChallanID As SrNo, ChallanNo, ChallanNo As ChallanDDOSNo, DateOfDeposit, DateOfDeposit As DateOfChallan, BSRCode, BSRCode As BankBranchCode, BSRCode As BankBranchCodeReceiptNo From TDS_ComputationChallan)"

        ' Val reads only the leading number, so the label is reduced to a plain number: "12" stays
        ' "12", and a blank or non-numeric label gives "0". The value is spliced unquoted into
        ' every join below, so it has to stay numeric.
        Dim strAssesseeNo As String = CStr(Val(lblAssesseeNo.Text))

        ' The whole summary table is emptied, not just this assessee's rows. Without this, a
        ' second click would append a second copy of every row and double every Total.
        Query = "delete from TDS_TDSSummary"
        ' The delete runs before any tick is read. If no cell is ticked, or no ticked cell finds
        ' its year table, the summary table stays empty and the grid shows only blank rows.
        RunSql(Query)
        ' There are two copies of the same extraction. This one quotes table names with square
        ' brackets, the Else part with backticks. In both, rows 0–1 are Form 24Q, rows 2–3 are
        ' Form 26Q, rows 4–5 are Form 27Q and rows 6–7 are Form 27EQ. Any change to one copy has
        ' to be mirrored in the other.
        If Not blnIsMySql Then
            ' Cell (2,2): Form 26Q, Q1, Original. A cell that was never ticked holds Nothing,
            ' which does not equal True, so its block is skipped.
            If sprStatus_Sheet1.Cells(2, 2).Value = True Then
                ' The same Form 26Q name is rebuilt in each of the eight Form 26Q blocks of this
                ' part. Each block therefore stands alone and can be dropped or moved without
                ' touching its neighbours.
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                ' Only the deductee table's existence is checked. The query also reads
                ' TDS_ComputationChallan, which the return forms create with their challans.
                If CheckTableExist(TDSSumTable) = True Then
                    ' INSERT ... SELECT fills columns by position; the aliases in the select list
                    ' play no part. The ten selected values land in PAN, DeducteeName,
                    ' SectionCode, PaymentDate, TotalPaymentMade, TotalTDSDeducted, Quarter,
                    ' ReturnType, FormNo and BSRCode, in that order. As a result, Quarter holds
                    ' the TDS rate, ReturnType holds the challan DDO serial number, FormNo holds
                    ' the challan date, and BSRCode holds the bank branch code. The grid headings
                    ' further down read these columns in exactly that sense. The inner join drops
                    ' any deductee row whose ChallanRowNo matches no challan SrNo. The two
                    ' ReturnType conditions together keep only rows marked Original on both sides.
                    ' The ORDER BY does not decide the order in which rows are read back; the
                    ' final read sorts by PAN.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo And deductee.AssesseeNo=" + strAssesseeNo + " And challan.AssesseeNo=" + strAssesseeNo + " And challan.SrNo=deductee.ChallanRowNo " &
                            "And deductee.ReturnType=challan.ReturnType And challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    ' Each ticked cell appends its own rows. If both Original and Revised are
                    ' ticked for the same quarter, the same deductee entries appear twice and are
                    ' counted twice in that PAN's Total.
                    RunSql(Query)
                End If
            End If

            ' Cell (2,3): Form 26Q, Q2, Original, reading the year table's Q2 rows.
            If sprStatus_Sheet1.Cells(2, 3).Value = True Then
                ' Only the quarter literal inside the query differs from the Q1 block above; the
                ' table name, column list and join are the same.
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                ' If CheckTableExist reports that the year table is missing, this cell's tick is
                ' ignored and no message is shown. The remaining ticked cells still run their own
                ' blocks.
                If CheckTableExist(TDSSumTable) = True Then
                    ' The Where Quarter='Q2' filter applies only inside the deductee subquery. The
                    ' challan subquery has no quarter or form column, so a Q2 deductee row matches
                    ' any challan with the same assessee, return type and challan id, whichever
                    ' quarter that challan was entered for.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    ' These rows are added after any Q1 rows from the block above. Because the
                    ' grid reads the table back sorted by PAN, a PAN with entries in both Q1 and
                    ' Q2 ends up under one Total that covers both quarters.
                    RunSql(Query)
                End If
            End If

            ' Cell (2,4): Form 26Q, Q3, Original.
            If sprStatus_Sheet1.Cells(2, 4).Value = True Then
                ' CheckTableExist is called once per ticked cell. Ticking all four Original
                ' quarters of Form 26Q therefore checks this same name four times.
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Example: for assessee 7, a Q3 row marked Original with ChallanRowNo 4 is
                    ' copied only if TDS_ComputationChallan has a row with AssesseeNo 7, ChallanID
                    ' 4 and ReturnType Original. The copied row then takes that challan's number,
                    ' deposit date and BSR code.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " As challan On deductee.AssesseeNo=challan.AssesseeNo And deductee.AssesseeNo=" + strAssesseeNo + " And challan.AssesseeNo=" + strAssesseeNo + " And challan.SrNo=deductee.ChallanRowNo " &
                            "And deductee.ReturnType=challan.ReturnType And challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    ' An inner join produces one row for each matching pair. If two challan rows
                    ' share the same AssesseeNo, ReturnType and ChallanID, this insert writes the
                    ' deductee row twice, and that PAN's Total counts it twice.
                    RunSql(Query)
                End If
            End If

            ' Cell (2,5): Form 26Q, Q4, Original.
            If sprStatus_Sheet1.Cells(2, 5).Value = True Then
                ' This is the last of the four Form 26Q Original blocks in this part. Each quarter
                ' has its own tick, so any combination of quarters can be included.
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Like the other Form 26Q blocks in this part, this one selects ten values,
                    ' with RateOfTDS landing in Quarter. The positional mapping sends ChallanNo
                    ' to ReturnType, the challan date to FormNo and the branch code to BSRCode.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q4') As deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    ' After this insert, the summary row records neither the form nor the quarter
                    ' it came from. Quarter holds the rate, and no other summary column receives
                    ' the quarter.
                    RunSql(Query)
                End If
            End If

            ' Cell (3,2): Form 26Q, Q1, Revised. The query is the same as the Original one except
            ' for challan.ReturnType='Revised'.
            If sprStatus_Sheet1.Cells(3, 2).Value = True Then
                ' The Revised blocks read the same year table as the Original ones. Which rows are
                ' copied is decided by the ReturnType conditions in the query, not by the table
                ' chosen.
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Because deductee.ReturnType must equal challan.ReturnType, this block copies
                    ' only deductee rows that are themselves marked Revised. A deductee row and a
                    ' challan row with different ReturnType values never pair up, whichever block
                    ' runs.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo And deductee.AssesseeNo=" + strAssesseeNo + " And challan.AssesseeNo=" + strAssesseeNo + " And challan.SrNo=deductee.ChallanRowNo " &
                            "And deductee.ReturnType=challan.ReturnType And challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    ' Once copied, a Revised row carries no mark of being Revised, because the
                    ' summary's ReturnType column receives the challan number. In the grid it
                    ' looks the same as an Original row.
                    RunSql(Query)
                End If
            End If

            ' Cell (3,3): Form 26Q, Q2, Revised.
            If sprStatus_Sheet1.Cells(3, 3).Value = True Then
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Example: if lblAssesseeNo shows 12, the ON clause reads
                    ' deductee.AssesseeNo=12 and challan.AssesseeNo=12. Rows of any other assessee
                    ' in the shared year table or in the challan table are never paired. Both +
                    ' and & join text here, because every operand is a String.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    ' Q2 Revised rows go into the same TDS_TDSSummary as every other block's rows.
                    ' Nothing in the table lets a later step remove only this cell's rows, so the
                    ' handler starts each run from an emptied table.
                    RunSql(Query)
                End If
            End If

            ' Cell (3,4): Form 26Q, Q3, Revised.
            If sprStatus_Sheet1.Cells(3, 4).Value = True Then
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' The assessee filter sits in the ON clause rather than in a Where clause. For
                    ' an inner join the effect is the same, so moving it to a Where clause would
                    ' not change which rows are copied.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " As challan On deductee.AssesseeNo=challan.AssesseeNo And deductee.AssesseeNo=" + strAssesseeNo + " And challan.AssesseeNo=" + strAssesseeNo + " And challan.SrNo=deductee.ChallanRowNo " &
                            "And deductee.ReturnType=challan.ReturnType And challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (3,5): Form 26Q, Q4, Revised.
            If sprStatus_Sheet1.Cells(3, 5).Value = True Then
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                ' The year table is checked here for the Q4 Revised cell, even if the same check
                ' already passed for the Q4 Original cell a few blocks earlier.
                If CheckTableExist(TDSSumTable) = True Then
                    ' This has the same ten-value shape as the Q4 Original block, so revised Q4
                    ' rows also carry the rate.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q4') As deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    ' If all four Revised cells of Form 26Q are ticked, this is the last of four
                    ' inserts against the same year table, each reading one quarter's Revised rows
                    ' in turn.
                    RunSql(Query)
                End If
            End If

            ' Cell (0,2): Form 24Q, Q1, Original. In this part, rows 0–1 belong to Form 24Q.
            If sprStatus_Sheet1.Cells(0, 2).Value = True Then
                ' TDS_SalaryTDSTransaction_ followed by the year names the Form 24Q table. It is
                ' read through str24QColumns, which keeps PAN and EmployeeName under their own
                ' names instead of the deductee aliases used for the other forms.
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' There are nine values and no Quarter column, so Form 24Q rows never show a
                    ' rate. By position, ChallanNo goes to ReturnType, DateOfDeposit to FormNo and
                    ' BSRCode to BSRCode. Here the join matches challan.SrNo against
                    ' deductee.ChallanNo, not against ChallanRowNo as the other forms do.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From [" & TDSSumTable & "] Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.EmployeeName"
                    ' Nothing is written to Quarter for these rows, so Rate of TDS is blank for
                    ' Form 24Q entries. Their amount and tax columns still feed the Totals.
                    RunSql(Query)
                End If
            End If

            ' Cell (0,3): Form 24Q, Q2, Original.
            If sprStatus_Sheet1.Cells(0, 3).Value = True Then
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Two different columns called ChallanNo meet here. deductee.ChallanNo is the
                    ' alias of TagedChallanID and is used only for matching. challan.ChallanNo is
                    ' the challan's number from TDS_ComputationChallan, and it is the value copied
                    ' into the summary.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From [" & TDSSumTable & "] Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.EmployeeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (0,4): Form 24Q, Q3, Original.
            If sprStatus_Sheet1.Cells(0, 4).Value = True Then
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Example: a Q3 salary row for assessee 7 with TagedChallanID 2 and ReturnType
                    ' Original is copied when the challan table has ChallanID 2 for assessee 7
                    ' marked Original. Its AmountPaid goes to TotalPaymentMade and its TotalTDS to
                    ' TotalTDSDeducted.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From [" & TDSSumTable & "] Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.EmployeeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (0,5): Form 24Q, Q4, Original.
            If sprStatus_Sheet1.Cells(0, 5).Value = True Then
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' The nine target columns and the nine selected values line up in order.
                    ' Adding a rate here would also mean adding Quarter to the target list at the
                    ' matching position, as the other forms do.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From [" & TDSSumTable & "] Where Quarter='Q4') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.EmployeeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (1,2): Form 24Q, Q1, Revised. Only the challan ReturnType literal differs from
            ' the Original block.
            If sprStatus_Sheet1.Cells(1, 2).Value = True Then
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Salary rows marked Revised are copied only against challans that are also
                    ' marked Revised. The Quarter='Q1' filter again applies to the salary rows
                    ' alone.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From [" & TDSSumTable & "] Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.EmployeeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (1,3): Form 24Q, Q2, Revised.
            If sprStatus_Sheet1.Cells(1, 3).Value = True Then
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' str24QColumns carries no rate column. In every Form 24Q block, the challan
                    ' values therefore come right after the two amounts.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From [" & TDSSumTable & "] Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.EmployeeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (1,4): Form 24Q, Q3, Revised.
            If sprStatus_Sheet1.Cells(1, 4).Value = True Then
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' The Form 24Q inserts order by EmployeeName, but the read-back sorts by PAN.
                    ' Two employees who share a PAN fall into one group with one Total.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From [" & TDSSumTable & "] Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.EmployeeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (1,5): Form 24Q, Q4, Revised.
            If sprStatus_Sheet1.Cells(1, 5).Value = True Then
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From [" & TDSSumTable & "] Where Quarter='Q4') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.EmployeeName"
                    ' This is the last Form 24Q insert in this part. The Form 27Q blocks that
                    ' follow write into the same table, so a PAN group can mix rows from both
                    ' forms.
                    RunSql(Query)
                End If
            End If

            ' Cell (4,2): Form 27Q, Q1, Original. Rows 4–5 belong to Form 27Q.
            If sprStatus_Sheet1.Cells(4, 2).Value = True Then
                ' TDS_NonResidentTDSTransaction_ followed by the year names the Form 27Q table.
                ' Because it is read with str26QColumns, this table must provide the same source
                ' columns as the Form 26Q table, such as PAN, DeducteeName, Rate and
                ' TagedChallanID.
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' This has ten values, like Form 26Q, so the rate lands in Quarter. The
                    ' challan table here provides ChallanNo and BankBranchCode directly, with no
                    ' aliasing. The join again uses ChallanRowNo.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (4,3): Form 27Q, Q2, Original.
            If sprStatus_Sheet1.Cells(4, 3).Value = True Then
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' This block reads challan.ChallanNo, DateOfChallan and BankBranchCode, where
                    ' the Form 26Q blocks read ChallanDDOSNo, DateOfChallan and
                    ' BankBranchCodeReceiptNo. In strChallanTable each pair is an alias of the
                    ' same ChallanNo, DateOfDeposit and BSRCode, so both forms copy the same
                    ' challan values.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (4,4): Form 27Q, Q3, Original.
            If sprStatus_Sheet1.Cells(4, 4).Value = True Then
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Example: a Q3 non-resident row for assessee 7 with Rate 20 and ChallanRowNo
                    ' 1 produces a summary row whose Quarter is 20. Its challan fields come from
                    ' ChallanID 1 of assessee 7, provided that challan is marked Original.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (4,5): Form 27Q, Q4, Original.
            If sprStatus_Sheet1.Cells(4, 5).Value = True Then
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q4') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + "and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    ' A PAN found in both Form 26Q and Form 27Q rows gets one combined Total,
                    ' because the grouping looks only at the PAN text.
                    RunSql(Query)
                End If
            End If

            ' Cell (5,2): Form 27Q, Q1, Revised.
            If sprStatus_Sheet1.Cells(5, 2).Value = True Then
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Revised Form 27Q rows reuse str26QColumns and the same join on ChallanRowNo.
                    ' Only the challan ReturnType literal differs from the Q1 Original block
                    ' above.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (5,3): Form 27Q, Q2, Revised.
            If sprStatus_Sheet1.Cells(5, 3).Value = True Then
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (5,4): Form 27Q, Q3, Revised.
            If sprStatus_Sheet1.Cells(5, 4).Value = True Then
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Form 27Q rows, like Form 26Q rows, fill all ten target columns, so their
                    ' rate shows under Rate of TDS.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (5,5): Form 27Q, Q4, Revised.
            If sprStatus_Sheet1.Cells(5, 5).Value = True Then
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From [" & TDSSumTable & "] Where Quarter='Q4') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + "and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    ' This is the last Form 27Q insert in this part. The collection blocks follow,
                    ' still appending to the same summary table.
                    RunSql(Query)
                End If
            End If

            ' Cell (6,2): Form 27EQ, Q1, Original. Rows 6–7 belong to Form 27EQ, whose collections
            ' the TCS year table holds.
            If sprStatus_Sheet1.Cells(6, 2).Value = True Then
                ' TDS_NonSalaryTCSTransaction_ followed by the year names the Form 27EQ table. It
                ' is read through str27EQColumns, and the outer select below maps those collection
                ' aliases onto the summary columns.
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' The collection fields are aliased into TDS columns. CollectionCode goes to
                    ' SectionCode, DateOfTCS to PaymentDate, TotalTaxCollected to
                    ' TotalTDSDeducted, and RateOfTCS to Quarter. If one PAN appears in both a
                    ' collection form and a deduction form, its Total adds collected and deducted
                    ' tax into the same column.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From [" & TDSSumTable & "] Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.PartyName"
                    ' Collection rows go in with the rate in Quarter and the challan number in
                    ' ReturnType, like the deduction forms. The grid headings therefore describe
                    ' them in deduction terms.
                    RunSql(Query)
                End If
            End If

            ' Cell (6,3): Form 27EQ, Q2, Original.
            If sprStatus_Sheet1.Cells(6, 3).Value = True Then
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' For collection rows, the challan join uses ChallanRowNo, the alias
                    ' str27EQColumns gives to TagedChallanID. This is the same key used for Forms
                    ' 26Q and 27Q.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From [" & TDSSumTable & "] Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.PartyName"
                    RunSql(Query)
                End If
            End If

            ' Cell (6,4): Form 27EQ, Q3, Original.
            If sprStatus_Sheet1.Cells(6, 4).Value = True Then
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Example: a Q3 collection row with AmountPaid 50000 and TotalTDS 500 adds
                    ' 50000 to Amount Paid and 500 to TDS Deducted in its PAN's Total, alongside
                    ' any deduction rows for the same PAN.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From [" & TDSSumTable & "] Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.PartyName"
                    RunSql(Query)
                End If
            End If

            ' Cell (6,5): Form 27EQ, Q4, Original.
            If sprStatus_Sheet1.Cells(6, 5).Value = True Then
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From [" & TDSSumTable & "] Where Quarter='Q4') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.PartyName"
                    RunSql(Query)
                End If
            End If

            ' Cell (7,2): Form 27EQ, Q1, Revised.
            If sprStatus_Sheet1.Cells(7, 2).Value = True Then
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Revised collection rows need a Revised challan with the same ChallanID for
                    ' the same assessee, and they must be marked Revised themselves.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From [" & TDSSumTable & "] Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.PartyName"
                    RunSql(Query)
                End If
            End If

            ' Cell (7,3): Form 27EQ, Q2, Revised.
            If sprStatus_Sheet1.Cells(7, 3).Value = True Then
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From [" & TDSSumTable & "] Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.PartyName"
                    RunSql(Query)
                End If
            End If

            ' Cell (7,4): Form 27EQ, Q3, Revised.
            If sprStatus_Sheet1.Cells(7, 4).Value = True Then
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From [" & TDSSumTable & "] Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.PartyName"
                    RunSql(Query)
                End If
            End If

            ' Cell (7,5): Form 27EQ, Q4, Revised.
            If sprStatus_Sheet1.Cells(7, 5).Value = True Then
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From [" & TDSSumTable & "] Where Quarter='Q4') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.PartyName"
                    ' This is the last insert of the bracket-quoted part. Control then passes to
                    ' the grid rebuild after End If.
                    RunSql(Query)
                End If
            End If

        Else
            ' Cell (2,2): Form 26Q, Q1, Original. Rows 0–7 belong to the same forms as above.
            If sprStatus_Sheet1.Cells(2, 2).Value = True Then
                ' This part runs when blnIsMySql is True. Backticks are MySQL's identifier quote.
                ' strChallanTable and TDS_TDSSummary are written unquoted in both parts, so only
                ' the quoting of the year table name changes.
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Backticks quote the year table. The positional column mapping is the same as
                    ' in the bracketed queries.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    ' Each statement in this part goes through the same RunSql as the bracketed
                    ' part. The insert's target columns, values and order are otherwise the same.
                    RunSql(Query)
                End If
            End If

            ' Cell (2,3): Form 26Q, Q2, Original.
            If sprStatus_Sheet1.Cells(2, 3).Value = True Then
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Example: a Q2 row with AmountPaid 1000, TotalTDS 100 and Rate 10 becomes a
                    ' summary row with TotalPaymentMade 1000, TotalTDSDeducted 100 and Quarter 10.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (2,4): Form 26Q, Q3, Original.
            If sprStatus_Sheet1.Cells(2, 4).Value = True Then
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Example: if lblAssesseeNo reads "7A", Val gives 7, so this join compares
                    ' both AssesseeNo columns with 7.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (2,5): Form 26Q, Q4, Original.
            If sprStatus_Sheet1.Cells(2, 5).Value = True Then
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Like the bracketed Q4 block, this one keeps RateOfTDS and the Quarter
                    ' column, so these rows do show a rate.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q4') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    ' The Original Form 26Q cells of this part end here. The Revised blocks that
                    ' follow read the same year table again.
                    RunSql(Query)
                End If
            End If

            ' Cell (3,2): Form 26Q, Q1, Revised.
            If sprStatus_Sheet1.Cells(3, 2).Value = True Then
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Deductee rows marked Revised pair only with challans marked Revised for the
                    ' same assessee and challan id. The Q1 filter limits the year table rows, not
                    ' the challans.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (3,3): Form 26Q, Q2, Revised.
            If sprStatus_Sheet1.Cells(3, 3).Value = True Then
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (3,4): Form 26Q, Q3, Revised.
            If sprStatus_Sheet1.Cells(3, 4).Value = True Then
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' The Q3 Revised block differs from the Q3 Original block above only in the
                    ' challan ReturnType literal.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (3,5): Form 26Q, Q4, Revised.
            If sprStatus_Sheet1.Cells(3, 5).Value = True Then
                TDSSumTable = "TDS_NonSalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Example: two Q4 Revised rows for one PAN, with amounts 300 and 700 and both
                    ' tagged to a Revised challan, add two summary rows. The grid later shows them
                    ' under one Total of 1000.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanDDOSNo as ChallanNo," &
                            "challan.DateOfChallan,challan.BankBranchCodeReceiptNo as BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q4') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (0,2): Form 24Q, Q1, Original. This has nine values, so Quarter stays empty and
            ' no rate shows.
            If sprStatus_Sheet1.Cells(0, 2).Value = True Then
                ' The Form 24Q table name is built here exactly as in the bracketed part; only the
                ' backticks added in the query differ.
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Matching again pairs challan.SrNo with deductee.ChallanNo, the alias of
                    ' TagedChallanID. The value copied into the summary is challan.ChallanNo from
                    ' the challan table.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From `" & TDSSumTable & "` Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.EmployeeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (0,3): Form 24Q, Q2, Original.
            If sprStatus_Sheet1.Cells(0, 3).Value = True Then
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From `" & TDSSumTable & "` Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.EmployeeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (0,4): Form 24Q, Q3, Original.
            If sprStatus_Sheet1.Cells(0, 4).Value = True Then
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Nine target columns and nine values keep the positional mapping aligned.
                    ' Adding a rate would need Quarter in the target list at the matching
                    ' position, as the other forms have.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From `" & TDSSumTable & "` Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.EmployeeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (0,5): Form 24Q, Q4, Original.
            If sprStatus_Sheet1.Cells(0, 5).Value = True Then
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From `" & TDSSumTable & "` Where Quarter='Q4') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.EmployeeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (1,2): Form 24Q, Q1, Revised.
            If sprStatus_Sheet1.Cells(1, 2).Value = True Then
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' For Revised salary rows, both sides must carry ReturnType Revised. The
                    ' employee's AmountPaid and TotalTDS still feed the PAN Total.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From `" & TDSSumTable & "` Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.EmployeeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (1,3): Form 24Q, Q2, Revised.
            If sprStatus_Sheet1.Cells(1, 3).Value = True Then
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From `" & TDSSumTable & "` Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.EmployeeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (1,4): Form 24Q, Q3, Revised.
            If sprStatus_Sheet1.Cells(1, 4).Value = True Then
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From `" & TDSSumTable & "` Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.EmployeeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (1,5): Form 24Q, Q4, Revised.
            If sprStatus_Sheet1.Cells(1, 5).Value = True Then
                TDSSumTable = "TDS_SalaryTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PAN ,deductee.EmployeeName as deducteeName,deductee.SectionCode,deductee.DateOfDeduction as DateOfTDS," &
                            "deductee.AmountPaid as AmountOfPayment,deductee.TotalTDSDeducted as TotalTaxDeducted,challan.ChallanNo,challan.DateOfDeposit as DateOfChallan," &
                            "challan.BSRCode as BankBranchCode" &
                            " from (" & str24QColumns & " From `" & TDSSumTable & "` Where Quarter='Q4') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.EmployeeName"
                    ' This is the last Form 24Q insert of this part. Form 27Q rows follow into the
                    ' same table, so one PAN can gather salary and non-resident rows under a
                    ' single Total.
                    RunSql(Query)
                End If
            End If

            ' Cell (4,2): Form 27Q, Q1, Original.
            If sprStatus_Sheet1.Cells(4, 2).Value = True Then
                ' This is the same Form 27Q table as in the bracketed part, again read through
                ' str26QColumns.
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (4,3): Form 27Q, Q2, Original.
            If sprStatus_Sheet1.Cells(4, 3).Value = True Then
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Example: a Q2 non-resident row for assessee 7, tagged to ChallanID 3, is
                    ' copied with the ChallanNo, DateOfDeposit and BSRCode of challan 3 if that
                    ' challan is marked Original.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (4,4): Form 27Q, Q3, Original.
            If sprStatus_Sheet1.Cells(4, 4).Value = True Then
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (4,5): Form 27Q, Q4, Original.
            If sprStatus_Sheet1.Cells(4, 5).Value = True Then
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q4') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (5,2): Form 27Q, Q1, Revised.
            If sprStatus_Sheet1.Cells(5, 2).Value = True Then
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' The only change from the Original Q1 block is the challan ReturnType
                    ' literal. Together with the ReturnType equality, it also requires the
                    ' deductee rows to be Revised.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (5,3): Form 27Q, Q2, Revised.
            If sprStatus_Sheet1.Cells(5, 3).Value = True Then
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (5,4): Form 27Q, Q3, Revised.
            If sprStatus_Sheet1.Cells(5, 4).Value = True Then
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (5,5): Form 27Q, Q4, Revised.
            If sprStatus_Sheet1.Cells(5, 5).Value = True Then
                TDSSumTable = "TDS_NonResidentTDSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.DudecteePAN as PAN,deductee.DudecteeName as deducteeName,deductee.SectionCode,deductee.DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxDeducted,deductee.RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str26QColumns & " From `" & TDSSumTable & "` Where Quarter='Q4') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.DudecteeName"
                    RunSql(Query)
                End If
            End If

            ' Cell (6,2): Form 27EQ, Q1, Original.
            If sprStatus_Sheet1.Cells(6, 2).Value = True Then
                ' This is the same Form 27EQ table as in the bracketed part, read with the same
                ' collection column list.
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From `" & TDSSumTable & "` Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.PartyName"
                    RunSql(Query)
                End If
            End If

            ' Cell (6,3): Form 27EQ, Q2, Original.
            If sprStatus_Sheet1.Cells(6, 3).Value = True Then
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From `" & TDSSumTable & "` Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.PartyName"
                    RunSql(Query)
                End If
            End If

            ' Cell (6,4): Form 27EQ, Q3, Original.
            If sprStatus_Sheet1.Cells(6, 4).Value = True Then
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From `" & TDSSumTable & "` Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.PartyName"
                    RunSql(Query)
                End If
            End If

            ' Cell (6,5): Form 27EQ, Q4, Original.
            If sprStatus_Sheet1.Cells(6, 5).Value = True Then
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From `" & TDSSumTable & "` Where Quarter='Q4') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Original'" &
                            " order by deductee.PartyName"
                    RunSql(Query)
                End If
            End If

            ' Cell (7,2): Form 27EQ, Q1, Revised.
            If sprStatus_Sheet1.Cells(7, 2).Value = True Then
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    ' Revised collection rows are copied only when both the collection row and its
                    ' challan are marked Revised.
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From `" & TDSSumTable & "` Where Quarter='Q1') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.PartyName"
                    RunSql(Query)
                End If
            End If

            ' Cell (7,3): Form 27EQ, Q2, Revised.
            If sprStatus_Sheet1.Cells(7, 3).Value = True Then
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From `" & TDSSumTable & "` Where Quarter='Q2') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.PartyName"
                    RunSql(Query)
                End If
            End If

            ' Cell (7,4): Form 27EQ, Q3, Revised.
            If sprStatus_Sheet1.Cells(7, 4).Value = True Then
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From `" & TDSSumTable & "` Where Quarter='Q3') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.PartyName"
                    RunSql(Query)
                End If
            End If

            ' Cell (7,5): Form 27EQ, Q4, Revised.
            If sprStatus_Sheet1.Cells(7, 5).Value = True Then
                TDSSumTable = "TDS_NonSalaryTCSTransaction_" & FY
                If CheckTableExist(TDSSumTable) = True Then
                    Query = "Insert INTO TDS_TDSSummary (PAN,DeducteeName,SectionCode,PaymentDate,TotalPaymentMade,TotalTDSDeducted,Quarter,ReturnType,FormNo,BSRCode) " &
                            " select deductee.PartyPAN as PAN,deductee.PartyName as deducteeName,deductee.CollectionCode as SectionCode,deductee.DateOfTCS as DateOfTDS," &
                            "deductee.AmountOfPayment,deductee.TotalTaxCollected as TotalTaxDeducted,deductee.RateOfTCS as RateOfTDS,challan.ChallanNo,challan.DateOfChallan,challan.BankBranchCode" &
                            " from (" & str27EQColumns & " From `" & TDSSumTable & "` Where Quarter='Q4') as deductee" &
                            " inner join " & strChallanTable & " as challan" &
                            " on deductee.AssesseeNo=challan.AssesseeNo and deductee.AssesseeNo=" + strAssesseeNo + " and challan.AssesseeNo=" + strAssesseeNo + " and challan.SrNo=deductee.ChallanRowNo " &
                            "and deductee.ReturnType=challan.ReturnType and challan.ReturnType='Revised'" &
                            " order by deductee.PartyName"
                    ' Only one of the two parts runs per click, chosen by blnIsMySql. After it,
                    ' TDS_TDSSummary holds the rows of every ticked cell whose year table exists.
                    RunSql(Query)
                End If
            End If
        End If


        ' Dropping to zero columns first discards the labels, bindings, widths and cell types left
        ' by an earlier click. The 11 columns that follow match the 11 heading slots below, and
        ' slot 6 is left unused.
        sprSectionWiseReport_Sheet1.ColumnCount = 0
        ' Eleven columns give the indexes 0 to 10 that the labels, bindings, cell types and
        ' subtotal pass below refer to.
        sprSectionWiseReport_Sheet1.ColumnCount = 11

        ' Dropping to zero rows clears the Total rows and grey shading inserted by an earlier run
        ' before the grid is rebuilt.
        sprSectionWiseReport_Sheet1.RowCount = 0
        ' Ten placeholder rows let the grid show an empty body when the summary table returns
        ' nothing.
        sprSectionWiseReport_Sheet1.RowCount = 10

        ' The subtotal pass depends on this sort. It closes a group whenever column 0 changes
        ' between neighbouring rows, so unsorted rows would split one PAN across several Total
        ' rows. Rows that share a PAN have no defined order among themselves.
        Query = "select * from TDS_TDSSummary order by PAN"
        ' GetTable returns the whole summary table. select * brings back every column, but only
        ' the ones bound below are shown.
        Dim table As DataTable = GetTable(Query)

        ' These headings follow the positional mapping of the inserts. "Rate of TDS" shows
        ' Quarter, "Challan No." shows ReturnType and "Date Of Deposite" shows FormNo. Any change
        ' to the select lists has to be matched here and in the bindings.
        sprSectionWiseReport_Sheet1.Columns(0).Label = "PAN"
        ' The labels are set before the data check, so an empty report still shows the full
        ' heading row.
        sprSectionWiseReport_Sheet1.Columns(1).Label = "Deductee Name"
        sprSectionWiseReport_Sheet1.Columns(2).Label = "Section Code"
        ' Payment Date shows the deduction date for Forms 24Q, 26Q and 27Q and the collection date
        ' for Form 27EQ, all drawn from the DeductionDate source column.
        sprSectionWiseReport_Sheet1.Columns(3).Label = "Payment Date"
        ' Amount Paid is one of the two columns the Total rows add up; the subtotal pass reads it
        ' by index 4.
        sprSectionWiseReport_Sheet1.Columns(4).Label = "Amount Paid"
        ' TDS Deducted is the second column that is added up; the subtotal pass reads it by index
        ' 5.
        sprSectionWiseReport_Sheet1.Columns(5).Label = "TDS Deducted"
        ' Column 6 gets no binding, so it is hidden to keep a blank gap out of view.
        sprSectionWiseReport_Sheet1.Columns(6).Visible = False
        ' Rate of TDS stays blank on Form 24Q rows, because their inserts do not fill Quarter.
        sprSectionWiseReport_Sheet1.Columns(7).Label = "Rate of TDS"
        ' Every form's select list places a challan number in the slot that maps to ReturnType, so
        ' this column shows a challan number for all forms.
        sprSectionWiseReport_Sheet1.Columns(8).Label = "Challan No."
        sprSectionWiseReport_Sheet1.Columns(9).Label = "Date Of Deposite"
        sprSectionWiseReport_Sheet1.Columns(10).Label = "BSR Code"

        ' When no ticked cell yields rows, nothing is bound. The grid keeps its ten empty rows,
        ' and the pass below writes no Total because every PAN cell is blank.
        If table.Rows.Count > 0 Then
            ' With auto-generation off, the columns returned by select * appear only through the
            ' BindDataColumn calls below, at the indexes chosen there.
            sprSectionWiseReport_Sheet1.AutoGenerateColumns = False
            sprSectionWiseReport_Sheet1.DataSource = table
            ' Automatic sizing from the data is turned off so that the fixed widths set next for
            ' columns 0 to 2 are kept.
            sprSectionWiseReport_Sheet1.DataAutoSizeColumns = False

            ' Columns 0 to 2 get fixed widths, with the most room going to the name and section
            ' code. The wrapping text type set below lets longer PANs and names break onto further
            ' lines.
            sprSectionWiseReport_Sheet1.Columns(0).Width = 90
            sprSectionWiseReport_Sheet1.Columns(1).Width = 200
            sprSectionWiseReport_Sheet1.Columns(2).Width = 270

            ' PAN must stay bound at index 0, because both the merge policy and the subtotal pass
            ' read column 0.
            sprSectionWiseReport_Sheet1.BindDataColumn(0, "PAN")
            ' The name at index 1 is merged like the PAN below, so a group's name shows once.
            sprSectionWiseReport_Sheet1.BindDataColumn(1, "DeducteeName")
            sprSectionWiseReport_Sheet1.BindDataColumn(2, "SectionCode")
            sprSectionWiseReport_Sheet1.BindDataColumn(3, "PaymentDate")
            ' The subtotal pass reads amounts from column 4 by index. Moving this binding means
            ' changing the column index there too.
            sprSectionWiseReport_Sheet1.BindDataColumn(4, "TotalPaymentMade")
            ' Likewise, the subtotal pass reads tax from column 5 by index.
            sprSectionWiseReport_Sheet1.BindDataColumn(5, "TotalTDSDeducted")
            ' Index 7 is bound to Quarter and index 6 is skipped. This is where the rate copied by
            ' the ten-value inserts appears.
            sprSectionWiseReport_Sheet1.BindDataColumn(7, "Quarter")
            sprSectionWiseReport_Sheet1.BindDataColumn(8, "ReturnType")
            sprSectionWiseReport_Sheet1.BindDataColumn(9, "FormNo")
            ' BSRCode holds the challan's bank branch code for every form.
            sprSectionWiseReport_Sheet1.BindDataColumn(10, "BSRCode")

            ' Only columns 3 and above are sized to content, once bound. Columns 0 to 2 keep the
            ' fixed widths set above.
            For i = 3 To sprSectionWiseReport_Sheet1.Columns.Count - 1
                ' GetPreferredWidth measures the bound content, so each width follows the longest
                ' value in its column. The loop runs from 3 to 10, which sizes eight columns,
                ' hidden column 6 among them.
                sprSectionWiseReport_Sheet1.Columns(i).Width = sprSectionWiseReport_Sheet1.Columns(i).GetPreferredWidth
            Next

            ' One wrapping, multi-line text type is shared by PAN, name and BSR code, so long
            ' values wrap inside the fixed widths instead of being cut off.
            Dim txt As New FarPoint.Win.Spread.CellType.TextCellType
            txt.WordWrap = True
            txt.Multiline = True

            sprSectionWiseReport_Sheet1.Columns(10).CellType = txt
            sprSectionWiseReport_Sheet1.Columns(0).CellType = txt
            sprSectionWiseReport_Sheet1.Columns(1).CellType = txt
            ' Always-merge joins neighbouring cells with equal text, so a PAN and name repeated
            ' across a group show once. Total rows leave columns 0 and 1 blank, which ends each
            ' merge at the group's Total.
            sprSectionWiseReport_Sheet1.Columns(1).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
            sprSectionWiseReport_Sheet1.Columns(0).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        End If

        ' Subtotal pass. Rows are walked in PAN order, and a Total row goes under the last row of
        ' each PAN. Example: rows A (1000, TDS 100), A (500, 50), B (200, 20), so LastRow is 2. At
        ' row 1 the PAN changes, so a row is inserted at index 2 holding Total 1500 / 150; Counts
        ' becomes 3 and LastRow becomes 3. At row 3 Counts reaches LastRow, so a spare row is
        ' appended at index 4. B differs from the blank row 4, so row 4 gets Total 200 / 20. The
        ' final order is A, A, Total, B, Total.
        i = 0
        ' str holds the trimmed PAN of the row under the cursor.
        Dim str As String = ""
        ' Bln stays True until the spare row below the last data row has been added. It controls
        ' both the end check and whether a Total gets a newly inserted row.
        Dim Bln As Boolean = True
        ' Counts is the index of the row under the cursor. It advances by 1 within a group and by
        ' 2 after each Total.
        Dim Counts As Long = 0
        ' This is the index of the last bound row. It is moved down by one after each Total row so
        ' that it keeps pointing at the last data row.
        Dim LastRow As Long = sprSectionWiseReport_Sheet1.NonEmptyRowCount - 1
        ' Double sums of Val results can carry binary rounding on amounts with decimals.
        Dim AmtPaid As Double = 0.0
        ' Tdsded is the running tax sum of the open group, kept alongside AmtPaid.
        Dim Tdsded As Double = 0.0
        ' With no data rows, LastRow is -1. The first pass appends a row at index 1, reads a blank
        ' PAN and moves Counts to 1. The condition 1 <= 0 then ends the loop without writing a
        ' Total.
        While Counts <= LastRow + 1
            ' On reaching the last data row for the first time, one blank row is appended below
            ' it. That makes Counts + 1 a real row to compare against and gives the last group
            ' somewhere to put its Total. Bln then turns False, so the next time the end is
            ' reached the loop stops.
            If Counts >= LastRow Then
                ' Single-row example: LastRow is 0, so at Counts 0 a blank row is added at index
                ' 1. The PAN differs from that blank row, so the Total goes into row 1 without an
                ' insert. Counts becomes 2 and LastRow 1, and the next test exits.
                If Bln = True Then
                    ' The spare row is inserted at Counts + 1, directly under the last data row.
                    sprSectionWiseReport_Sheet1.AddRows(Counts + 1, 1)

                    Bln = False
                Else
                    ' The loop exits here on the second arrival at the end, after the last Total
                    ' has moved Counts past LastRow.
                    Exit While
                End If
            End If


            ' Only the current PAN is trimmed. The next row's text is compared as it stands, so a
            ' PAN with stray spaces closes its group early.
            str = Trim(sprSectionWiseReport_Sheet1.Cells(Counts, 0).Text)

            ' A group closes only when the next PAN differs and the current PAN is not blank.
            ' Blank rows, meaning the spare row and Total rows, never start a Total of their own.
            If str <> sprSectionWiseReport_Sheet1.Cells(Counts + 1, 0).Text And str <> "" Then
                ' The current row is added before the Total is written, so the Total covers every
                ' row of the group. Val turns a blank amount into 0.
                AmtPaid = AmtPaid + Val(sprSectionWiseReport_Sheet1.Cells(Counts, 4).Value)
                Tdsded = Tdsded + Val(sprSectionWiseReport_Sheet1.Cells(Counts, 5).Value)
                ' While Bln is True, a fresh row is inserted so that the next PAN's rows move down
                ' one. Once the spare end row exists, the last Total is written into it without
                ' inserting.
                If Bln = True Then
                    sprSectionWiseReport_Sheet1.AddRows(Counts + 1, 1)
                End If
                ' The Total label sits in the Section Code column. On Total rows, Payment Date and
                ' the columns from index 7 onward stay empty.
                sprSectionWiseReport_Sheet1.Cells(Counts + 1, 2).Text = "Total"
                ' The row index passes through CShort, which throws OverflowException beyond
                ' 32767. Grey (224,224,224) marks subtotal rows.
                sprSectionWiseReport_Sheet1.Rows(CShort(Counts + 1)).BackColor = Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
                ' The Double sums are written straight into the cell values of columns 4 and 5 of
                ' the Total row.
                sprSectionWiseReport_Sheet1.Cells(Counts + 1, 4).Value = AmtPaid
                sprSectionWiseReport_Sheet1.Cells(Counts + 1, 5).Value = Tdsded
                ' The accumulators are reset so that each PAN's Total holds only its own rows.
                AmtPaid = 0.0
                Tdsded = 0.0
                ' Adding 2 steps over the Total row just written. LastRow moves down by one
                ' because the insert shifted every later row by one.
                Counts = Counts + 2
                LastRow = LastRow + 1
            Else
                ' The PAN continues on the next row, so the amounts are only accumulated.
                AmtPaid = AmtPaid + Val(sprSectionWiseReport_Sheet1.Cells(Counts, 4).Value)
                Tdsded = Tdsded + Val(sprSectionWiseReport_Sheet1.Cells(Counts, 5).Value)
                ' A row whose PAN is blank also ends up here, so its amounts are carried into the
                ' next Total that is written. In the PAN sort, blank PANs come first, so they are
                ' added to the first PAN's Total.
                Counts = Counts + 1
            End If

        End While
    End Sub

#End Region

End Class
