' Saves two kinds of Form 27EQ records from this form: the deductor and responsible-person header
' for the chosen assessee, financial year, return type and quarter, and one collection transaction
' entered in the sprEntry grid. SaveDeductorInfo replaces the header by deleting the matching rows
' and inserting one row built from the text boxes. It keeps a copy of the deleted rows so that
' RestoreDeductorRows can write them back if the insert fails. SaveTransaction validates the grid
' and checks that the deduction date falls inside the quarter. It then updates the row whose ID is
' held in the grid, or adds a new row to a table named after the financial year, and finally
' clears the entry. Both methods call CheckDatabaseConnection and a table-check routine before
' running any SQL.
Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the header instead of editing it: every row for the key (assessee, FY, '27EQ',
    ''' return type, quarter) is deleted, then one fresh row is inserted.
    ''' </summary>
    Private Sub SaveDeductorInfo()
        On Error GoTo ER
        Dim TmpDS As New DataTable
        Dim TmpSQL As String
        Dim TmpDR As DataRow
        ' Marks that the delete has run, so the error handler knows a restore is needed; it is
        ' cleared once the save has finished.
        Dim blnDeleted As Boolean = False

        CheckDatabaseConnection()
        Call CheckTDSComputationDeductorInfoTable()

        ' Single quotes in the text values are doubled so they stay inside the SQL literals;
        ' AssesseeNo is placed unquoted and compared as a number.
        TmpSQL = "Delete From TDS_Computation_DeductorInfo " _
        & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & Replace(lblFY.Text, "'", "''") & "' And" _
        & " Form ='27EQ'  " _
        & " And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' And " _
        & " Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "'"
        ' The DELETE text is turned into a SELECT with the same WHERE clause and run before the
        ' delete; this snapshot is what gets written back on failure.
        Dim TmpOld As DataTable = GetTable(Replace(TmpSQL, "Delete From", "Select * From"))
        ' blnDeleted takes RunSql's result, so a restore is attempted only when the delete
        ' reported success.
        blnDeleted = RunSql(TmpSQL)

        ' Uses the same filter as the delete, so right after it this usually returns an empty
        ' table; it supplies the column schema and the query UpdateDataSet works from.
        TmpSQL = "Select * From TDS_Computation_DeductorInfo" _
        & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & Replace(lblFY.Text, "'", "''") & "' And" _
        & " Form ='27EQ'  " _
        & " And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' And " _
        & " Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "'"
        TmpDS = GetTable(TmpSQL)
        TmpDR = TmpDS.NewRow
        ' Val turns the label text into a number, giving 0 when the text is not numeric.
        TmpDR.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        TmpDR.Item("Form") = "27EQ"
        TmpDR.Item("FY") = lblFY.Text
        TmpDR.Item("ReturnType") = cboReturnType.Text
        TmpDR.Item("Quarter") = cboQuarter.Text
        TmpDR.Item("PAN") = txtPAN.Text
        TmpDR.Item("TanRegNo") = txtTANRegNo.Text
        ' Only the name, branch and designation fields pass through ReplaceSpecialCharacter;
        ' address, phone and e-mail text is stored as typed.
        TmpDR.Item("DeductorName") = ReplaceSpecialCharacter(txtDeductorName.Text)
        TmpDR.Item("Branch") = ReplaceSpecialCharacter(txtBranch.Text)
        TmpDR.Item("DeductorType") = cboDeductorType.Text
        TmpDR.Item("LastDeductorType") = cboLastDeductorType.Text
        TmpDR.Item("FlatNo") = txtFlatNo.Text
        TmpDR.Item("Premise") = txtPremise.Text
        TmpDR.Item("Road") = txtRoad.Text
        TmpDR.Item("Area") = txtArea.Text
        TmpDR.Item("City") = txtCity.Text
        TmpDR.Item("State") = cboState.Text
        TmpDR.Item("PIN") = txtPIN.Text
        TmpDR.Item("ChangeInAddress") = cboAddressChange.Text
        TmpDR.Item("STD1") = txtSTD.Text
        TmpDR.Item("Phone1") = txtPhone.Text
        TmpDR.Item("STD2") = txtAltSTD.Text
        TmpDR.Item("Phone2") = txtAltPhone.Text
        TmpDR.Item("Email1") = txtEmail.Text
        TmpDR.Item("Email2") = txtAltEmail.Text

        TmpDR.Item("PAOCode") = txtPAOCode.Text
        TmpDR.Item("PAORegNo") = txtPAORegNo.Text
        TmpDR.Item("DDOCode") = txtDDOCode.Text
        TmpDR.Item("DDORegNo") = txtDDORegNo.Text

        TmpDR.Item("AIN") = txtAIN.Text
        TmpDR.Item("MinistryState") = cboMinistryState.Text
        TmpDR.Item("MinistryName") = cboMinistry.Text
        TmpDR.Item("MinistryOtherName") = txtMinistryOther.Text
        TmpDR.Item("PRName") = ReplaceSpecialCharacter(txtPRName.Text)
        ' PRPAN, and PreviousAckNo below, are written only if the table has those columns, so the
        ' save also works against a table without them; any other missing column raises an error
        ' that goes to ER.
        If TmpDS.Columns.Contains("PRPAN") = True Then
            TmpDR.Item("PRPAN") = txtPRPAN.Text
        End If
        TmpDR.Item("PRDesignation") = ReplaceSpecialCharacter(txtPRDesignation.Text)
        TmpDR.Item("PRFlat") = txtPRFlat.Text
        TmpDR.Item("PRPremises") = txtPRPremise.Text
        TmpDR.Item("PRRoad") = txtPRRoad.Text
        TmpDR.Item("PRArea") = txtPRArea.Text
        TmpDR.Item("PRCity") = txtPRTown.Text
        TmpDR.Item("PRState") = cboPRState.Text
        TmpDR.Item("PRPIN") = txtPRPIN.Text
        TmpDR.Item("PRChangeINAddress") = cboPRChangeINAddress.Text
        TmpDR.Item("PRSTD1") = txtPRSTD.Text
        TmpDR.Item("PRPhone1") = txtPRPhone.Text
        TmpDR.Item("PRSTD2") = txtPRAltSTD.Text
        TmpDR.Item("PRPhone2") = txtPRAltPhone.Text
        TmpDR.Item("PREmail1") = txtPREmail.Text
        TmpDR.Item("PREmail2") = txtPRAltEmail.Text
        TmpDR.Item("PRMobile") = txtPRMobileNo.Text
        If TmpDS.Columns.Contains("PreviousAckNo") = True Then
            TmpDR.Item("PreviousAckNo") = txtPreviousAckNo.Text
        End If
        TmpDR.Item("OriginalReceiptNo") = txtOrgReceiptNo.Text
        TmpDR.Item("PreviousReceiptNo") = txtPreviousReceiptNo.Text
        TmpDR.Item("ConsolidateHashCode") = txtConsolidateHash.Text
        TmpDS.Rows.Add(TmpDR)
        ' If the new row cannot be written, or an error is raised after the delete, the rows read
        ' before the delete are written back.
        If UpdateDataSet(TmpSQL, TmpDS) = False And blnDeleted = True Then Call RestoreDeductorRows(TmpSQL, TmpOld)
        blnDeleted = False

ExitProc:
        Exit Sub
ER:
        MsgBox("Error at frmNonSalaryTCS : SaveDeductorInfo " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' The restore gets the current TmpSQL and the pre-delete snapshot TmpOld, and runs only if
        ' the delete had succeeded.
        If blnDeleted = True Then Call RestoreDeductorRows(TmpSQL, TmpOld)
        Resume ExitProc
    End Sub
    ''' <summary>
    ''' Wraps Connect.RestoreRows so that a failure while restoring is shown as its own message
    ''' instead of propagating to the caller of SaveDeductorInfo.
    ''' </summary>
    Private Sub RestoreDeductorRows(ByVal TmpSQL As String, ByVal TmpOld As DataTable)
        Try
            Call Connect.RestoreRows(TmpSQL, TmpOld)
        Catch ex As Exception
            MsgBox("Error at frmNonSalaryTCS : RestoreDeductorRows " & vbNewLine & ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


    ''' <summary>
    ''' Each check below shows a message, focuses the offending sprEntry cell and exits before any
    ''' database work; grid cells are addressed as (row, column) in a fixed layout.
    ''' </summary>
    Private Sub SaveTransaction()
        On Error GoTo ER
        Dim TmpDS As DataTable
        Dim TmpDR As DataRow
        Dim TmpField(3) As String
        Dim TmpSQL As String
        Dim StartDate, EndDate As String
        Dim ITDOBTable As String

        Dim TmpID As Long

        ' Only the four quarter codes are accepted, and empty text is rejected too, because the
        ' quarter selects the date range used below.
        If cboQuarter.Text <> "Q1" And cboQuarter.Text <> "Q2" And cboQuarter.Text <> "Q3" And cboQuarter.Text <> "Q4" Then
            MsgBox("Select the Quarter for which you want to make the Transaction", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If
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

        ' A zero amount is allowed only in Delete mode; Val gives 0 for an empty or non-numeric
        ' cell, so those count as missing.
        If Val(sprEntry_Sheet1.Cells(5, 1).Value) = 0 And cboUpdationMode.Text <> "Delete" Then
            MsgBox("Please give Amount Received/Debited before Saving the Transaction", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(5, 1)
            Exit Sub
        End If

        ' A missing or invalid deduction date is tolerated only in Delete mode, and then the
        ' quarter range check is skipped entirely.
        If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) = False Then
            If cboUpdationMode.Text <> "Delete" Then
                MsgBox("Date of Deduction Not Given", MsgBoxStyle.Information)
                sprEntry.Focus()
                sprEntry_Sheet1.SetActiveCell(1, 1)
                Exit Sub
            End If

        Else
            StartDate = ""
            EndDate = ""

            ' Q1 to Q3 take their year from the first four characters of lblFY, and Q4 from the
            ' last four; for a label starting "2023" and ending "2024", Q2 is 01/07/2023 to
            ' 30/09/2023 and Q4 is 01/01/2024 to 31/03/2024.
            Select Case cboQuarter.Text
                Case "Q1"
                    StartDate = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    EndDate = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q2"
                    StartDate = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    EndDate = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)

                Case "Q3"
                    StartDate = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    EndDate = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)

                Case "Q4"
                    StartDate = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                    EndDate = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
            End Select

            ' Both bounds are inclusive; the day-first strings are parsed by CDate under the
            ' current culture.
            If CDate(sprEntry_Sheet1.Cells(1, 1).Text) < CDate(StartDate) Or CDate(sprEntry_Sheet1.Cells(1, 1).Text) > CDate(EndDate) Then
                MsgBox("Date of Deduction must be within the Quarter ", MsgBoxStyle.Information)
                sprEntry.Focus()
                sprEntry_Sheet1.SetActiveCell(1, 1)
                Exit Sub
            End If
        End If


        TmpDS = New DataTable

        CheckDatabaseConnection()
        Call CheckTDSNonSalaryTCSTransactionTable("")
        TmpID = 0
        ' Cell (0,7) holds the ID of the transaction being edited; when it is empty or 0 and the
        ' select finds no row, a new row is built.
        TmpID = Val(sprEntry_Sheet1.Cells(0, 7).Value)

        ' The table name embeds the FY label text, so it is quoted with brackets, or with
        ' backticks for MySQL.
        If blnIsMySql = False Then
            ITDOBTable = "[TDS_NonSalaryTCSTransaction_" & lblFY.Text & "]"
        Else
            ITDOBTable = "`TDS_NonSalaryTCSTransaction_" & lblFY.Text & "`"
        End If

        TmpSQL = "Select * From " & ITDOBTable & " Where ID =" & TmpID
        TmpDS = GetTable(TmpSQL)
        ' An existing row is edited in place; a new row is added to the table only just before the
        ' update.
        If TmpDS.Rows.Count = 0 Then
            TmpDR = TmpDS.NewRow
        Else
            TmpDR = TmpDS.Rows(0)
        End If
        TmpDR.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        TmpDR.Item("Quarter") = cboQuarter.Text
        TmpDR.Item("ReturnType") = cboReturnType.Text
        TmpDR.Item("DeducteeName") = ReplaceSpecialCharacter(sprEntry_Sheet1.Cells(2, 1).Text)
        TmpDR.Item("PAN") = sprEntry_Sheet1.Cells(4, 5).Text
        TmpDR.Item("PaymentDate") = sprEntry_Sheet1.Cells(0, 1).Text
        TmpDR.Item("DeductionDate") = sprEntry_Sheet1.Cells(1, 1).Text
        TmpDR.Item("TDSSection") = sprEntry_Sheet1.Cells(5, 7).Text
        TmpDR.Item("Rate") = sprEntry_Sheet1.Cells(6, 1).Text
        TmpDR.Item("ManualRate") = sprEntry_Sheet1.Cells(0, 3).Text


        TmpDR.Item("TotalValue") = Val(sprEntry_Sheet1.Cells(4, 1).Value)
        TmpDR.Item("AmountPaid") = Val(sprEntry_Sheet1.Cells(5, 1).Value)

        TmpDR.Item("TDS") = Val(sprEntry_Sheet1.Cells(3, 3).Value)
        TmpDR.Item("Surcharge") = Val(sprEntry_Sheet1.Cells(4, 3).Value)
        TmpDR.Item("EduCess") = Val(sprEntry_Sheet1.Cells(5, 3).Value)

        TmpDR.Item("TotalTDS") = Val(sprEntry_Sheet1.Cells(0, 5).Value)
        TmpDR.Item("AmtAfterTDS") = Val(sprEntry_Sheet1.Cells(1, 5).Value)

        ' Only the first character of the reason cell is stored.
        TmpDR.Item("ReasonForDeduction") = Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1)

        TmpDR.Item("CertNo") = sprEntry_Sheet1.Cells(2, 3).Text

        ' An empty challan status cell is saved as "NotPrepared".
        If sprEntry_Sheet1.Cells(0, 9).Text = "" Then
            TmpDR.Item("ChallanStatus") = "NotPrepared"
        Else
            TmpDR.Item("ChallanStatus") = sprEntry_Sheet1.Cells(0, 9).Text
        End If

        ' For an existing transaction, the tag comes from column 19 of the active row in
        ' sprTransDetails, so that row must be the one being edited; new transactions start
        ' untagged with 0.
        If TmpID > 0 Then
            TmpDR.Item("TagedChallanID") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 19).Value)
        Else
            TmpDR.Item("TagedChallanID") = 0
        End If

        TmpDR.Item("DeducteeCode") = sprEntry_Sheet1.Cells(1, 7).Text
        TmpDR.Item("NatureOfPayment") = sprEntry_Sheet1.Cells(3, 1).Text
        TmpDR.Item("DeducteeStatus") = sprEntry_Sheet1.Cells(2, 5).Text
        TmpDR.Item("ResStatus") = sprEntry_Sheet1.Cells(3, 5).Text
        TmpDR.Item("IsPermanentEstIndia") = sprEntry_Sheet1.Cells(6, 5).Text

        ' Revised returns also store the previous deductee values, taken from columns 23 to 29 of
        ' the active sprTransDetails row.
        If cboReturnType.Text = "Revised" Then
            TmpDR.Item("UpdationMode") = cboUpdationMode.Text
            TmpDR.Item("LastDeducteeRefNo") = sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 23).Text
            TmpDR.Item("LastPAN") = sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 24).Text
            TmpDR.Item("LastTDS") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 25).Value)
            TmpDR.Item("LastSurcharge") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 26).Value)
            TmpDR.Item("LastEduCess") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 27).Value)
            TmpDR.Item("LastTotalTDSDeducted") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 28).Value)
            TmpDR.Item("LastTotalTDSDeposited") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 29).Value)
        End If
        TmpDR.Item("DeducteeRecNo") = sprEntry_Sheet1.Cells(2, 7).Text
        TmpDR.Item("PANFlag") = sprEntry_Sheet1.Cells(3, 7).Text
        TmpDR.Item("Pancounter") = sprEntry_Sheet1.Cells(4, 7).Text
        ' Section codes starting with "M" are stored whole; any other code keeps only its last
        ' character, so "X1Y" is stored as "Y".
        If sprEntry_Sheet1.Cells(5, 7).Text.StartsWith("M") Then
            TmpDR.Item("ReturnSecCode") = sprEntry_Sheet1.Cells(5, 7).Text
        Else
            TmpDR.Item("ReturnSecCode") = Microsoft.VisualBasic.Right(sprEntry_Sheet1.Cells(5, 7).Text, 1)

        End If
        ' The surcharge flag is 1 only when the label cell (4,2) reads "Surcharge" after trimming.
        If sprEntry_Sheet1.Cells(4, 2).Text.Trim = "Surcharge" Then
            TmpDR.Item("SurchargeApplicable") = 1
        Else
            TmpDR.Item("SurchargeApplicable") = 0
        End If

        ' When the branch filter is "All", the branch comes from grid cell (5,5); otherwise the
        ' selected branch is used.
        If cboBranch.Text = "All" Then
            TmpDR.Item("Branch") = sprEntry_Sheet1.Cells(5, 5).Text
        Else
            TmpDR.Item("Branch") = cboBranch.Text
        End If
        TmpDR.Item("SCRate") = Val(sprEntry_Sheet1.Cells(1, 9).Value)
        TmpDR.Item("CentGovtPayYN") = sprEntry_Sheet1.Cells(3, 9).Text
        TmpDR.Item("CentGovtPayChallan") = sprEntry_Sheet1.Cells(4, 9).Text
        TmpDR.Item("CentGovtPayDate") = sprEntry_Sheet1.Cells(5, 9).Text
        TmpDR.Item("TaxOptOut115BAC") = sprEntry_Sheet1.Cells(6, 7).Text


        ' The count is still 0 for a new row because NewRow does not attach the row; this adds it
        ' exactly once.
        If TmpDS.Rows.Count = 0 Then
            TmpDS.Rows.Add(TmpDR)
        End If

        ' The entry is cleared after the update call, whatever UpdateDataSet returns.
        Call UpdateDataSet(TmpSQL, TmpDS)

        Call ClearTransaction()
ExitProc:
        Exit Sub
ER:
        MsgBox("Error at frmNonSalaryTCS : SaveTransaction " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub
End Class
