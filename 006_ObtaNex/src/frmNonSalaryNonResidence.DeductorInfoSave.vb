' Saves the 27Q deductor details shown on the form as one row keyed by assessee number, financial
' year, return type and quarter. The existing rows for that key are snapshotted, deleted, and then
' a single new row built from the controls is written. Every text placed in the SQL goes through
' QuoteSqlText. The snapshot must be taken before the delete so that RestoreRows has the old data
' to put back.
Imports System.Data
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the deductor record for the current key with the values on screen. The delete and
    ''' the later write are separate calls, so if the write fails, the rows read before the delete
    ''' are written back.
    ''' </summary>
    Private Sub SaveDeductorInfo()
        Dim RS As New DataTable
        Dim strSQL As String
        Dim oRow As DataRow
        Call DataGateway.CheckDatabaseConnection()
        CheckTDSComputationDeductorInfoTable()
        ' Val reads only the leading number, so "12abc" gives 12 and an empty label gives 0.
        ' Invariant culture keeps a decimal point rather than a locale comma in the SQL.
        strSQL = "Delete From TDS_Computation_DeductorInfo  Where AssesseeNo =" & Val(lblAssesseeNo.Text).ToString(Globalization.CultureInfo.InvariantCulture) & " And FY='" & QuoteSqlText(lblFY.Text) & "' And Form ='27Q'   And ReturnType='" & QuoteSqlText(cboReturnType.Text) & "' And Quarter ='" & QuoteSqlText(cboQuarter.Text) & "'"
        ' Swapping the verb keeps the same WHERE clause, so the snapshot holds exactly the rows
        ' the delete removes.
        Dim dtOld As DataTable = Connect.GetTable(Replace(strSQL, "Delete From", "Select * From"))
        Call Connect.RunSql(strSQL)
        ' After the delete this query returns no rows for the key. It still supplies the table
        ' schema for NewRow and the command text that UpdateDataSet and RestoreRows use.
        strSQL = "Select * From TDS_Computation_DeductorInfo  Where AssesseeNo =" & Val(lblAssesseeNo.Text).ToString(Globalization.CultureInfo.InvariantCulture) & " And FY='" & QuoteSqlText(lblFY.Text) & "' And Form ='27Q'   And ReturnType='" & QuoteSqlText(cboReturnType.Text) & "' And Quarter ='" & QuoteSqlText(cboQuarter.Text) & "'"
        RS = Connect.GetTable(strSQL)
        oRow = RS.NewRow()
        oRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        oRow("Form") = "27Q"
        oRow("FY") = lblFY.Text
        oRow("ReturnType") = cboReturnType.Text
        oRow("Quarter") = cboQuarter.Text
        oRow("PAN") = txtPAN.Text
        oRow("TanRegNo") = txtTANRegNo.Text
        oRow("DeductorName") = ReplaceSpecialCharacter(txtDeductorName.Text)
        oRow("Branch") = ReplaceSpecialCharacter(txtBranch.Text)
        oRow("DeductorType") = cboDeductorType.Text
        oRow("LastDeductorType") = cboLastDeductorType.Text
        oRow("FlatNo") = txtFlatNo.Text
        oRow("Premise") = txtPremise.Text
        oRow("Road") = txtRoad.Text
        oRow("Area") = txtArea.Text
        oRow("City") = txtCity.Text
        oRow("State") = cboState.Text
        oRow("PIN") = txtPIN.Text
        oRow("ChangeInAddress") = cboAddressChange.Text
        oRow("STD1") = txtSTD.Text
        oRow("Phone1") = txtPhone.Text
        oRow("STD2") = txtAltSTD.Text
        oRow("Phone2") = txtAltPhone.Text
        oRow("Email1") = txtEmail.Text
        oRow("Email2") = txtAltEmail.Text
        oRow("PAOCode") = txtPAOCode.Text
        oRow("PAORegNo") = txtPAORegNo.Text
        oRow("DDOCode") = txtDDOCode.Text
        oRow("DDORegNo") = txtDDORegNo.Text
        oRow("AIN") = txtAIN.Text
        oRow("MinistryState") = cboMinistryState.Text
        oRow("MinistryName") = cboMinistry.Text
        oRow("MinistryOtherName") = txtMinistryOther.Text
        oRow("PRName") = ReplaceSpecialCharacter(txtPRName.Text)
        ' PRPAN is written only when the table has that column, so tables without it still save.
        If RS.Columns.Contains("PRPAN") Then
            oRow("PRPAN") = txtPRPAN.Text
        End If
        oRow("PRDesignation") = ReplaceSpecialCharacter(txtPRDesignation.Text)
        oRow("PRFlat") = txtPRFlat.Text
        oRow("PRPremises") = txtPRPremise.Text
        oRow("PRRoad") = txtPRRoad.Text
        oRow("PRArea") = txtPRArea.Text
        oRow("PRCity") = txtPRTown.Text
        oRow("PRState") = cboPRState.Text
        oRow("PRPIN") = txtPRPIN.Text
        oRow("PRChangeINAddress") = cboPRChangeINAddress.Text
        oRow("PRSTD1") = txtPRSTD.Text
        oRow("PRPhone1") = txtPRPhone.Text
        oRow("PRSTD2") = txtPRAltSTD.Text
        oRow("PRPhone2") = txtPRAltPhone.Text
        oRow("PREmail1") = txtPREmail.Text
        oRow("PREmail2") = txtPRAltEmail.Text
        oRow("PRMobile") = txtPRMobileNo.Text
        ' PreviousAckNo is optional in the same way as PRPAN.
        If RS.Columns.Contains("PreviousAckNo") Then
            oRow("PreviousAckNo") = txtPreviousAckNo.Text
        End If
        oRow("OriginalReceiptNo") = txtOrgReceiptNo.Text
        oRow("PreviousReceiptNo") = txtPreviousReceiptNo.Text
        oRow("ConsolidateHashCode") = txtConsolidateHash.Text
        ' The table now holds just this one row, so the key ends with a single record when the
        ' update succeeds.
        RS.Rows.Add(oRow)
        ' On failure the rows read before the delete are written back through the same select
        ' text.
        If Connect.UpdateDataSet(strSQL, RS) = False Then Connect.RestoreRows(strSQL, dtOld)
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value stays inside its SQL literal, e.g. O'Neil becomes
    ''' O''Neil. Nothing becomes an empty string, so the clause compares to ''.
    ''' </summary>
    Private Shared Function QuoteSqlText(ByVal value As String) As String
        If value Is Nothing Then Return String.Empty
        Return value.Replace("'", "''")
    End Function
End Class
