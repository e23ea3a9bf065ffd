' Saves two kinds of record from this form. The first is the deductor and responsible-person
' details for a 26Q return, keyed by assessee, financial year, return type and quarter. The second
' is one non-salary deduction entry taken from the entry spreadsheet. SaveDeductorInfo replaces
' the keyed row by deleting and then inserting, and it keeps a copy of the old rows so
' RestoreDeductorRows can write them back if the insert fails or an error follows the delete.
' SaveTransaction checks the entry sheet first, then inserts or edits one row in a per-year
' transaction table chosen by the ID held in the sheet. Errors in every method are shown in a
' message box.
Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    Private Sub SaveDeductorInfo()
        'update DeductorInfo
        On Error GoTo ErrPart
        Dim daTDSInfo As New DataTable
        Dim daOldInfo As New DataTable
        Dim strOldSQL As String
        ' Set only by the delete's result; both the failed-insert check and the error handler
        ' restore the old rows only when this is True.
        Dim blnDeleted As Boolean = False
        Dim drRow As DataRow
        Dim strSQL As String
        Call CheckDatabaseConnection()
        Call CheckTDSComputationDeductorInfoTable()
        ' Takes a snapshot with exactly the same filter as the delete below, so the rows that can
        ' be restored are exactly the rows that get removed.
        strOldSQL = "Select * From TDS_Computation_DeductorInfo  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY='" & SqlText(lblFY.Text) & "' And Form ='26Q'  " & _
            " And ReturnType='" & SqlText(cboReturnType.Text) & "' And Quarter ='" & SqlText(cboQuarter.Text) & "'"
        daOldInfo = GetTable(strOldSQL)
        strSQL = "Delete From TDS_Computation_DeductorInfo  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY='" & SqlText(lblFY.Text) & "' And Form ='26Q'  " & _
            " And ReturnType='" & SqlText(cboReturnType.Text) & "' And Quarter ='" & SqlText(cboQuarter.Text) & "'"
        ' If RunSql reports False, blnDeleted stays False and no restore is attempted later,
        ' because the old rows were not removed.
        blnDeleted = RunSql(strSQL)

        ' Reloads the same key after the delete, which should give an empty table when the delete
        ' worked. The table supplies the column schema for NewRow, and the same SQL is handed to
        ' UpdateDataSet to write the new row.
        strSQL = "Select * From TDS_Computation_DeductorInfo  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY='" & SqlText(lblFY.Text) & "' And Form ='26Q'  " & _
            " And ReturnType='" & SqlText(cboReturnType.Text) & "' And Quarter ='" & SqlText(cboQuarter.Text) & "'"
        daTDSInfo = GetTable(strSQL)
        drRow = daTDSInfo.NewRow
        drRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        drRow.Item("Form") = "26Q"
        drRow.Item("FY") = lblFY.Text
        drRow.Item("ReturnType") = cboReturnType.Text
        drRow.Item("Quarter") = cboQuarter.Text

        drRow.Item("PAN") = txtPAN.Text
        drRow.Item("TanRegNo") = txtTANRegNo.Text
        ' Only the deductor name, branch, responsible-person name and designation pass through
        ' ReplaceSpecialCharacter; every other field is stored as typed.
        drRow.Item("DeductorName") = ReplaceSpecialCharacter(txtDeductorName.Text)
        drRow.Item("Branch") = ReplaceSpecialCharacter(txtBranch.Text)
        drRow.Item("DeductorType") = cboDeductorType.Text
        drRow.Item("LastDeductorType") = cboLastDeductorType.Text
        drRow.Item("FlatNo") = txtFlatNo.Text
        drRow.Item("Premise") = txtPremise.Text
        drRow.Item("Road") = txtRoad.Text
        drRow.Item("Area") = txtArea.Text
        drRow.Item("City") = txtCity.Text
        drRow.Item("State") = cboState.Text
        drRow.Item("PIN") = txtPIN.Text
        drRow.Item("ChangeInAddress") = cboAddressChange.Text
        drRow.Item("STD1") = txtSTD.Text
        drRow.Item("Phone1") = txtPhone.Text
        drRow.Item("STD2") = txtAltSTD.Text
        drRow.Item("Phone2") = txtAltPhone.Text
        drRow.Item("Email1") = txtEmail.Text
        drRow.Item("Email2") = txtAltEmail.Text
        drRow.Item("PAOCode") = txtPAOCode.Text
        drRow.Item("PAORegNo") = txtPAORegNo.Text
        drRow.Item("DDOCode") = txtDDOCode.Text
        drRow.Item("DDORegNo") = txtDDORegNo.Text
        drRow.Item("AIN") = txtAIN.Text
        drRow.Item("MinistryState") = cboMinistryState.Text
        drRow.Item("MinistryName") = cboMinistry.Text
        drRow.Item("MinistryOtherName") = txtMinistryOther.Text
        drRow.Item("PRName") = ReplaceSpecialCharacter(txtPRName.Text)
        ' The column check lets the save work against a table that has no PRPAN column; the same
        ' guard protects PreviousAckNo below.
        If daTDSInfo.Columns.Contains("PRPAN") = True Then drRow.Item("PRPAN") = txtPRPAN.Text
        drRow.Item("PRDesignation") = ReplaceSpecialCharacter(txtPRDesignation.Text)

        drRow.Item("PRFlat") = txtPRFlat.Text
        drRow.Item("PRPremises") = txtPRPremise.Text
        drRow.Item("PRRoad") = txtPRRoad.Text
        drRow.Item("PRArea") = txtPRArea.Text
        drRow.Item("PRCity") = txtPRTown.Text
        drRow.Item("PRState") = cboPRState.Text
        drRow.Item("PRPIN") = txtPRPIN.Text
        drRow.Item("PRChangeINAddress") = cboPRChangeINAddress.Text
        drRow.Item("PRSTD1") = txtPRSTD.Text
        drRow.Item("PRPhone1") = txtPRPhone.Text
        drRow.Item("PRSTD2") = txtPRAltSTD.Text
        drRow.Item("PRPhone2") = txtPRAltPhone.Text
        drRow.Item("PREmail1") = txtPREmail.Text
        drRow.Item("PREmail2") = txtPRAltEmail.Text
        drRow.Item("PRMobile") = txtPRMobileNo.Text
        If daTDSInfo.Columns.Contains("PreviousAckNo") = True Then
            drRow.Item("PreviousAckNo") = txtPreviousAckNo.Text
        End If
        drRow.Item("OriginalReceiptNo") = txtOrgReceiptNo.Text
        drRow.Item("PreviousReceiptNo") = txtPreviousReceiptNo.Text
        drRow.Item("ConsolidateHashCode") = txtConsolidateHash.Text
        daTDSInfo.Rows.Add(drRow)
        ' If the write reports failure after a successful delete, the snapshot is written back.
        ' VB's And does not short-circuit, but both operands are plain Booleans here, so the
        ' result is the same.
        If UpdateDataSet(strSQL, daTDSInfo) = False And blnDeleted = True Then Call RestoreDeductorRows(strOldSQL, daOldInfo)
        blnDeleted = False
