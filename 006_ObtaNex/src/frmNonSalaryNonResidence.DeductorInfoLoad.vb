' Fills the deductor and responsible-person fields of the 27Q screen from the stored deductor row
' for the current assessee, financial year, return type and quarter. It reads through either the
' SQL Server or the MySQL reader, depending on blnIsMySql. The key is the same one
' SaveDeductorInfo deletes and rewrites, and only the first matching row is read. After the fields
' are filled, or after a load error, an empty previous acknowledgement number is filled by
' GetPreviousPRN for the quarter before the selected one. Errors are shown in a message box, the
' open reader is closed, and that lookup still runs.
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports VB = Microsoft.VisualBasic


Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' When no row matches, every control keeps whatever it held before the call. Only the
    ''' acknowledgement lookup after L0 can then change the screen.
    ''' </summary>
    Private Sub LoadDeductorInfo()
        Dim sqlCmdString  As String
        Dim objDataReader As SqlClient.SqlDataReader
        ' Holds whichever reader is open, typed as IDataReader, so the code at ErrPart can close
        ' the SQL Server reader or the MySQL reader without knowing which branch ran.
        Dim OpenReader As System.Data.IDataReader = Nothing

        ' From here any error jumps to ErrPart, which reports it, closes the open reader and
        ' resumes at L0, so the acknowledgement lookup still runs after a failed load.
        On Error GoTo ErrPart
        ' Both checks run before the query is built, and any error they raise goes to ErrPart like
        ' a failed read.
        Call CheckDatabaseConnection()
        Call CheckTDSComputationDeductorInfoTable()

        ' The filter uses the same five parts as SaveDeductorInfo: assessee number, financial
        ' year, the fixed form "27Q", return type and quarter. That method keeps one row for each
        ' such key.
        sqlCmdString = "Select * From TDS_Computation_DeductorInfo  Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Form ='27Q'   And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"

        ' The two branches set the same controls from the same columns in the same order, so a
        ' column added or renamed in one branch must be changed in the other too.
        If blnIsMySql = False Then


            objDataReader = Connect.GetReader(sqlCmdString)
            OpenReader = objDataReader

            ' Read returns False when no row matches, and then every assignment is skipped. Only
            ' the first row is read even if more exist.
            If objDataReader.Read Then
                ' IIf turns a database NULL into an empty string, because converting DBNull
                ' straight to String would raise an error and send control to ErrPart.
                txtPAN.Text = IIf(IsDBNull(objDataReader.Item("PAN")) = True, "", objDataReader.Item("PAN"))
                txtTANRegNo.Text = IIf(IsDBNull(objDataReader.Item("TanRegNo")) = True, "", objDataReader.Item("TanRegNo"))
                txtDeductorName.Text = IIf(IsDBNull(objDataReader.Item("DeductorName")) = True, "", objDataReader.Item("DeductorName"))
                txtBranch.Text = IIf(IsDBNull(objDataReader.Item("Branch")) = True, "", objDataReader.Item("Branch"))
                ' A combo box is set only when the stored text is already one of its items, so an
                ' unknown or empty value leaves the current selection. The same check guards the
                ' other four combo boxes loaded through Items.Contains.
                If cboDeductorType.Items.Contains(IIf(IsDBNull(objDataReader.Item("DeductorType")) = True, "", objDataReader.Item("DeductorType")).ToString) Then
                    cboDeductorType.Text = IIf(IsDBNull(objDataReader.Item("DeductorType")) = True, "", objDataReader.Item("DeductorType"))
                End If
                If cboLastDeductorType.Items.Contains(IIf(IsDBNull(objDataReader.Item("LastDeductorType")) = True, "", objDataReader.Item("LastDeductorType")).ToString) Then
                    cboLastDeductorType.Text = IIf(IsDBNull(objDataReader.Item("LastDeductorType")) = True, "", objDataReader.Item("LastDeductorType"))
                End If
                txtFlatNo.Text = IIf(IsDBNull(objDataReader.Item("FlatNo")) = True, "", objDataReader.Item("FlatNo"))
                txtPremise.Text = IIf(IsDBNull(objDataReader.Item("Premise")) = True, "", objDataReader.Item("Premise"))
                txtRoad.Text = IIf(IsDBNull(objDataReader.Item("Road")) = True, "", objDataReader.Item("Road"))
                txtArea.Text = IIf(IsDBNull(objDataReader.Item("Area")) = True, "", objDataReader.Item("Area"))
                txtCity.Text = IIf(IsDBNull(objDataReader.Item("City")) = True, "", objDataReader.Item("City"))
                If cboState.Items.Contains(IIf(IsDBNull(objDataReader.Item("State")) = True, "", objDataReader.Item("State")).ToString) Then
                    cboState.Text = IIf(IsDBNull(objDataReader.Item("State")) = True, "", objDataReader.Item("State"))
                End If
                txtPIN.Text = IIf(IsDBNull(objDataReader.Item("PIN")) = True, "", objDataReader.Item("PIN"))
                ' This combo box is set only for a non-empty value, and its item list is not
                ' checked. A NULL or empty column keeps the current choice.
                If IIf(IsDBNull(objDataReader.Item("ChangeInAddress")) = True, "", objDataReader.Item("ChangeInAddress")) <> "" Then
                    cboAddressChange.Text = IIf(IsDBNull(objDataReader.Item("ChangeInAddress")) = True, "", objDataReader.Item("ChangeInAddress"))
                End If
                txtSTD.Text = IIf(IsDBNull(objDataReader.Item("STD1")) = True, "", objDataReader.Item("STD1"))
                txtPhone.Text = IIf(IsDBNull(objDataReader.Item("Phone1")) = True, "", objDataReader.Item("Phone1"))
                txtAltSTD.Text = IIf(IsDBNull(objDataReader.Item("STD2")) = True, "", objDataReader.Item("STD2"))
                txtAltPhone.Text = IIf(IsDBNull(objDataReader.Item("Phone2")) = True, "", objDataReader.Item("Phone2"))
                txtEmail.Text = IIf(IsDBNull(objDataReader.Item("Email1")) = True, "", objDataReader.Item("Email1"))
                txtAltEmail.Text = IIf(IsDBNull(objDataReader.Item("Email2")) = True, "", objDataReader.Item("Email2"))
                txtPAOCode.Text = IIf(IsDBNull(objDataReader.Item("PAOCode")) = True, "", objDataReader.Item("PAOCode"))
                txtPAORegNo.Text = IIf(IsDBNull(objDataReader.Item("PAORegNo")) = True, "", objDataReader.Item("PAORegNo"))
                txtDDOCode.Text = IIf(IsDBNull(objDataReader.Item("DDOCode")) = True, "", objDataReader.Item("DDOCode"))
                txtDDORegNo.Text = IIf(IsDBNull(objDataReader.Item("DDORegNo")) = True, "", objDataReader.Item("DDORegNo"))
                txtAIN.Text = IIf(IsDBNull(objDataReader.Item("AIN")) = True, "", objDataReader.Item("AIN"))
                If cboMinistryState.Items.Contains(IIf(IsDBNull(objDataReader.Item("MinistryState")) = True, "", objDataReader.Item("MinistryState")).ToString) Then
                    cboMinistryState.Text = IIf(IsDBNull(objDataReader.Item("MinistryState")) = True, "", objDataReader.Item("MinistryState"))
                End If
                If cboMinistry.Items.Contains(IIf(IsDBNull(objDataReader.Item("MinistryName")) = True, "", objDataReader.Item("MinistryName")).ToString) Then
                    cboMinistry.Text = IIf(IsDBNull(objDataReader.Item("MinistryName")) = True, "", objDataReader.Item("MinistryName"))
                End If
                txtMinistryOther.Text = IIf(IsDBNull(objDataReader.Item("MinistryOtherName")) = True, "", objDataReader.Item("MinistryOtherName"))
                txtPRName.Text = IIf(IsDBNull(objDataReader.Item("PRName")) = True, "", objDataReader.Item("PRName"))
                txtPRDesignation.Text = IIf(IsDBNull(objDataReader.Item("PRDesignation")) = True, "", objDataReader.Item("PRDesignation"))
                txtPRFlat.Text = IIf(IsDBNull(objDataReader.Item("PRFlat")) = True, "", objDataReader.Item("PRFlat"))
                txtPRPremise.Text = IIf(IsDBNull(objDataReader.Item("PRPremises")) = True, "", objDataReader.Item("PRPremises"))
                txtPRRoad.Text = IIf(IsDBNull(objDataReader.Item("PRRoad")) = True, "", objDataReader.Item("PRRoad"))
                txtPRArea.Text = IIf(IsDBNull(objDataReader.Item("PRArea")) = True, "", objDataReader.Item("PRArea"))
                txtPRTown.Text = IIf(IsDBNull(objDataReader.Item("PRCity")) = True, "", objDataReader.Item("PRCity"))
                If cboPRState.Items.Contains(IIf(IsDBNull(objDataReader.Item("PRState")) = True, "", objDataReader.Item("PRState")).ToString) Then
                    cboPRState.Text = IIf(IsDBNull(objDataReader.Item("PRState")) = True, "", objDataReader.Item("PRState"))
                End If
                txtPRPIN.Text = IIf(IsDBNull(objDataReader.Item("PRPIN")) = True, "", objDataReader.Item("PRPIN"))
                ' The rule is the same as for ChangeInAddress, here with ToString applied before
                ' the comparison.
                If IIf(IsDBNull(objDataReader.Item("PRChangeINAddress")) = True, "", objDataReader.Item("PRChangeINAddress")).ToString <> "" Then
                    cboPRChangeINAddress.Text = IIf(IsDBNull(objDataReader.Item("PRChangeINAddress")) = True, "", objDataReader.Item("PRChangeINAddress"))
                End If
                txtPRSTD.Text = IIf(IsDBNull(objDataReader.Item("PRSTD1")) = True, "", objDataReader.Item("PRSTD1"))
                txtPRPhone.Text = IIf(IsDBNull(objDataReader.Item("PRPhone1")) = True, "", objDataReader.Item("PRPhone1"))
                txtPRAltSTD.Text = IIf(IsDBNull(objDataReader.Item("PRSTD2")) = True, "", objDataReader.Item("PRSTD2"))
                txtPRAltPhone.Text = IIf(IsDBNull(objDataReader.Item("PRPhone2")) = True, "", objDataReader.Item("PRPhone2"))
                txtPREmail.Text = IIf(IsDBNull(objDataReader.Item("PREmail1")) = True, "", objDataReader.Item("PREmail1"))
                txtPRAltEmail.Text = IIf(IsDBNull(objDataReader.Item("PREmail2")) = True, "", objDataReader.Item("PREmail2"))
                txtPRMobileNo.Text = IIf(IsDBNull(objDataReader.Item("PRMobile")) = True, "", objDataReader.Item("PRMobile"))
                ' This column is read without a guard, so a table lacking it raises an error that
                ' ErrPart handles. L0 then fills the box from GetPreviousPRN if it is still empty.
                txtPreviousAckNo.Text = IIf(IsDBNull(objDataReader.Item("PreviousAckNo")) = True, "", objDataReader.Item("PreviousAckNo"))
                txtOrgReceiptNo.Text = IIf(IsDBNull(objDataReader.Item("OriginalReceiptNo")) = True, "", objDataReader.Item("OriginalReceiptNo"))
                txtPreviousReceiptNo.Text = IIf(IsDBNull(objDataReader.Item("PreviousReceiptNo")) = True, "", objDataReader.Item("PreviousReceiptNo"))
                txtConsolidateHash.Text = IIf(IsDBNull(objDataReader.Item("ConsolidateHashCode")) = True, "", objDataReader.Item("ConsolidateHashCode"))
                ' Resume Next lets a table without a PRPAN column still load: the failed read is
                ' skipped and txtPRPAN keeps its old text. The setting stays in force for the rest
                ' of the method, so later errors on this path, including the L0 lookup, are
                ' skipped instead of reaching ErrPart.
                On Error Resume Next
                txtPRPAN.Text = IIf(IsDBNull(objDataReader.Item("PRPAN")) = True, "", objDataReader.Item("PRPAN"))

            End If
            ' The reader is closed whether or not a row was found. On the error path it is closed
            ' through OpenReader instead.
            objDataReader.Close()
        Else
            ' This branch mirrors the SQL Server one with the MySQL reader and the same SQL text,
            ' so the query has to stay valid for both providers.
            Dim mySQLReader As MySql.Data.MySqlClient.MySqlDataReader
            mySQLReader = Connect.GetReaderMysql(sqlCmdString)
            OpenReader = mySQLReader

            If mySQLReader.Read Then
                txtPAN.Text = IIf(IsDBNull(mySQLReader.Item("PAN")) = True, "", mySQLReader.Item("PAN"))
                txtTANRegNo.Text = IIf(IsDBNull(mySQLReader.Item("TanRegNo")) = True, "", mySQLReader.Item("TanRegNo"))
                txtDeductorName.Text = IIf(IsDBNull(mySQLReader.Item("DeductorName")) = True, "", mySQLReader.Item("DeductorName"))
                txtBranch.Text = IIf(IsDBNull(mySQLReader.Item("Branch")) = True, "", mySQLReader.Item("Branch"))
                If cboDeductorType.Items.Contains(IIf(IsDBNull(mySQLReader.Item("DeductorType")) = True, "", mySQLReader.Item("DeductorType")).ToString) Then
                    cboDeductorType.Text = IIf(IsDBNull(mySQLReader.Item("DeductorType")) = True, "", mySQLReader.Item("DeductorType"))
                End If
                If cboLastDeductorType.Items.Contains(IIf(IsDBNull(mySQLReader.Item("LastDeductorType")) = True, "", mySQLReader.Item("LastDeductorType")).ToString) Then
                    cboLastDeductorType.Text = IIf(IsDBNull(mySQLReader.Item("LastDeductorType")) = True, "", mySQLReader.Item("LastDeductorType"))
                End If
                txtFlatNo.Text = IIf(IsDBNull(mySQLReader.Item("FlatNo")) = True, "", mySQLReader.Item("FlatNo"))
                txtPremise.Text = IIf(IsDBNull(mySQLReader.Item("Premise")) = True, "", mySQLReader.Item("Premise"))
                txtRoad.Text = IIf(IsDBNull(mySQLReader.Item("Road")) = True, "", mySQLReader.Item("Road"))
                txtArea.Text = IIf(IsDBNull(mySQLReader.Item("Area")) = True, "", mySQLReader.Item("Area"))
                txtCity.Text = IIf(IsDBNull(mySQLReader.Item("City")) = True, "", mySQLReader.Item("City"))
                If cboState.Items.Contains(IIf(IsDBNull(mySQLReader.Item("State")) = True, "", mySQLReader.Item("State")).ToString) Then
                    cboState.Text = IIf(IsDBNull(mySQLReader.Item("State")) = True, "", mySQLReader.Item("State"))
                End If
                txtPIN.Text = IIf(IsDBNull(mySQLReader.Item("PIN")) = True, "", mySQLReader.Item("PIN"))
                If IIf(IsDBNull(mySQLReader.Item("ChangeInAddress")) = True, "", mySQLReader.Item("ChangeInAddress")) <> "" Then
                    cboAddressChange.Text = IIf(IsDBNull(mySQLReader.Item("ChangeInAddress")) = True, "", mySQLReader.Item("ChangeInAddress"))
                End If
                txtSTD.Text = IIf(IsDBNull(mySQLReader.Item("STD1")) = True, "", mySQLReader.Item("STD1"))
                txtPhone.Text = IIf(IsDBNull(mySQLReader.Item("Phone1")) = True, "", mySQLReader.Item("Phone1"))
                txtAltSTD.Text = IIf(IsDBNull(mySQLReader.Item("STD2")) = True, "", mySQLReader.Item("STD2"))
                txtAltPhone.Text = IIf(IsDBNull(mySQLReader.Item("Phone2")) = True, "", mySQLReader.Item("Phone2"))
                txtEmail.Text = IIf(IsDBNull(mySQLReader.Item("Email1")) = True, "", mySQLReader.Item("Email1"))
                txtAltEmail.Text = IIf(IsDBNull(mySQLReader.Item("Email2")) = True, "", mySQLReader.Item("Email2"))
                txtPAOCode.Text = IIf(IsDBNull(mySQLReader.Item("PAOCode")) = True, "", mySQLReader.Item("PAOCode"))
                txtPAORegNo.Text = IIf(IsDBNull(mySQLReader.Item("PAORegNo")) = True, "", mySQLReader.Item("PAORegNo"))
                txtDDOCode.Text = IIf(IsDBNull(mySQLReader.Item("DDOCode")) = True, "", mySQLReader.Item("DDOCode"))
                txtDDORegNo.Text = IIf(IsDBNull(mySQLReader.Item("DDORegNo")) = True, "", mySQLReader.Item("DDORegNo"))
                txtAIN.Text = IIf(IsDBNull(mySQLReader.Item("AIN")) = True, "", mySQLReader.Item("AIN"))
                If cboMinistryState.Items.Contains(IIf(IsDBNull(mySQLReader.Item("MinistryState")) = True, "", mySQLReader.Item("MinistryState")).ToString) Then
                    cboMinistryState.Text = IIf(IsDBNull(mySQLReader.Item("MinistryState")) = True, "", mySQLReader.Item("MinistryState"))
                End If
                If cboMinistry.Items.Contains(IIf(IsDBNull(mySQLReader.Item("MinistryName")) = True, "", mySQLReader.Item("MinistryName")).ToString) Then
                    cboMinistry.Text = IIf(IsDBNull(mySQLReader.Item("MinistryName")) = True, "", mySQLReader.Item("MinistryName"))
                End If
                txtMinistryOther.Text = IIf(IsDBNull(mySQLReader.Item("MinistryOtherName")) = True, "", mySQLReader.Item("MinistryOtherName"))
                txtPRName.Text = IIf(IsDBNull(mySQLReader.Item("PRName")) = True, "", mySQLReader.Item("PRName"))
                txtPRDesignation.Text = IIf(IsDBNull(mySQLReader.Item("PRDesignation")) = True, "", mySQLReader.Item("PRDesignation"))
                txtPRFlat.Text = IIf(IsDBNull(mySQLReader.Item("PRFlat")) = True, "", mySQLReader.Item("PRFlat"))
                txtPRPremise.Text = IIf(IsDBNull(mySQLReader.Item("PRPremises")) = True, "", mySQLReader.Item("PRPremises"))
                txtPRRoad.Text = IIf(IsDBNull(mySQLReader.Item("PRRoad")) = True, "", mySQLReader.Item("PRRoad"))
                txtPRArea.Text = IIf(IsDBNull(mySQLReader.Item("PRArea")) = True, "", mySQLReader.Item("PRArea"))
                txtPRTown.Text = IIf(IsDBNull(mySQLReader.Item("PRCity")) = True, "", mySQLReader.Item("PRCity"))
                If cboPRState.Items.Contains(IIf(IsDBNull(mySQLReader.Item("PRState")) = True, "", mySQLReader.Item("PRState")).ToString) Then
                    cboPRState.Text = IIf(IsDBNull(mySQLReader.Item("PRState")) = True, "", mySQLReader.Item("PRState"))
                End If
                txtPRPIN.Text = IIf(IsDBNull(mySQLReader.Item("PRPIN")) = True, "", mySQLReader.Item("PRPIN"))
                If IIf(IsDBNull(mySQLReader.Item("PRChangeINAddress")) = True, "", mySQLReader.Item("PRChangeINAddress")).ToString <> "" Then
                    cboPRChangeINAddress.Text = IIf(IsDBNull(mySQLReader.Item("PRChangeINAddress")) = True, "", mySQLReader.Item("PRChangeINAddress"))
                End If
                txtPRSTD.Text = IIf(IsDBNull(mySQLReader.Item("PRSTD1")) = True, "", mySQLReader.Item("PRSTD1"))
                txtPRPhone.Text = IIf(IsDBNull(mySQLReader.Item("PRPhone1")) = True, "", mySQLReader.Item("PRPhone1"))
                txtPRAltSTD.Text = IIf(IsDBNull(mySQLReader.Item("PRSTD2")) = True, "", mySQLReader.Item("PRSTD2"))
                txtPRAltPhone.Text = IIf(IsDBNull(mySQLReader.Item("PRPhone2")) = True, "", mySQLReader.Item("PRPhone2"))
                txtPREmail.Text = IIf(IsDBNull(mySQLReader.Item("PREmail1")) = True, "", mySQLReader.Item("PREmail1"))
                txtPRAltEmail.Text = IIf(IsDBNull(mySQLReader.Item("PREmail2")) = True, "", mySQLReader.Item("PREmail2"))
                txtPRMobileNo.Text = IIf(IsDBNull(mySQLReader.Item("PRMobile")) = True, "", mySQLReader.Item("PRMobile"))
                txtPreviousAckNo.Text = IIf(IsDBNull(mySQLReader.Item("PreviousAckNo")) = True, "", mySQLReader.Item("PreviousAckNo"))
                txtOrgReceiptNo.Text = IIf(IsDBNull(mySQLReader.Item("OriginalReceiptNo")) = True, "", mySQLReader.Item("OriginalReceiptNo"))
                txtPreviousReceiptNo.Text = IIf(IsDBNull(mySQLReader.Item("PreviousReceiptNo")) = True, "", mySQLReader.Item("PreviousReceiptNo"))
                txtConsolidateHash.Text = IIf(IsDBNull(mySQLReader.Item("ConsolidateHashCode")) = True, "", mySQLReader.Item("ConsolidateHashCode"))
                ' PRPAN is treated as an optional column here, just as in the SQL Server branch.
                On Error Resume Next
                txtPRPAN.Text = IIf(IsDBNull(mySQLReader.Item("PRPAN")) = True, "", mySQLReader.Item("PRPAN"))

            End If
            ' Closing here frees the reader before the acknowledgement lookup. Since Resume Next
            ' is active after a row was read, an error in Close is skipped.
            mySQLReader.Close()

        End If
