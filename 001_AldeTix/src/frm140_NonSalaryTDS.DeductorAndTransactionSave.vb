' Saves two kinds of form 140 data. The first is the deductor and responsible-person header for
' one assessee, FY, return type and quarter. The second is a single deductee transaction typed
' into the sprEntry grid. SaveDeductorInfo replaces the header by deleting and re-inserting it,
' and keeps a copy of the old rows so it can restore them if the write fails. SaveTransaction
' checks grid cells in a fixed order, inserts or updates one row in the tax-year transaction table
' by the ID held in the grid, and then calls ClearTransaction. Both methods call
' DataGateway.CheckDatabaseConnection and a table-check routine before they run any query.
Imports System.Data.OleDb

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the header by deleting and inserting. The key is AssesseeNo, FY, Form '140',
    ''' ReturnType and Quarter, so saving again for the same key leaves only the newly added row.
    ''' </summary>
    Private Sub SaveDeductorInfo()
        Dim dt As New DataTable
        DataGateway.CheckDatabaseConnection()
        CheckTDSComputationDeductorInfoTable()
        Dim dr As DataRow
        ' Single quotes are doubled so a value such as O'Brien becomes O''Brien inside the SQL
        ' literal. AssesseeNo goes through Val, so text that is not numeric filters on 0.
        Dim strSql As String = "Delete From TDSComputationDeductorInfoTY  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY='" & lblFY.Text.Replace("'", "''") & "' And Form ='140'   And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "' And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "'"
        ' The snapshot reuses the delete's WHERE clause as a SELECT. It must run before RunSql, or
        ' the rows to restore would already be gone.
        Dim dtOld As DataTable = Connect.GetTable(Replace(strSql, "Delete From", "Select * From"))
        Connect.RunSql(strSql)
        ' Selecting the same key after the delete gives an empty table with the right columns. The
        ' new row is built from it, and the same SQL is passed to UpdateDataSet.
        strSql = "Select * From TDSComputationDeductorInfoTY  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY='" & lblFY.Text.Replace("'", "''") & "' And Form ='140'   And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "' And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "'"
        dt = Connect.GetTable(strSql)
        dr = dt.NewRow()
        dr("AssesseeNo") = Val(lblAssesseeNo.Text)
        dr("Form") = "140"
        dr("FY") = lblFY.Text
        dr("ReturnType") = cboReturnType.Text
        dr("Quarter") = cboQuarter.Text
        dr("PAN") = txtPAN.Text
        ' Only the deductor name, branch, PR name and PR designation go through
        ' ReplaceSpecialCharacter. The other fields are stored as typed.
        dr("DeductorName") = TaxPro_TDS.ReplaceSpecialCharacter(txtDeductorName.Text)
        dr("Branch") = TaxPro_TDS.ReplaceSpecialCharacter(txtBranch.Text)
        dr("DeductorType") = cboDeductorType.Text
        dr("LastDeductorType") = cboLastDeductorType.Text
        dr("FlatNo") = txtFlatNo.Text
        dr("Premise") = txtPremise.Text
        dr("Road") = txtRoad.Text
        dr("Area") = txtArea.Text
        dr("City") = txtCity.Text
        dr("State") = cboState.Text
        dr("PIN") = txtPIN.Text
        dr("STD1") = txtSTD.Text
        dr("Phone1") = txtPhone.Text
        dr("Email1") = txtEmail.Text
        dr("AIN") = txtAIN.Text
        dr("MinistryState") = cboMinistryState.Text
        dr("MinistryName") = cboMinistry.Text
        dr("MinistryOtherName") = txtMinistryOther.Text
        dr("PRName") = TaxPro_TDS.ReplaceSpecialCharacter(txtPRName.Text)
        ' PRPAN and PreviousAckNo are written only if the table has those columns, so a table
        ' without them still saves.
        If dt.Columns.Contains("PRPAN") Then
            dr("PRPAN") = txtPRPAN.Text
        End If
        dr("PRDesignation") = TaxPro_TDS.ReplaceSpecialCharacter(txtPRDesignation.Text)
        dr("PRFlat") = txtPRFlat.Text
        dr("PRPremises") = txtPRPremise.Text
        dr("PRRoad") = txtPRRoad.Text
        dr("PRArea") = txtPRArea.Text
        dr("PRCity") = txtPRTown.Text
        dr("PRState") = cboPRState.Text
        dr("PRPIN") = txtPRPIN.Text
        dr("PRSTD1") = txtPRSTD.Text
        dr("PRPhone1") = txtPRPhone.Text
        dr("PREmail1") = txtPREmail.Text
        ' Only the country is trimmed. The other address fields keep any surrounding spaces.
        dr("PRCountry") = Trim(txtPRCountry.Text)
        If dt.Columns.Contains("PreviousAckNo") Then
            dr("PreviousAckNo") = txtPreviousAckNo.Text
        End If
        dr("OriginalReceiptNo") = txtOrgReceiptNo.Text
        dr("PreviousReceiptNo") = txtPreviousReceiptNo.Text
        dr("ConsolidateHashCode") = txtConsolidateHash.Text
        dt.Rows.Add(dr)
        ' If it cannot be written, the rows read before the delete are written back.
        If Connect.UpdateDataSet(strSql, dt) = False Then Connect.RestoreRows(strSql, dtOld)
    End Sub

    ''' <summary>
    ''' Runs a chain of checks on the entry grid. On the first failure it shows a message, focuses
    ''' the offending cell and saves nothing.
    ''' </summary>
    Private Sub SaveTransaction()
        ' Quarter must be exactly Q1, Q2, Q3 or Q4. An empty combo or any other text stops the
        ' save.
        If cboQuarter.Text <> "Q1" And cboQuarter.Text <> "Q2" And cboQuarter.Text <> "Q3" And cboQuarter.Text <> "Q4" Then
            MsgBox("Select the Quarter for which you want to make the Transaction", MsgBoxStyle.Information)
            cboQuarter.Focus()
        Else
            If sprEntry_Sheet1.Cells(2, 1).Text = "" Then
                MsgBox("Please check whether you have Selected Name of Deductee or Not before Saving the Transaction", MsgBoxStyle.Information)
                sprEntry.Focus()
                sprEntry_Sheet1.SetActiveCell(2, 1)
            Else
                If sprEntry_Sheet1.Cells(6, 3).Text = "" Then
                    MsgBox("Please check whether Whether the total amount of tax deducted has been deposited (Yes/No)", MsgBoxStyle.Information)
                    sprEntry.Focus()
                    sprEntry_Sheet1.SetActiveCell(6, 3)
                Else
                    If sprEntry_Sheet1.Cells(3, 1).Text = "" Then
                        MsgBox("Please check whether you have Selected Nature of Payment or Not before Saving the Transaction", MsgBoxStyle.Information)
                        sprEntry.Focus()
                        sprEntry_Sheet1.SetActiveCell(3, 1)
                    Else
                        ' Val of an empty cell is 0, so a blank amount fails too. A zero amount is
                        ' accepted only when the updation mode is Delete.
                        If Val(sprEntry_Sheet1.Cells(4, 1).Value) = 0 And cboUpdationMode.Text <> "Delete" Then
                            MsgBox("Please give Amount Paid or Credited before Saving the Transaction", MsgBoxStyle.Information)
                            sprEntry.Focus()
                            sprEntry_Sheet1.SetActiveCell(4, 1)
                        Else
                            Dim dt As DataTable
                            Dim dr As DataRow
                            Dim arrSection() As String
                            Dim strSql, strTable As String
                            Dim lngID As Long
                            ' A missing deduction date blocks the save only when total TDS in cell
                            ' (0,5) is above 0 and the mode is not Delete. In Delete mode the save
                            ' goes on without a date, and the quarter range check in the Else
                            ' branch is skipped.
                            If Not IsDate(sprEntry_Sheet1.Cells(1, 1).Text) And Val(sprEntry_Sheet1.Cells(0, 5).Text) > 0 Then
                                If cboUpdationMode.Text <> "Delete" Then
                                    MsgBox("Date of Deduction Not Given", MsgBoxStyle.Information)
                                    sprEntry.Focus()
                                    sprEntry_Sheet1.SetActiveCell(1, 1)
                                    Exit Sub
                                End If
                            Else
                                Dim strFromDate As String = ""
                                Dim strToDate As String = ""
                                ' Q1 to Q3 take their year from the first four characters of
                                ' lblFY, and Q4 from the last four. For example, Q3 spans 01/10 to
                                ' 31/12 of the leading year, while Q4 spans 01/01 to 31/03 of the
                                ' trailing year. CDate reads these dd/MM strings using the current
                                ' culture.
                                Select Case cboQuarter.Text
                                    Case "Q1"
                                        strFromDate = "01/04/" & Strings.Left(lblFY.Text, 4)
                                        strToDate = "30/06/" & Strings.Left(lblFY.Text, 4)
                                    Case "Q2"
                                        strFromDate = "01/07/" & Strings.Left(lblFY.Text, 4)
                                        strToDate = "30/09/" & Strings.Left(lblFY.Text, 4)
                                    Case "Q3"
                                        strFromDate = "01/10/" & Strings.Left(lblFY.Text, 4)
                                        strToDate = "31/12/" & Strings.Left(lblFY.Text, 4)
                                    Case "Q4"
                                        strFromDate = "01/01/" & Strings.Right(lblFY.Text, 4)
                                        strToDate = "31/03/" & Strings.Right(lblFY.Text, 4)
                                End Select
                                ' When total TDS is 0 and no valid date was entered, this test is
                                ' false, so the save continues with no range check.
                                If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) Then
                                    ' Both bounds are inclusive: a deduction dated 30/06 is
                                    ' accepted for Q1.
                                    If CDate(sprEntry_Sheet1.Cells(1, 1).Text) < CDate(strFromDate) Or CDate(sprEntry_Sheet1.Cells(1, 1).Text) > CDate(strToDate) Then
                                        MsgBox("Date of Deduction must be within the Quarter ", MsgBoxStyle.Information)
                                        sprEntry.Focus()
                                        sprEntry_Sheet1.SetActiveCell(1, 1)
                                        Exit Sub
                                    End If
                                End If
                            End If
                            dt = New DataTable
                            arrSection = New String(3) {}
                            DataGateway.CheckDatabaseConnection()
                            CheckTDSNonSalaryTDSTransactionTable("")
                            lngID = 0
                            ' The record ID comes from hidden cell (0,7), and Val turns empty text
                            ' into 0. The select below decides between inserting and updating.
                            lngID = CLng(Val(sprEntry_Sheet1.Cells(0, 7).Value))
                            ' The table name carries the tax year and is quoted with brackets for
                            ' the non-MySQL database or backticks for MySQL.
                            If Not TaxPro_TDS.blnIsMySql Then
                                strTable = "[TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "]"
                            Else
                                strTable = "`TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "`"
                            End If
                            strSql = "Select * From " & strTable & " Where ID =" & CStr(lngID)
                            dt = Connect.GetTable(strSql)
                            ' If no row has this ID, a new row is built; otherwise the fetched row
                            ' is edited in place.
                            If dt.Rows.Count = 0 Then
                                dr = dt.NewRow()
                            Else
                                dr = dt.Rows(0)
                            End If
                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("Quarter") = cboQuarter.Text
                            dr("ReturnType") = cboReturnType.Text
                            dr("DeducteeName") = TaxPro_TDS.ReplaceSpecialCharacter(sprEntry_Sheet1.Cells(2, 1).Text)
                            dr("PAN") = sprEntry_Sheet1.Cells(4, 5).Text
                            dr("PaymentDate") = sprEntry_Sheet1.Cells(0, 1).Text
                            dr("DeductionDate") = sprEntry_Sheet1.Cells(1, 1).Text
                            If sprEntry_Sheet1.Cells(3, 1).Text.Length > 0 Then
                                ' TDSSection is the second hyphen-separated part of the Nature of
                                ' Payment text. For example, "A-B-C" stores "B", while the full
                                ' text is kept in NatureOfPayment.
                                arrSection = Split(sprEntry_Sheet1.Cells(3, 1).Text, "-")
                                dr("TDSSection") = arrSection(1)
                            Else
                                dr("TDSSection") = ""
                            End If
                            dr("Rate") = sprEntry_Sheet1.Cells(5, 1).Text
                            dr("ManualRate") = sprEntry_Sheet1.Cells(0, 3).Text
                            dr("AmountPaid") = Val(sprEntry_Sheet1.Cells(4, 1).Value)
                            dr("TDS") = Val(sprEntry_Sheet1.Cells(3, 3).Value)
                            ' A cell value of Nothing or DBNull is stored as 0 rather than passed
                            ' to Val.
                            If sprEntry_Sheet1.Cells(4, 3).Value Is Nothing OrElse IsDBNull(sprEntry_Sheet1.Cells(4, 3).Value) Then
                                dr("Surcharge") = 0
                            Else
                                dr("Surcharge") = Val(sprEntry_Sheet1.Cells(4, 3).Value)
                            End If
                            If sprEntry_Sheet1.Cells(5, 3).Value Is Nothing OrElse IsDBNull(sprEntry_Sheet1.Cells(5, 3).Value) Then
                                dr("EduCess") = 0
                            Else
                                dr("EduCess") = Val(sprEntry_Sheet1.Cells(5, 3).Value)
                            End If
                            dr("TDSYesNo") = sprEntry_Sheet1.Cells(6, 3).Text
                            dr("TotalTDS") = Val(sprEntry_Sheet1.Cells(0, 5).Value)
                            dr("AmtAfterTDS") = Val(sprEntry_Sheet1.Cells(1, 5).Value)
                            ' Only the first character of the reason cell is stored.
                            dr("ReasonForDeduction") = Strings.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1)
                            dr("CertNo") = sprEntry_Sheet1.Cells(2, 3).Text
                            ' An empty challan status cell is saved as "NotPrepared".
                            If sprEntry_Sheet1.Cells(0, 9).Text = "" Then
                                dr("ChallanStatus") = "NotPrepared"
                            Else
                                dr("ChallanStatus") = sprEntry_Sheet1.Cells(0, 9).Text
                            End If
                            ' For an existing record, the tagged challan ID is read from column 18
                            ' of the active row in sprTransDetails, so that grid's active row must
                            ' be the record being edited. A new record gets 0.
                            If lngID > 0 Then
                                dr("TagedChallanID") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 18).Value)
                            Else
                                dr("TagedChallanID") = 0
                            End If
                            dr("DeducteeCode") = sprEntry_Sheet1.Cells(1, 7).Text
                            dr("AmtSec194N") = Val(sprEntry_Sheet1.Cells(1, 9).Value)
                            dr("AmtSec194NF20L") = Val(sprEntry_Sheet1.Cells(2, 9).Value)
                            dr("UIDNo") = sprEntry_Sheet1.Cells(3, 9).Text
                            dr("NatureOfPayment") = sprEntry_Sheet1.Cells(3, 1).Text
                            dr("DeducteeStatus") = sprEntry_Sheet1.Cells(2, 5).Text
                            dr("ResStatus") = sprEntry_Sheet1.Cells(3, 5).Text
                            ' UpdationMode is set only for Revised returns. Otherwise an existing
                            ' row keeps its stored value.
                            If cboReturnType.Text = "Revised" Then
                                dr("UpdationMode") = cboUpdationMode.Text
                            End If
                            dr("DeducteeRecNo") = sprEntry_Sheet1.Cells(2, 7).Text
                            dr("PANFlag") = sprEntry_Sheet1.Cells(3, 7).Text
                            dr("Pancounter") = sprEntry_Sheet1.Cells(4, 7).Text
                            dr("ReturnSecCode") = sprEntry_Sheet1.Cells(5, 7).Text
                            ' When the branch filter is "All", the branch comes from the grid cell
                            ' rather than the combo.
                            If cboBranch.Text = "All" Then
                                dr("Branch") = sprEntry_Sheet1.Cells(5, 5).Text
                            Else
                                dr("Branch") = cboBranch.Text
                            End If
                            ' Only a new row is added. An edited existing row is already in dt, so
                            ' UpdateDataSet writes it as an update.
                            If dt.Rows.Count = 0 Then
                                dt.Rows.Add(dr)
                            End If
                            ' ClearTransaction runs whatever UpdateDataSet returns, and no restore
                            ' step follows here.
                            Connect.UpdateDataSet(strSql, dt)
                            ClearTransaction()
                        End If
                    End If
                End If
            End If
        End If
    End Sub
End Class
