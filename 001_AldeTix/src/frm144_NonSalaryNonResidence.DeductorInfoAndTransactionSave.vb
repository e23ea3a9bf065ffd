' Saves the form's deductor details and one non-resident transaction to the database.
' SaveDeductorInfo replaces the stored deductor row for the current assessee, FY, form 144, return
' type and quarter: it deletes the row and inserts a new one built from the form's controls, and
' writes the old rows back if the insert fails. SaveTransaction checks the entry grid's cells
' against the selected quarter. It then inserts or updates a row in a transaction table named by
' tax year, keyed by the ID held in the grid, and finally clears the entry and reloads the
' transaction list.
Imports System.Math
Imports System.Data
Imports System.Data.Odbc
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

#Region " Common Routine Called "
    ''' <summary>
    ''' Saving is delete-then-insert on the five key fields (assessee, FY, form, return type,
    ''' quarter), so each save leaves at most the single row built here for that key, unless the
    ''' insert fails.
    ''' </summary>
    Private Sub SaveDeductorInfo()
        Dim dt As New DataTable
        Dim myrow As DataRow
        Dim strsql As String

        'Accept Deductor/Collector Details in dt
        DataGateway.CheckDatabaseConnection()
        CheckTDSComputationDeductorInfoTable()
        strsql = "Delete From TDSComputationDeductorInfoTY " & _
                 " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY='" & lblFY.Text.Replace("'", "''") & "' And Form ='144' " & _
                 "  And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "' And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "'"
        ' Rewriting "Delete From" to "Select * From" reads the exact rows the delete will remove,
        ' using the same WHERE clause. dtOld is what RestoreRows receives if the later update
        ' fails.
        Dim dtOld As DataTable = Connect.GetTable(Replace(strsql, "Delete From", "Select * From"))
        Connect.RunSql(strsql)


        ' The same filter is queried again after the delete. The result usually has no rows, but
        ' it carries the table's column schema, which NewRow needs.
        strsql = "Select * From TDSComputationDeductorInfoTY " & _
                 " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY='" & lblFY.Text.Replace("'", "''") & "' And Form ='144' " & _
                 "  And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "' And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "'"
        dt = Connect.GetTable(strsql)

        myrow = dt.NewRow

        ' Val turns a non-numeric assessee label into 0 rather than raising an error.
        myrow("AssesseeNo") = Val(lblAssesseeNo.Text)
        myrow("Form") = "144"
        myrow("FY") = lblFY.Text
        myrow("ReturnType") = cboReturnType.Text
        myrow("Quarter") = cboQuarter.Text
        myrow("PAN") = txtPAN.Text
        myrow("TanRegNo") = txtTANRegNo.Text
        ' Only deductor name, branch, responsible person's name, designation and country pass
        ' through ReplaceSpecialCharacter. The other fields are stored exactly as typed.
        myrow("DeductorName") = TaxPro_TDS.ReplaceSpecialCharacter(txtDeductorName.Text)
        myrow("Branch") = TaxPro_TDS.ReplaceSpecialCharacter(txtBranch.Text)
        myrow("DeductorType") = cboDeductorType.Text
        myrow("LastDeductorType") = cboLastDeductorType.Text

        myrow("FlatNo") = txtFlatNo.Text
        myrow("Premise") = txtPremise.Text
        myrow("Road") = txtRoad.Text
        myrow("Area") = txtArea.Text
        myrow("City") = txtCity.Text
        myrow("State") = cboState.Text
        myrow("PIN") = txtPIN.Text
        myrow("STD1") = txtSTD.Text
        myrow("Phone1") = txtPhone.Text
        myrow("Email1") = txtEmail.Text
        myrow("AIN") = txtAIN.Text
        myrow("MinistryState") = cboMinistryState.Text
        myrow("MinistryName") = cboMinistry.Text
        myrow("MinistryOtherName") = txtMinistryOther.Text

        myrow("PRName") = TaxPro_TDS.ReplaceSpecialCharacter(txtPRName.Text)
        ' PRPAN and PreviousAckNo are written only when the table has those columns, so a table
        ' without them still saves the remaining fields.
        If dt.Columns.Contains("PRPAN") = True Then
            myrow("PRPAN") = txtPRPAN.Text
        End If
        myrow("PRDesignation") = TaxPro_TDS.ReplaceSpecialCharacter(txtPRDesignation.Text)
        myrow("PRFlat") = txtPRFlat.Text
        myrow("PRPremises") = txtPRPremise.Text
        myrow("PRRoad") = txtPRRoad.Text
        myrow("PRArea") = txtPRArea.Text
        myrow("PRCity") = txtPRTown.Text
        myrow("PRState") = cboPRState.Text
        myrow("PRPIN") = txtPRPIN.Text
        myrow("PRSTD1") = txtPRSTD.Text
        myrow("PRPhone1") = txtPRPhone.Text
        myrow("PREmail1") = txtPREmail.Text
        myrow("PRCountry") = TaxPro_TDS.ReplaceSpecialCharacter(txtPRCountry.Text)
        If dt.Columns.Contains("PreviousAckNo") = True Then
            myrow("PreviousAckNo") = txtPreviousAckNo.Text
        End If
        myrow("OriginalReceiptNo") = txtOrgReceiptNo.Text
        myrow("PreviousReceiptNo") = txtPreviousReceiptNo.Text
        myrow("ConsolidateHashCode") = txtConsolidateHash.Text

        ' The new row is the only row in dt, so UpdateDataSet inserts just this record.
        dt.Rows.Add(myrow)
        ' If the new row cannot be written, the rows read before the delete are written back.
        If Connect.UpdateDataSet(strsql, dt) = False Then Connect.RestoreRows(strsql, dtOld)

    End Sub
    ''' <summary>
    ''' Checks run in a fixed order. The first failure shows a message, moves focus to the offending
    ''' grid cell and exits without touching the database.
    ''' </summary>
    Private Sub SaveTransaction()
        Dim dttran As DataTable
        Dim myrow As DataRow
        Dim strArrCode As String()
        Dim strsql As String
        Dim strT41table As String
        Dim lngID As Long
        Dim strFrom As String
        Dim strTo As String

        ' The quarter must be exactly Q1 to Q4, because the date range built below depends on it.
        If cboQuarter.Text <> "Q1" And cboQuarter.Text <> "Q2" And cboQuarter.Text <> "Q3" And cboQuarter.Text <> "Q4" Then
            MsgBox("Select the Quarter for which you want to make the Transaction", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If

        ' Grid cells are addressed as (row, column). Column 1 holds deductee name, nature of
        ' payment and amount, and column 3 holds the tax figures.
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

        ' A zero or non-numeric amount is accepted only when the updation mode is Delete.
        If Val(sprEntry_Sheet1.Cells(5, 1).Value) = 0 And cboUpdationMode.Text <> "Delete" Then
            MsgBox("Please give Amount Paid or Credited before Saving the Transaction", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(5, 1)
            Exit Sub
        End If
        ' A deduction date is demanded only when total TDS in cell (6,3) is above zero and the
        ' mode is not Delete.
        If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) = False And Val(sprEntry_Sheet1.Cells(6, 3).Text) > 0 Then
            If cboUpdationMode.Text <> "Delete" Then
                MsgBox("Date of Deduction Not Given", MsgBoxStyle.Information)
                sprEntry.Focus()
                sprEntry_Sheet1.SetActiveCell(1, 1)
                Exit Sub
            End If
        End If
        strFrom = ""
        strTo = ""
        ' The bounds are day-first strings. With an FY label such as "YYYY-YYYY", Q1 to Q3 take
        ' the first four characters as the year and Q4 takes the last four, so Q4 falls in the
        ' following calendar year.
        Select Case cboQuarter.Text
            Case "Q1"
                strFrom = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                strTo = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case "Q2"
                strFrom = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                strTo = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case "Q3"
                strFrom = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                strTo = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
            Case "Q4"
                strFrom = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                strTo = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
        End Select


        ' The range check runs only when the date parses. Both bounds are inclusive, and CDate
        ' reads the day-first strings using the current culture.
        If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) Then
            If CDate(sprEntry_Sheet1.Cells(1, 1).Text) < CDate(strFrom) Or CDate(sprEntry_Sheet1.Cells(1, 1).Text) > CDate(strTo) Then
                MsgBox("Date of Deduction must be within the Quarter ", MsgBoxStyle.Information)
                sprEntry.Focus()
                sprEntry_Sheet1.SetActiveCell(1, 1)
                Exit Sub
            End If
        End If


        dttran = New DataTable
        strArrCode = New String(3) {}
        DataGateway.CheckDatabaseConnection()

        CheckNonResidentTDSTable("")
        lngID = 0
        ' The grid's hidden cell (0,7) carries the ID of the transaction being edited. When the
        ' select finds no row, a fresh row is built; otherwise the found row is edited in place.
        lngID = Val(sprEntry_Sheet1.Cells(0, 7).Value)
        ' The table name ends with the tax year and is quoted with brackets or backticks depending
        ' on the database engine in use.
        If TaxPro_TDS.blnIsMySql = False Then
            strT41table = "[TDSForm144_NonResidentTDSTransaction_" & TaxPro_TDS.strTaxYear & "]"
        Else
            strT41table = "`TDSForm144_NonResidentTDSTransaction_" & TaxPro_TDS.strTaxYear & "`"
        End If
        strsql = "Select * From " & strT41table & " Where ID =" & lngID
        dttran = Connect.GetTable(strsql)
        If dttran.Rows.Count = 0 Then
            myrow = dttran.NewRow
        Else
            myrow = dttran.Rows(0)
        End If

        myrow("AssesseeNo") = Val(lblAssesseeNo.Text)
        myrow("Quarter") = cboQuarter.Text
        myrow("ReturnType") = cboReturnType.Text
        myrow("DeducteeName") = TaxPro_TDS.ReplaceSpecialCharacter(sprEntry_Sheet1.Cells(2, 1).Text)
        myrow("PAN") = sprEntry_Sheet1.Cells(3, 5).Text
        myrow("PaymentDate") = sprEntry_Sheet1.Cells(0, 1).Text
        myrow("DeductionDate") = sprEntry_Sheet1.Cells(1, 1).Text
        myrow("RateAsPer") = sprEntry_Sheet1.Cells(6, 1).Text
        If sprEntry_Sheet1.Cells(3, 1).Text.Length > 0 Then
            ' The section is the text before the first hyphen of the nature of payment, so
            ' "195-Other sums" stores "195".
            myrow("TDSSection") = sprEntry_Sheet1.Cells(3, 1).Text.Trim.Split("-"c)(0)
        Else
            myrow("TDSSection") = ""
        End If


        myrow("Rate") = sprEntry_Sheet1.Cells(7, 1).Text
        myrow("ManualRate") = sprEntry_Sheet1.Cells(0, 3).Text
        myrow("AmountPaid") = Val(sprEntry_Sheet1.Cells(5, 1).Value)
        myrow("TDS") = Val(sprEntry_Sheet1.Cells(3, 3).Value)
        myrow("Surcharge") = Val(sprEntry_Sheet1.Cells(4, 3).Value)
        myrow("EduCess") = Val(sprEntry_Sheet1.Cells(5, 3).Value)
        myrow("TotalTDS") = Val(sprEntry_Sheet1.Cells(6, 3).Value)
        myrow("AmtAfterTDS") = Val(sprEntry_Sheet1.Cells(7, 3).Value)
        ' Only the first character of the reason cell is kept as the reason code.
        myrow("ReasonForDeduction") = Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1)
        myrow("CertNo") = sprEntry_Sheet1.Cells(2, 3).Text

        ' A blank challan status is stored as "NotPrepared".
        If sprEntry_Sheet1.Cells(0, 9).Text = "" Then
            myrow("ChallanStatus") = "NotPrepared"
        Else
            myrow("ChallanStatus") = sprEntry_Sheet1.Cells(0, 9).Text
        End If
        ' For an existing transaction, the tagged challan ID is read from column 19 of the
        ' transaction list's active row, so that row must be the one being edited. New
        ' transactions get 0.
        If lngID > 0 Then
            myrow("TagedChallanID") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 19).Value)
        Else
            myrow("TagedChallanID") = 0
        End If


        myrow("DeducteeCode") = sprEntry_Sheet1.Cells(1, 7).Text
        myrow("NatureOfPayment") = sprEntry_Sheet1.Cells(3, 1).Text
        myrow("NatureOfRemittance") = sprEntry_Sheet1.Cells(4, 1).Text
        myrow("DeducteeStatus") = sprEntry_Sheet1.Cells(5, 7).Text
        myrow("ResStatus") = sprEntry_Sheet1.Cells(6, 7).Text
        myrow("AckNo15CA") = sprEntry_Sheet1.Cells(0, 5).Text
        myrow("GrossingUp") = sprEntry_Sheet1.Cells(1, 5).Text
        myrow("Country") = sprEntry_Sheet1.Cells(2, 5).Text
        ' UpdationMode is set only for revised returns. Otherwise the column keeps its current or
        ' default value.
        If cboReturnType.Text = "Revised" Then
            myrow("UpdationMode") = cboUpdationMode.Text
        End If
        myrow("DeducteeRecNo") = sprEntry_Sheet1.Cells(2, 7).Text
        myrow("PANFlag") = sprEntry_Sheet1.Cells(3, 7).Text
        myrow("Pancounter") = sprEntry_Sheet1.Cells(4, 7).Text


        myrow("ReturnSecCode") = sprEntry_Sheet1.Cells(1, 9).Text
        ' When the branch filter is "All", the branch comes from grid cell (7,7) instead of the
        ' combo box.
        If cboBranch.Text = "All" Then
            myrow("Branch") = sprEntry_Sheet1.Cells(7, 7).Text
        Else
            myrow("Branch") = cboBranch.Text
        End If

        myrow("EmailID") = sprEntry_Sheet1.Cells(4, 5).Text
        myrow("ContactNo") = sprEntry_Sheet1.Cells(5, 5).Text
        myrow("Address") = sprEntry_Sheet1.Cells(6, 5).Text

        myrow("AmtSec194N") = Val(sprEntry_Sheet1.Cells(0, 11).Value)
        myrow("AmtSec194NF20L") = Val(sprEntry_Sheet1.Cells(1, 11).Value)
        myrow("TDSYesNo") = sprEntry_Sheet1.Cells(2, 11).Text
        myrow("TIN") = sprEntry_Sheet1.Cells(4, 11).Text
        myrow("TaxOptOut115BAC") = sprEntry_Sheet1.Cells(6, 11).Text

        ' Only a new row needs adding. A fetched row was changed in place, and UpdateDataSet
        ' writes either case back using the same select.
        If dttran.Rows.Count = 0 Then dttran.Rows.Add(myrow)
        Connect.UpdateDataSet(strsql, dttran)

        ' The entry grid is cleared and the list reloaded after the update call, whatever it
        ' returned.
        ClearTransaction()
        LoadAllTransaction(False)

    End Sub
#End Region
End Class
