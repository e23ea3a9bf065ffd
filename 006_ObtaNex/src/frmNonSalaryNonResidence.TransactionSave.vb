' SaveTransaction checks the quarter and the entry grid. It then loads the row whose ID sits in
' cell (0,7) of sprEntry_Sheet1 from the transaction table for the financial year, or starts a new
' row when none matches. It copies the grid's cells into that row and writes it back through
' UpdateDataSet. Revised returns also take previous values from the active row of
' sprTransDetails_Sheet1, so that row must be the transaction being edited.
' CheckDatabaseConnection and CheckNonResidentTDSTable run before the table is read, and
' ClearTransaction runs last, after the write.
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Net.Mail
Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    Private Sub SaveTransaction()
        Dim dtTransact As DataTable
        Dim SelectCmd As String
        Dim dtrNewTransact As DataRow
        Dim ItemData() As String
        Dim TableName As String
        Dim PAymentDateLimit As String
        Dim DeductionDateLimit As String
        Dim dtID As Long

        ' Only the exact texts Q1 to Q4 get past this check, blank included. The Select Case
        ' further down relies on it: any other value would leave both date limits empty, and CDate
        ' on an empty string throws.
        If cboQuarter.Text <> "Q1" And cboQuarter.Text <> "Q2" And cboQuarter.Text <> "Q3" And cboQuarter.Text <> "Q4" Then
            MsgBox("Select the Quarter for which you want to make the Transaction", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If

        ' Row 2, column 1 of the entry sheet holds the deductee name. A blank cell stops the save
        ' and puts the cursor back on that cell.
        If sprEntry_Sheet1.Cells(2, 1).Text = "" Then
            MsgBox("Please check whether you have Selected Name of Deductee or Not before Saving the Transaction", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(2, 1)
            Exit Sub

        End If

        If sprEntry_Sheet1.Cells(3, 1).Text = "" Then
            MsgBox("Please check whether you have Selected Nature of Payment or Not before Saving the Transaction", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(3, 1)
            Exit Sub

        End If

        ' Val gives 0 for a blank or non-numeric cell, so text like "abc" is rejected too. Delete
        ' mode is exempt and may save a zero amount.
        If Val(sprEntry_Sheet1.Cells(5, 1).Value) = 0 And cboUpdationMode.Text <> "Delete" Then
            MsgBox("Please give Amount Paid or Credited before Saving the Transaction", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(5, 1)
            Exit Sub

        End If

        ' A missing or invalid deduction date blocks the save except in Delete mode. Delete mode
        ' then skips the quarter-range check and stores whatever text is in the cell.
        If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) = False Then

            If cboUpdationMode.Text <> "Delete" Then
                MsgBox("Date of Deduction Not Given", MsgBoxStyle.Information)
                sprEntry.Focus()
                sprEntry_Sheet1.SetActiveCell(1, 1)
                Exit Sub
            End If

        Else
            ' The limits come from lblFY.Text. Q1 to Q3 use its first four characters and Q4 uses
            ' its last four. For example, with "20232024", Q2 gives 01/07/2023 to 30/09/2023 and
            ' Q4 gives 01/01/2024 to 31/03/2024. The strings are written day first and read back
            ' with CDate under the current culture.
            PAymentDateLimit = "" : DeductionDateLimit = ""
            Select Case cboQuarter.Text
                Case "Q1"
                    PAymentDateLimit = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    DeductionDateLimit = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q2"
                    PAymentDateLimit = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    DeductionDateLimit = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q3"
                    PAymentDateLimit = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    DeductionDateLimit = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q4"
                    PAymentDateLimit = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                    DeductionDateLimit = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
            End Select

            ' Both bounds are inclusive, so a deduction dated exactly on the first or last day of
            ' the quarter is accepted.
            If CDate(sprEntry_Sheet1.Cells(1, 1).Text) < CDate(PAymentDateLimit) Or CDate(sprEntry_Sheet1.Cells(1, 1).Text) > CDate(DeductionDateLimit) Then
                MsgBox("Date of Deduction must be within the Quarter ", MsgBoxStyle.Information)
                sprEntry.Focus()
                sprEntry_Sheet1.SetActiveCell(1, 1)
                Exit Sub
            End If
        End If

        dtTransact = New DataTable
        ReDim ItemData(3)

        Call CheckDatabaseConnection()
        Call CheckNonResidentTDSTable("")
        dtID = 0
        ' Val turns a blank or non-numeric ID cell into 0. No stored row is expected to have ID 0,
        ' so the query then returns nothing and a new record is created.
        dtID = Val(sprEntry_Sheet1.Cells(0, 7).Value)
        ' The table name carries the financial year from lblFY.Text. It is wrapped in square
        ' brackets for the non-MySQL database and in backticks for MySQL, so the same query text
        ' works on either.
        If GalreRen_TDS.blnIsMySql = False Then
            TableName = "[TDS_NonResidentTDSTransaction_" & lblFY.Text & "]"
        Else
            TableName = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"
        End If

        ' The same SelectCmd is passed to UpdateDataSet later, so it must select exactly the table
        ' and row being edited.
        SelectCmd = "Select * From " & TableName & " Where ID =" & dtID
        dtTransact = GetTable(SelectCmd)

        ' With no match the new row stays detached until it is added just before the update. A
        ' match is edited in place inside dtTransact.
        If dtTransact.Rows.Count = 0 Then
            dtrNewTransact = dtTransact.NewRow
        Else
            dtrNewTransact = dtTransact.Rows(0)
        End If

        dtrNewTransact.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        dtrNewTransact.Item("Quarter") = cboQuarter.Text
        dtrNewTransact.Item("ReturnType") = cboReturnType.Text
        ' Only the deductee name goes through ReplaceSpecialCharacter. The other text columns are
        ' copied from the grid as they are.
        dtrNewTransact.Item("DeducteeName") = ReplaceSpecialCharacter(sprEntry_Sheet1.Cells(2, 1).Text)
        dtrNewTransact.Item("PAN") = sprEntry_Sheet1.Cells(3, 5).Text
        dtrNewTransact.Item("PaymentDate") = sprEntry_Sheet1.Cells(0, 1).Text
        dtrNewTransact.Item("DeductionDate") = sprEntry_Sheet1.Cells(1, 1).Text
        dtrNewTransact.Item("RateAsPer") = sprEntry_Sheet1.Cells(6, 1).Text
        ' The nature-of-payment text maps to a section code only on an exact match after trimming,
        ' so any change in wording or spacing in the grid's list gives an empty code. For example,
        ' "Royalty" gives "195", while an unlisted text or a blank cell gives "".
        If sprEntry_Sheet1.Cells(3, 1).Text.Length > 0 Then
            Select Case sprEntry_Sheet1.Cells(3, 1).Text.Trim
                Case "Payment to a non-resident foreign citizen sportsman/entertainer or non-resident sports association"
                    dtrNewTransact.Item("TDSSection") = "194E"
                Case "Income from Foreign exchange assets payable to an Indian citizen"
                    dtrNewTransact.Item("TDSSection") = "195"
                Case "Income by way of long-term capital gains referred to in Sec 115E or section 112(1)(c)"
                    dtrNewTransact.Item("TDSSection") = "195"
                Case "Short-term capital-gains under section 111A"
                    dtrNewTransact.Item("TDSSection") = "195"
                Case "Long-term capital gains [not being covered by Sec10(33), 10(36) & 10(38)]"
                    dtrNewTransact.Item("TDSSection") = "195"
                Case "Income by way of interst payable by Govt./Indian concern on money borrowed or debt incurred by Govt. or Indian concern in foreign currency"
                    dtrNewTransact.Item("TDSSection") = "195"
                Case "Royalty"
                    dtrNewTransact.Item("TDSSection") = "195"
                Case "Fees for technical services where the agreement is made on or after April 1, 1976"
                    dtrNewTransact.Item("TDSSection") = "195"
                Case "Any other income"
                    dtrNewTransact.Item("TDSSection") = "195"
                Case "Income from units (including LTCG on transfer of such units) to an offshore fund"
                    dtrNewTransact.Item("TDSSection") = "196B"
                Case "Income from foreign currency bonds or GDR (including LTCG on transfer of such bonds) (not being dividend)"
                    dtrNewTransact.Item("TDSSection") = "196C"
                Case "Income of Foreign Institutional Investors from securities (not being dividend, STCG or LTCG)"
                    dtrNewTransact.Item("TDSSection") = "196D"
                Case "Payment / Credit by way of interest by infrastructure debt fund"
                    dtrNewTransact.Item("TDSSection") = "194LB"
                Case "Payment / Credit of interest by an Indian specified company on foreign currency approved loan/ long-term infrastruture bonds from outside India"
                    dtrNewTransact.Item("TDSSection") = "194LC"
                Case "Interest on a rupee denominated bond of an Indian company or Government Security"
                    dtrNewTransact.Item("TDSSection") = "194LD"
                Case "Payment of the nature referred to in section 10(23FC) by business trust to unit holders"
                    dtrNewTransact.Item("TDSSection") = "194LBA"
                Case "Income in respect of units of investment fund"
                    dtrNewTransact.Item("TDSSection") = "194LBB"
                Case "Income in respect of investment in securitization trust"
                    dtrNewTransact.Item("TDSSection") = "194LBC"
                Case "Payment of AccumulatedBalance Due - to an Employee by EPF"
                    dtrNewTransact.Item("TDSSection") = "192A"
                Case "Payment of certain amounts in cash i.e. TDS on cash withdrawal in excess of Rs 1 crore"
                    dtrNewTransact.Item("TDSSection") = "94N"
                Case "Certain income from units of a business trust(@5%)"
                    dtrNewTransact.Item("TDSSection") = "BA1"
                Case "Certain income in the form of dividend from units of a business trust(@10%)"
                    dtrNewTransact.Item("TDSSection") = "BA2"
                Case "Certain income from units of a business trust(@30%)"
                    dtrNewTransact.Item("TDSSection") = "BA3"
                Case "Payment of certain amounts in cash to non-filers"
                    dtrNewTransact.Item("TDSSection") = "4NF"
                Case "TDS on E-commerce transations"
                    dtrNewTransact.Item("TDSSection") = "94O"
                Case "Income under clause (i) and (ia) of sub-section (2) of section 194LC-LC1"
                    dtrNewTransact.Item("TDSSection") = "LC1"
                Case "Income under clause (ib) of sub-section (2) of section 194LC-LC2"
                    dtrNewTransact.Item("TDSSection") = "LC2"
                Case "Income under clause (ic) of sub-section (2) of section 194LC-LC3"
                    dtrNewTransact.Item("TDSSection") = "LC3"
                Case "Winnings from lottery or crossword puzzle, etc"
                    dtrNewTransact.Item("TDSSection") = "94B"
                ' This text differs from the previous case by a longer tail and a double space, so
                ' each label gets its own code.
                Case "Winnings from  lottery or crossword puzzle, etc where consideration is made in kind or cash is not sufficient to meet the tax liability and tax has been paid before such winnings are released"
                    dtrNewTransact.Item("TDSSection") = "4BP"
                Case "Winnings from online games"
                    dtrNewTransact.Item("TDSSection") = "9BA"
                Case "Net Winnings from online games where the net winnings are made in kind or cash is not sufficient to meet the tax liability and tax has been paid before such net winnings are released"
                    dtrNewTransact.Item("TDSSection") = "4AP"
                Case "Winnings from horse race"
                    dtrNewTransact.Item("TDSSection") = "4BB"
                Case "Payment of certain amounts in cash to co-operative societies not covered by first proviso"
                    dtrNewTransact.Item("TDSSection") = "4NC"
                Case "First Proviso read with Third Proviso- Payment of certain amount in cash to non-filers being co-operative societies"
                    dtrNewTransact.Item("TDSSection") = "9FT"
                Case "Payment of salary, remuneration, commission, bonus or interest to a partner of the firm"
                    dtrNewTransact.Item("TDSSection") = "94T"
                Case Else
                    dtrNewTransact.Item("TDSSection") = ""
            End Select
        Else
            dtrNewTransact.Item("TDSSection") = ""
        End If
        dtrNewTransact.Item("Rate") = sprEntry_Sheet1.Cells(7, 1).Text
        dtrNewTransact.Item("ManualRate") = sprEntry_Sheet1.Cells(0, 3).Text

        dtrNewTransact.Item("AmountPaid") = Val(sprEntry_Sheet1.Cells(5, 1).Value)
        dtrNewTransact.Item("TDS") = Val(sprEntry_Sheet1.Cells(3, 3).Value)
        dtrNewTransact.Item("Surcharge") = Val(sprEntry_Sheet1.Cells(4, 3).Value)
        dtrNewTransact.Item("EduCess") = Val(sprEntry_Sheet1.Cells(5, 3).Value)
        dtrNewTransact.Item("TotalTDS") = Val(sprEntry_Sheet1.Cells(6, 3).Value)
        dtrNewTransact.Item("AmtAfterTDS") = Val(sprEntry_Sheet1.Cells(7, 3).Value)
        ' Only the first character of the reason cell is kept. A blank cell stores an empty
        ' string.
        dtrNewTransact.Item("ReasonForDeduction") = Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1)

        dtrNewTransact.Item("CertNo") = sprEntry_Sheet1.Cells(2, 3).Text

        ' A blank challan status cell is saved as "NotPrepared" rather than left empty.
        If sprEntry_Sheet1.Cells(0, 9).Text = "" Then
            dtrNewTransact.Item("ChallanStatus") = "NotPrepared"
        Else
            dtrNewTransact.Item("ChallanStatus") = sprEntry_Sheet1.Cells(0, 9).Text
        End If
        ' An existing record takes its tagged challan ID from column 19 of the active row in
        ' sprTransDetails_Sheet1. A new record always starts untagged with 0.
        If dtID > 0 Then
            dtrNewTransact.Item("TagedChallanID") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 19).Value)
        Else
            dtrNewTransact.Item("TagedChallanID") = 0
        End If
        dtrNewTransact.Item("DeducteeCode") = sprEntry_Sheet1.Cells(1, 7).Text
        dtrNewTransact.Item("NatureOfPayment") = sprEntry_Sheet1.Cells(3, 1).Text
        dtrNewTransact.Item("NatureOfRemittance") = sprEntry_Sheet1.Cells(4, 1).Text
        dtrNewTransact.Item("DeducteeStatus") = sprEntry_Sheet1.Cells(5, 7).Text
        dtrNewTransact.Item("ResStatus") = sprEntry_Sheet1.Cells(6, 7).Text
        dtrNewTransact.Item("AckNo15CA") = sprEntry_Sheet1.Cells(0, 5).Text
        dtrNewTransact.Item("GrossingUp") = sprEntry_Sheet1.Cells(1, 5).Text
        dtrNewTransact.Item("Country") = sprEntry_Sheet1.Cells(2, 5).Text
        ' The updation mode and the Last columns are written only for revised returns. They come
        ' from columns 28 to 34 of the active details row. For other return types they are not
        ' touched, so a new row keeps the table defaults and an existing row keeps its earlier
        ' values.
        If cboReturnType.Text = "Revised" Then
            dtrNewTransact.Item("UpdationMode") = cboUpdationMode.Text
            dtrNewTransact.Item("LastDeducteeRefNo") = sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 28).Text
            dtrNewTransact.Item("LastPAN") = sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 29).Text
            dtrNewTransact.Item("LastTDS") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 30).Value)
            dtrNewTransact.Item("LastSurcharge") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 31).Value)
            dtrNewTransact.Item("LastEduCess") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 32).Value)
            dtrNewTransact.Item("LastTotalTDSDeducted") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 33).Value)
            dtrNewTransact.Item("LastTotalTDSDeposited") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 34).Value)
        End If
        dtrNewTransact.Item("DeducteeRecNo") = sprEntry_Sheet1.Cells(2, 7).Text
        dtrNewTransact.Item("PANFlag") = sprEntry_Sheet1.Cells(3, 7).Text
        dtrNewTransact.Item("Pancounter") = sprEntry_Sheet1.Cells(4, 7).Text
        dtrNewTransact.Item("ReturnSecCode") = sprEntry_Sheet1.Cells(1, 9).Text
        ' The flag is 1 only when the label cell (4,2) reads exactly "Surcharge" once trimmed. Any
        ' other label stores 0.
        If sprEntry_Sheet1.Cells(4, 2).Text.Trim = "Surcharge" Then
            dtrNewTransact.Item("SurchargeApplicable") = 1
        Else
            dtrNewTransact.Item("SurchargeApplicable") = 0
        End If
        ' When the branch filter is "All", the branch comes from grid cell (7,7). Otherwise the
        ' branch chosen in the combo box is saved.
        If cboBranch.Text = "All" Then
            dtrNewTransact.Item("Branch") = sprEntry_Sheet1.Cells(7, 7).Text
        Else
            dtrNewTransact.Item("Branch") = cboBranch.Text
        End If

        dtrNewTransact.Item("SCRate") = Val(sprEntry_Sheet1.Cells(2, 9).Value)
        dtrNewTransact.Item("EmailID") = sprEntry_Sheet1.Cells(4, 5).Text
        dtrNewTransact.Item("ContactNo") = sprEntry_Sheet1.Cells(5, 5).Text
        dtrNewTransact.Item("Address") = sprEntry_Sheet1.Cells(6, 5).Text
        dtrNewTransact.Item("TIN") = sprEntry_Sheet1.Cells(7, 5).Text
        ' Column 11 of the entry sheet holds the cash-withdrawal amounts. Val stores a blank cell
        ' as 0.
        dtrNewTransact.Item("AmtSec194N") = Val(sprEntry_Sheet1.Cells(0, 11).Value)
        dtrNewTransact.Item("AmtSec194NF20L") = Val(sprEntry_Sheet1.Cells(1, 11).Value)
        dtrNewTransact.Item("AmtSec194NF1Crore") = Val(sprEntry_Sheet1.Cells(2, 11).Value)
        dtrNewTransact.Item("AmtSec194N3Crore") = Val(sprEntry_Sheet1.Cells(3, 11).Value)
        dtrNewTransact.Item("AmtSec194NF20L3Crore") = Val(sprEntry_Sheet1.Cells(4, 11).Value)
        dtrNewTransact.Item("AmtSec194NFT3Crore") = Val(sprEntry_Sheet1.Cells(5, 11).Value)
        dtrNewTransact.Item("TaxOptOut115BAC") = sprEntry_Sheet1.Cells(6, 11).Text

        ' Only the detached new row is added here. An existing row already belongs to dtTransact,
        ' and adding it again would raise an exception.
        If dtTransact.Rows.Count = 0 Then
            dtTransact.Rows.Add(dtrNewTransact)
        End If
        ' The entry is cleared only after UpdateDataSet returns. If the write throws, the grid
        ' keeps what the user typed.
        Call UpdateDataSet(SelectCmd, dtTransact)

        ClearTransaction()

    End Sub

End Class