' L0 is reached both after a normal load and from ErrPart, so the steps below must not depend on a
' row having been read.
L0:
        Dim FYForPreviousPrn As String
        ' Builds the previous financial year from the first four characters of the current one:
        ' "2023-24" gives 2023 - 1 = 2022 and then "2022-2023". Subtraction binds tighter than &,
        ' so the number is computed before the strings are joined.
        FYForPreviousPrn = Val(Microsoft.VisualBasic.Left(lblFY.Text, 4)) - 1 & "-" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
        ' The lookup runs only for the quarter texts Q1 to Q4; any other quarter leaves the
        ' acknowledgement box as loaded.
        If cboQuarter.Text = "Q1" Or cboQuarter.Text = "Q2" Or cboQuarter.Text = "Q3" Or cboQuarter.Text = "Q4" Then
            ' A value that was loaded or typed is never overwritten; only an empty box is filled.
            If txtPreviousAckNo.Text = "" Then
                If cboQuarter.Text = "Q1" Then
                    ' Q1 has no earlier quarter in the same year, so it takes Q4 of the year built
                    ' above.
                    txtPreviousAckNo.Text = GetPreviousPRN("27Q", FYForPreviousPrn, "Q4", False)
                Else
                    ' For Q2 to Q4 the previous quarter is the letter plus the digit minus one in
                    ' the same year: "Q3" gives "Q" & (3 - 1) = "Q2".
                    txtPreviousAckNo.Text = GetPreviousPRN("27Q", lblFY.Text, Microsoft.VisualBasic.Left(cboQuarter.Text, 1) & Val(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) - 1, False)
                End If
            End If
        End If

        ' Exit Sub keeps a normal run from falling into the error handler.
        Exit Sub
ErrPart:
        ' The error is shown but not raised again, so callers cannot tell that loading failed.
        MsgBox("Error at frmNonSalaryNonResidence : LoadDeductorInfo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Closes a reader that an error left open between opening and Close. The IsClosed test
        ' avoids closing one that was already closed.
        If OpenReader IsNot Nothing AndAlso Not OpenReader.IsClosed Then OpenReader.Close()
        ' Resume L0 clears the error and carries on with the acknowledgement lookup. Controls
        ' filled before the failure keep their new values.
        Resume L0

    End Sub


End Class