ExitPart:
        Exit Sub
' Any failure above shows its description and leaves the sub. If the delete already ran, the
' rows read before it are written back.
ErrPart:
        MsgBox("Error at frmNonSalaryTDS : SaveDeductorInfo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        If blnDeleted = True Then Call RestoreDeductorRows(strOldSQL, daOldInfo)
        Resume ExitPart
    End Sub
    ''' <summary>
    ''' Passes the snapshot and its SELECT to Connect.RestoreRows. Any exception is shown and
    ''' swallowed here, so a failed restore never reaches the caller's error handler.
    ''' </summary>
    Private Sub RestoreDeductorRows(ByVal strSQL As String, ByVal daOldInfo As DataTable)
        Try
            Connect.RestoreRows(strSQL, daOldInfo)
        Catch ex As Exception
            MsgBox("Error at frmNonSalaryTDS : RestoreDeductorRows " & vbCrLf & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub SaveTransaction()
        On Error GoTo ErrPart

        ' The quarter must be exactly Q1 to Q4; a blank or any other text stops the save before
        ' the database is touched.
        If cboQuarter.Text <> "Q1" And cboQuarter.Text <> "Q2" And cboQuarter.Text <> "Q3" And cboQuarter.Text <> "Q4" Then
            MsgBox("Select the Quarter for which you want to make the Transaction", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If

        ' Cells are addressed as (row, column): the deductee name is at row 2, column 1, and the
        ' nature of payment is at row 3, column 1.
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
        ' Val gives 0 for a blank or non-numeric cell, so a missing amount is rejected too, except
        ' in Delete updation mode.
        If Val(sprEntry_Sheet1.Cells(4, 1).Value) = 0 And cboUpdationMode.Text <> "Delete" Then 'added on 28 nov 2013 to skip validation of amount paid during deletion mode
            MsgBox("Please give Amount Paid or Credited before Saving the Transaction", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(4, 1)
            Exit Sub
        End If
        ' A missing or invalid deduction date is allowed only in Delete mode. A valid date is
        ' always checked against the quarter, even in Delete mode.
        If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) = False Then
            If cboUpdationMode.Text <> "Delete" Then
                MsgBox("Date of Deduction Not Given", MsgBoxStyle.Information)
                sprEntry.Focus()
                sprEntry_Sheet1.SetActiveCell(1, 1)
                Exit Sub
            End If
        Else
            ' Bounds come from the year label: Q1 to Q3 use its first four characters and Q4 its
            ' last four. For a label such as 2023-2024, Q3 runs from 01/10/2023 to 31/12/2023 and
            ' Q4 from 01/01/2024 to 31/03/2024.
            Dim Qfrom As String = ""
            Dim Qto As String = ""
            Select Case cboQuarter.Text
                Case "Q1"
                    Qfrom = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    Qto = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q2"
                    Qfrom = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    Qto = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q3"
                    Qfrom = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    Qto = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q4"
                    Qfrom = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                    Qto = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
            End Select
            ' Both bounds are inclusive. The strings are written day first, and CDate parses them
            ' with the current culture's date order.
            If CDate(sprEntry_Sheet1.Cells(1, 1).Text) < CDate(Qfrom) Or CDate(sprEntry_Sheet1.Cells(1, 1).Text) > CDate(Qto) Then
                MsgBox("Date of Deduction must be within the Quarter ", MsgBoxStyle.Information)
                sprEntry.Focus()
                sprEntry_Sheet1.SetActiveCell(1, 1)
                Exit Sub
            End If
        End If

        Dim daTDSTrans As New DataTable
        Dim drTransRow As DataRow
        Dim strSQL As String
        Dim strParts() As String
        ReDim strParts(3)
        Call CheckDatabaseConnection()
        Dim tableName As String
        Call CheckTDSNonSalaryTDSTransactionTable("")

        Dim lngID As Long = 0
        ' The saved ID lives at row 0, column 7; 0 or blank means the entry is new.
        lngID = Val(sprEntry_Sheet1.Cells(0, 7).Value) 'saved the Transaction ID
        ' There is one table per financial year. Its name is quoted with brackets for the
        ' non-MySQL database and with backticks for MySQL.
        If blnIsMySql = False Then
            tableName = "[TDS_NonSalaryTDSTransaction_" & lblFY.Text & "]"
        Else
            tableName = "`TDS_NonSalaryTDSTransaction_" & lblFY.Text & "`"
        End If
        strSQL = "Select * From " & tableName & " Where ID =" & lngID
        daTDSTrans = GetTable(strSQL)
        ' When no row matches, a fresh row is built and only added at the end. Otherwise the
        ' loaded row is edited in place.
        If daTDSTrans.Rows.Count = 0 Then
            drTransRow = daTDSTrans.NewRow
        Else
            drTransRow = daTDSTrans.Rows(0)
        End If
        drTransRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        drTransRow.Item("Quarter") = cboQuarter.Text
        drTransRow.Item("ReturnType") = cboReturnType.Text
        drTransRow.Item("DeducteeName") = ReplaceSpecialCharacter(sprEntry_Sheet1.Cells(2, 1).Text)
        drTransRow.Item("PAN") = sprEntry_Sheet1.Cells(4, 5).Text
        drTransRow.Item("PaymentDate") = sprEntry_Sheet1.Cells(0, 1).Text
        drTransRow.Item("DeductionDate") = sprEntry_Sheet1.Cells(1, 1).Text
        If sprEntry_Sheet1.Cells(3, 1).Text.Length > 0 Then
            ' Every description outside the three listed contractor texts takes the section from
            ' the text after the first hyphen. For example, "Fees -194J" splits into "Fees " and
            ' "194J". Text without a hyphen gives a one-element array, so strParts(1) raises an
            ' error and control jumps to ErrPart.
            strParts = Split(sprEntry_Sheet1.Cells(3, 1).Text, "-")
            Select Case sprEntry_Sheet1.Cells(3, 1).Text
                Case "Payment of contractors and sub contractors for Transporter u/s -194C", "Payment of contractors and sub contractors u/s -194C", "Payment of contractors and sub contractors for Transporter owns > 10 Goods Carriages u/s -194C"
                    drTransRow.Item("TDSSection") = "194C"
                Case Else
                    drTransRow.Item("TDSSection") = strParts(1)
            End Select
        Else
            drTransRow.Item("TDSSection") = ""
        End If
        drTransRow.Item("Rate") = sprEntry_Sheet1.Cells(5, 1).Text
        drTransRow.Item("ManualRate") = sprEntry_Sheet1.Cells(0, 3).Text
        drTransRow.Item("AmountPaid") = Val(sprEntry_Sheet1.Cells(4, 1).Value)
        drTransRow.Item("TDS") = Val(sprEntry_Sheet1.Cells(3, 3).Value)
        drTransRow.Item("Surcharge") = Val(sprEntry_Sheet1.Cells(4, 3).Value)
        drTransRow.Item("EduCess") = Val(sprEntry_Sheet1.Cells(5, 3).Value)

        drTransRow.Item("TotalTDS") = Val(sprEntry_Sheet1.Cells(0, 5).Value)
        drTransRow.Item("AmtAfterTDS") = Val(sprEntry_Sheet1.Cells(1, 5).Value)

        ' Only the first character of the reason is stored.
        drTransRow.Item("ReasonForDeduction") = Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1) 'get only firstchar R/N
        drTransRow.Item("CertNo") = sprEntry_Sheet1.Cells(2, 3).Text

        ' A blank challan status cell is stored as NotPrepared.
        If sprEntry_Sheet1.Cells(0, 9).Text = "" Then
            drTransRow.Item("ChallanStatus") = "NotPrepared"
        Else
            drTransRow.Item("ChallanStatus") = sprEntry_Sheet1.Cells(0, 9).Text
        End If

        ' An existing entry takes its tagged challan ID from column 18 of the active row in the
        ' transaction grid, so that row must be the one being edited. A new entry starts untagged
        ' with 0.
        If lngID > 0 Then
            drTransRow.Item("TagedChallanID") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 18).Value)
        Else
            drTransRow.Item("TagedChallanID") = 0
        End If
        drTransRow.Item("DeducteeCode") = sprEntry_Sheet1.Cells(1, 7).Text

        drTransRow.Item("AmtSec194N") = Val(sprEntry_Sheet1.Cells(1, 9).Value)
        drTransRow.Item("AmtSec194NF20L") = Val(sprEntry_Sheet1.Cells(2, 9).Value)
        drTransRow.Item("AmtSec194NF1Crore") = Val(sprEntry_Sheet1.Cells(3, 9).Value)
        drTransRow.Item("AmtSec194N3Crore") = Val(sprEntry_Sheet1.Cells(4, 9).Value)
        drTransRow.Item("AmtSec194NF20L3Crore") = Val(sprEntry_Sheet1.Cells(5, 9).Value)
        drTransRow.Item("AmtSec194NFT3Crore") = Val(sprEntry_Sheet1.Cells(6, 9).Value)

        drTransRow.Item("NatureOfPayment") = sprEntry_Sheet1.Cells(3, 1).Text

        drTransRow.Item("DeducteeStatus") = sprEntry_Sheet1.Cells(2, 5).Text
        drTransRow.Item("ResStatus") = sprEntry_Sheet1.Cells(3, 5).Text

        ' The previous-filing values are copied only for a Revised return, from columns 23 to 29
        ' of the grid's active row.
        If cboReturnType.Text = "Revised" Then
            drTransRow.Item("UpdationMode") = cboUpdationMode.Text
            drTransRow.Item("LastDeducteeRefNo") = sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 23).Text
            drTransRow.Item("LastPAN") = sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 24).Text
            drTransRow.Item("LastTDS") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 25).Value)
            drTransRow.Item("LastSurcharge") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 26).Value)
            drTransRow.Item("LastEduCess") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 27).Value)
            drTransRow.Item("LastTotalTDSDeducted") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 28).Value)
            drTransRow.Item("LastTotalTDSDeposited") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 29).Value)
        End If
        drTransRow.Item("DeducteeRecNo") = sprEntry_Sheet1.Cells(2, 7).Text
        drTransRow.Item("PANFlag") = sprEntry_Sheet1.Cells(3, 7).Text
        drTransRow.Item("Pancounter") = sprEntry_Sheet1.Cells(4, 7).Text
        drTransRow.Item("ReturnSecCode") = sprEntry_Sheet1.Cells(5, 7).Text

        ' The flag is 1 only when the label cell at row 4, column 2 reads Surcharge after
        ' trimming.
        If sprEntry_Sheet1.Cells(4, 2).Text.Trim = "Surcharge" Then
            drTransRow.Item("SurchargeApplicable") = 1
        Else
            drTransRow.Item("SurchargeApplicable") = 0
        End If

        ' When the branch filter is All, the branch comes from the sheet at row 5, column 5;
        ' otherwise the selected branch is used.
        If cboBranch.Text = "All" Then
            drTransRow.Item("Branch") = sprEntry_Sheet1.Cells(5, 5).Text
        Else
            drTransRow.Item("Branch") = cboBranch.Text
        End If

        ' The row is added only when it is new; an edited row already belongs to the table.
        If daTDSTrans.Rows.Count = 0 Then
            daTDSTrans.Rows.Add(drTransRow)
        End If
        ' The table is written back through the same SELECT used to load it. The entry is then
        ' cleared, while an error raised anywhere above skips the clearing.
        UpdateDataSet(strSQL, daTDSTrans)
        Call ClearTransaction()
ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frmNonSalaryTDS : SaveTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub
End Class
