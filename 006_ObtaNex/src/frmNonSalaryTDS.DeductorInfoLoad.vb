' Fills the 26Q deductor and responsible-person fields of frmNonSalaryTDS from the saved
' TDS_Computation_DeductorInfo row for the current assessee, financial year, return type and
' quarter. LoadDeductorInfo uses the shared blnIsMySql flag to choose a SQL Server or MySQL reader
' and copies the first matching row into text boxes and combo boxes. If no previous
' acknowledgement number was stored, it then asks GetPreviousPRN for the one from the prior
' quarter. Errors raised while the handler is armed are reported, the open reader is closed, and
' execution resumes at the previous-quarter step, so that step runs whether or not the load
' succeeded.
Imports MySql.Data.MySqlClient
Imports iTextSharp.text.html
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Pkcs

Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only overwrites controls when a row is found, so with no saved row every field keeps
    ''' whatever the form already shows. The one exception is the previous acknowledgement number,
    ''' which may still be filled by the lookup at the end.
    ''' </summary>
    Private Sub LoadDeductorInfo()
        On Error GoTo Err_Handler
        ' The connection and the table are checked before the query is built, so the SELECT below
        ' does not run against a missing connection or table.
        Call CheckDatabaseConnection()
        Call CheckTDSComputationDeductorInfoTable()
        Dim sSql As String
        Dim OpenReader As System.Data.IDataReader = Nothing
        ' The assessee number goes through Val, so non-numeric label text becomes 0 rather than
        ' breaking the SQL. Each string value has single quotes doubled, so a value such as O'Neil
        ' stays inside its literal. The form is fixed to 26Q, so rows for other forms are never
        ' loaded here.
        sSql = "Select * From TDS_Computation_DeductorInfo  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY='" & Replace(lblFY.Text, "'", "''") & "' And Form ='26Q'   And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "'"

        ' The two branches are identical except for the reader type. Any change to the field
        ' mapping must be made in both.
        If blnIsMySql = False Then
            Dim SQLReader As SqlClient.SqlDataReader
            SQLReader = GetReader(sSql)
            ' The reader is kept in an IDataReader variable so Err_Handler can close it without
            ' knowing which database branch opened it.
            OpenReader = SQLReader
            ' Only the first row is read. If several rows match the filter, the rest are ignored.
            If SQLReader.Read = True Then
                On Error GoTo Err_Handler
                ' Each DBNull becomes an empty string, so a null column clears the control instead
                ' of raising a conversion error.
                txtPAN.Text = IIf(IsDBNull(SQLReader("PAN")) = True, "", SQLReader("PAN"))
                txtTANRegNo.Text = IIf(IsDBNull(SQLReader("TanRegNo")) = True, "", SQLReader("TanRegNo"))
                txtDeductorName.Text = IIf(IsDBNull(SQLReader("DeductorName")) = True, "", SQLReader("DeductorName"))
                txtBranch.Text = IIf(IsDBNull(SQLReader("Branch")) = True, "", SQLReader("Branch"))
                ' Combo boxes are set only when the stored value already appears in their item
                ' list. An unknown or null value leaves the current selection unchanged instead of
                ' putting free text into the box.
                If cboDeductorType.Items.Contains(IIf(IsDBNull(SQLReader("DeductorType")) = True, "", SQLReader("DeductorType")).ToString) = True Then cboDeductorType.Text = IIf(IsDBNull(SQLReader("DeductorType")) = True, "", SQLReader("DeductorType"))
                If cboLastDeductorType.Items.Contains(IIf(IsDBNull(SQLReader("LastDeductorType")) = True, "", SQLReader("LastDeductorType")).ToString) = True Then cboLastDeductorType.Text = IIf(IsDBNull(SQLReader("LastDeductorType")) = True, "", SQLReader("LastDeductorType"))
                txtFlatNo.Text = IIf(IsDBNull(SQLReader("FlatNo")) = True, "", SQLReader("FlatNo"))
                txtPremise.Text = IIf(IsDBNull(SQLReader("Premise")) = True, "", SQLReader("Premise"))
                txtRoad.Text = IIf(IsDBNull(SQLReader("Road")) = True, "", SQLReader("Road"))
                txtArea.Text = IIf(IsDBNull(SQLReader("Area")) = True, "", SQLReader("Area"))
                txtCity.Text = IIf(IsDBNull(SQLReader("City")) = True, "", SQLReader("City"))
                If cboState.Items.Contains(IIf(IsDBNull(SQLReader("State")) = True, "", SQLReader("State")).ToString) = True Then cboState.Text = IIf(IsDBNull(SQLReader("State")) = True, "", SQLReader("State"))
                txtPIN.Text = IIf(IsDBNull(SQLReader("PIN")) = True, "", SQLReader("PIN"))
                ' The address-change combo is set only for a non-empty stored value, so a null or
                ' blank column keeps the combo's existing choice.
                If IIf(IsDBNull(SQLReader("ChangeInAddress")) = True, "", SQLReader("ChangeInAddress")) <> "" Then cboAddressChange.Text = IIf(IsDBNull(SQLReader("ChangeInAddress")) = True, "", SQLReader("ChangeInAddress"))
                txtSTD.Text = IIf(IsDBNull(SQLReader("STD1")) = True, "", SQLReader("STD1"))
                txtPhone.Text = IIf(IsDBNull(SQLReader("Phone1")) = True, "", SQLReader("Phone1"))
                txtAltSTD.Text = IIf(IsDBNull(SQLReader("STD2")) = True, "", SQLReader("STD2"))
                txtAltPhone.Text = IIf(IsDBNull(SQLReader("Phone2")) = True, "", SQLReader("Phone2"))
                txtEmail.Text = IIf(IsDBNull(SQLReader("Email1")) = True, "", SQLReader("Email1"))
                txtAltEmail.Text = IIf(IsDBNull(SQLReader("Email2")) = True, "", SQLReader("Email2"))
                txtPAOCode.Text = IIf(IsDBNull(SQLReader("PAOCode")) = True, "", SQLReader("PAOCode"))
                txtPAORegNo.Text = IIf(IsDBNull(SQLReader("PAORegNo")) = True, "", SQLReader("PAORegNo"))
                txtDDOCode.Text = IIf(IsDBNull(SQLReader("DDOCode")) = True, "", SQLReader("DDOCode"))
                txtDDORegNo.Text = IIf(IsDBNull(SQLReader("DDORegNo")) = True, "", SQLReader("DDORegNo"))
                txtAIN.Text = IIf(IsDBNull(SQLReader("AIN")) = True, "", SQLReader("AIN"))
                If cboMinistryState.Items.Contains(IIf(IsDBNull(SQLReader("MinistryState")) = True, "", SQLReader("MinistryState")).ToString) = True Then cboMinistryState.Text = IIf(IsDBNull(SQLReader("MinistryState")) = True, "", SQLReader("MinistryState"))
                If cboMinistry.Items.Contains(IIf(IsDBNull(SQLReader("MinistryName")) = True, "", SQLReader("MinistryName")).ToString) = True Then cboMinistry.Text = IIf(IsDBNull(SQLReader("MinistryName")) = True, "", SQLReader("MinistryName"))
                txtMinistryOther.Text = IIf(IsDBNull(SQLReader("MinistryOtherName")) = True, "", SQLReader("MinistryOtherName"))
                txtPRName.Text = IIf(IsDBNull(SQLReader("PRName")) = True, "", SQLReader("PRName"))
                txtPRDesignation.Text = IIf(IsDBNull(SQLReader("PRDesignation")) = True, "", SQLReader("PRDesignation"))
                txtPRFlat.Text = IIf(IsDBNull(SQLReader("PRFlat")) = True, "", SQLReader("PRFlat"))
                txtPRPremise.Text = IIf(IsDBNull(SQLReader("PRPremises")) = True, "", SQLReader("PRPremises"))
                txtPRRoad.Text = IIf(IsDBNull(SQLReader("PRRoad")) = True, "", SQLReader("PRRoad"))
                txtPRArea.Text = IIf(IsDBNull(SQLReader("PRArea")) = True, "", SQLReader("PRArea"))
                txtPRTown.Text = IIf(IsDBNull(SQLReader("PRCity")) = True, "", SQLReader("PRCity"))
                If cboPRState.Items.Contains(IIf(IsDBNull(SQLReader("PRState")) = True, "", SQLReader("PRState")).ToString) = True Then cboPRState.Text = IIf(IsDBNull(SQLReader("PRState")) = True, "", SQLReader("PRState"))
                txtPRPIN.Text = IIf(IsDBNull(SQLReader("PRPIN")) = True, "", SQLReader("PRPIN"))
                If IIf(IsDBNull(SQLReader("PRChangeINAddress")) = True, "", SQLReader("PRChangeINAddress")).ToString <> "" Then cboPRChangeINAddress.Text = IIf(IsDBNull(SQLReader("PRChangeINAddress")) = True, "", SQLReader("PRChangeINAddress"))
                txtPRSTD.Text = IIf(IsDBNull(SQLReader("PRSTD1")) = True, "", SQLReader("PRSTD1"))
                txtPRPhone.Text = IIf(IsDBNull(SQLReader("PRPhone1")) = True, "", SQLReader("PRPhone1"))
                txtPRAltSTD.Text = IIf(IsDBNull(SQLReader("PRSTD2")) = True, "", SQLReader("PRSTD2"))
                txtPRAltPhone.Text = IIf(IsDBNull(SQLReader("PRPhone2")) = True, "", SQLReader("PRPhone2"))
                txtPREmail.Text = IIf(IsDBNull(SQLReader("PREmail1")) = True, "", SQLReader("PREmail1"))
                txtPRAltEmail.Text = IIf(IsDBNull(SQLReader("PREmail2")) = True, "", SQLReader("PREmail2"))
                txtPRMobileNo.Text = IIf(IsDBNull(SQLReader("PRMobile")) = True, "", SQLReader("PRMobile"))
                txtPreviousAckNo.Text = IIf(IsDBNull(SQLReader("PreviousAckNo")) = True, "", SQLReader("PreviousAckNo"))
                txtOrgReceiptNo.Text = IIf(IsDBNull(SQLReader("OriginalReceiptNo")) = True, "", SQLReader("OriginalReceiptNo"))
                txtPreviousReceiptNo.Text = IIf(IsDBNull(SQLReader("PreviousReceiptNo")) = True, "", SQLReader("PreviousReceiptNo"))
                txtConsolidateHash.Text = IIf(IsDBNull(SQLReader("ConsolidateHashCode")) = True, "", SQLReader("ConsolidateHashCode"))
                ' From here to the end of the procedure, including the reader close and the
                ' previous-quarter lookup, errors are skipped rather than sent to Err_Handler. A
                ' failure reading PRPAN therefore leaves txtPRPAN unchanged and loading carries
                ' on.
                On Error Resume Next
                txtPRPAN.Text = IIf(IsDBNull(SQLReader("PRPAN")) = True, "", SQLReader("PRPAN"))

            End If
            ' Closing the reader here frees the connection before GetPreviousPRN runs its own
            ' query below.
            SQLReader.Close()
        Else
            Dim SQLReader As MySqlDataReader
            ' This is the MySQL counterpart of the SQL Server branch above, with the same
            ' column-to-control mapping and the same null and combo-box rules.
            SQLReader = GetReaderMysql(sSql)
            OpenReader = SQLReader
            If SQLReader.Read = True Then
                On Error GoTo Err_Handler
                txtPAN.Text = IIf(IsDBNull(SQLReader("PAN")) = True, "", SQLReader("PAN"))
                txtTANRegNo.Text = IIf(IsDBNull(SQLReader("TanRegNo")) = True, "", SQLReader("TanRegNo"))
                txtDeductorName.Text = IIf(IsDBNull(SQLReader("DeductorName")) = True, "", SQLReader("DeductorName"))
                txtBranch.Text = IIf(IsDBNull(SQLReader("Branch")) = True, "", SQLReader("Branch"))
                If cboDeductorType.Items.Contains(IIf(IsDBNull(SQLReader("DeductorType")) = True, "", SQLReader("DeductorType")).ToString) = True Then cboDeductorType.Text = IIf(IsDBNull(SQLReader("DeductorType")) = True, "", SQLReader("DeductorType"))
                If cboLastDeductorType.Items.Contains(IIf(IsDBNull(SQLReader("LastDeductorType")) = True, "", SQLReader("LastDeductorType")).ToString) = True Then cboLastDeductorType.Text = IIf(IsDBNull(SQLReader("LastDeductorType")) = True, "", SQLReader("LastDeductorType"))
                txtFlatNo.Text = IIf(IsDBNull(SQLReader("FlatNo")) = True, "", SQLReader("FlatNo"))
                txtPremise.Text = IIf(IsDBNull(SQLReader("Premise")) = True, "", SQLReader("Premise"))
                txtRoad.Text = IIf(IsDBNull(SQLReader("Road")) = True, "", SQLReader("Road"))
                txtArea.Text = IIf(IsDBNull(SQLReader("Area")) = True, "", SQLReader("Area"))
                txtCity.Text = IIf(IsDBNull(SQLReader("City")) = True, "", SQLReader("City"))
                If cboState.Items.Contains(IIf(IsDBNull(SQLReader("State")) = True, "", SQLReader("State")).ToString) = True Then cboState.Text = IIf(IsDBNull(SQLReader("State")) = True, "", SQLReader("State"))
                txtPIN.Text = IIf(IsDBNull(SQLReader("PIN")) = True, "", SQLReader("PIN"))
                If IIf(IsDBNull(SQLReader("ChangeInAddress")) = True, "", SQLReader("ChangeInAddress")) <> "" Then cboAddressChange.Text = IIf(IsDBNull(SQLReader("ChangeInAddress")) = True, "", SQLReader("ChangeInAddress"))
                txtSTD.Text = IIf(IsDBNull(SQLReader("STD1")) = True, "", SQLReader("STD1"))
                txtPhone.Text = IIf(IsDBNull(SQLReader("Phone1")) = True, "", SQLReader("Phone1"))
                txtAltSTD.Text = IIf(IsDBNull(SQLReader("STD2")) = True, "", SQLReader("STD2"))
                txtAltPhone.Text = IIf(IsDBNull(SQLReader("Phone2")) = True, "", SQLReader("Phone2"))
                txtEmail.Text = IIf(IsDBNull(SQLReader("Email1")) = True, "", SQLReader("Email1"))
                txtAltEmail.Text = IIf(IsDBNull(SQLReader("Email2")) = True, "", SQLReader("Email2"))
                txtPAOCode.Text = IIf(IsDBNull(SQLReader("PAOCode")) = True, "", SQLReader("PAOCode"))
                txtPAORegNo.Text = IIf(IsDBNull(SQLReader("PAORegNo")) = True, "", SQLReader("PAORegNo"))
                txtDDOCode.Text = IIf(IsDBNull(SQLReader("DDOCode")) = True, "", SQLReader("DDOCode"))
                txtDDORegNo.Text = IIf(IsDBNull(SQLReader("DDORegNo")) = True, "", SQLReader("DDORegNo"))
                txtAIN.Text = IIf(IsDBNull(SQLReader("AIN")) = True, "", SQLReader("AIN"))
                If cboMinistryState.Items.Contains(IIf(IsDBNull(SQLReader("MinistryState")) = True, "", SQLReader("MinistryState")).ToString) = True Then cboMinistryState.Text = IIf(IsDBNull(SQLReader("MinistryState")) = True, "", SQLReader("MinistryState"))
                If cboMinistry.Items.Contains(IIf(IsDBNull(SQLReader("MinistryName")) = True, "", SQLReader("MinistryName")).ToString) = True Then cboMinistry.Text = IIf(IsDBNull(SQLReader("MinistryName")) = True, "", SQLReader("MinistryName"))
                txtMinistryOther.Text = IIf(IsDBNull(SQLReader("MinistryOtherName")) = True, "", SQLReader("MinistryOtherName"))
                txtPRName.Text = IIf(IsDBNull(SQLReader("PRName")) = True, "", SQLReader("PRName"))
                txtPRDesignation.Text = IIf(IsDBNull(SQLReader("PRDesignation")) = True, "", SQLReader("PRDesignation"))
                txtPRFlat.Text = IIf(IsDBNull(SQLReader("PRFlat")) = True, "", SQLReader("PRFlat"))
                txtPRPremise.Text = IIf(IsDBNull(SQLReader("PRPremises")) = True, "", SQLReader("PRPremises"))
                txtPRRoad.Text = IIf(IsDBNull(SQLReader("PRRoad")) = True, "", SQLReader("PRRoad"))
                txtPRArea.Text = IIf(IsDBNull(SQLReader("PRArea")) = True, "", SQLReader("PRArea"))
                txtPRTown.Text = IIf(IsDBNull(SQLReader("PRCity")) = True, "", SQLReader("PRCity"))
                If cboPRState.Items.Contains(IIf(IsDBNull(SQLReader("PRState")) = True, "", SQLReader("PRState")).ToString) = True Then cboPRState.Text = IIf(IsDBNull(SQLReader("PRState")) = True, "", SQLReader("PRState"))
                txtPRPIN.Text = IIf(IsDBNull(SQLReader("PRPIN")) = True, "", SQLReader("PRPIN"))
                If IIf(IsDBNull(SQLReader("PRChangeINAddress")) = True, "", SQLReader("PRChangeINAddress")).ToString <> "" Then cboPRChangeINAddress.Text = IIf(IsDBNull(SQLReader("PRChangeINAddress")) = True, "", SQLReader("PRChangeINAddress"))
                txtPRSTD.Text = IIf(IsDBNull(SQLReader("PRSTD1")) = True, "", SQLReader("PRSTD1"))
                txtPRPhone.Text = IIf(IsDBNull(SQLReader("PRPhone1")) = True, "", SQLReader("PRPhone1"))
                txtPRAltSTD.Text = IIf(IsDBNull(SQLReader("PRSTD2")) = True, "", SQLReader("PRSTD2"))
                txtPRAltPhone.Text = IIf(IsDBNull(SQLReader("PRPhone2")) = True, "", SQLReader("PRPhone2"))
                txtPREmail.Text = IIf(IsDBNull(SQLReader("PREmail1")) = True, "", SQLReader("PREmail1"))
                txtPRAltEmail.Text = IIf(IsDBNull(SQLReader("PREmail2")) = True, "", SQLReader("PREmail2"))
                txtPRMobileNo.Text = IIf(IsDBNull(SQLReader("PRMobile")) = True, "", SQLReader("PRMobile"))
                txtPreviousAckNo.Text = IIf(IsDBNull(SQLReader("PreviousAckNo")) = True, "", SQLReader("PreviousAckNo"))
                txtOrgReceiptNo.Text = IIf(IsDBNull(SQLReader("OriginalReceiptNo")) = True, "", SQLReader("OriginalReceiptNo"))
                txtPreviousReceiptNo.Text = IIf(IsDBNull(SQLReader("PreviousReceiptNo")) = True, "", SQLReader("PreviousReceiptNo"))
                txtConsolidateHash.Text = IIf(IsDBNull(SQLReader("ConsolidateHashCode")) = True, "", SQLReader("ConsolidateHashCode"))
                ' As in the SQL Server branch, a failure reading PRPAN is skipped, and the rest of
                ' the procedure runs under Resume Next.
                On Error Resume Next
                txtPRPAN.Text = IIf(IsDBNull(SQLReader("PRPAN")) = True, "", SQLReader("PRPAN"))

            End If
            SQLReader.Close()
        End If
' Err_Handler resumes here as well, so the previous-acknowledgement fill below runs even after a
' failed load.
Last_Line:

        Dim LastYear As String
        ' Builds the prior financial-year string from the first four characters of the FY label.
        ' For a label starting with 2023, Val gives 2023, minus 1 is 2022, and the result is
        ' "2022-2023".
        LastYear = Val(Strings.Left(lblFY.Text, 4)) - 1 & "-" & Strings.Left(lblFY.Text, 4)
        ' Only the exact quarter codes Q1 to Q4 trigger the lookup. Any other quarter text leaves
        ' the previous acknowledgement field as loaded.
        If cboQuarter.Text = "Q1" Or cboQuarter.Text = "Q2" Or cboQuarter.Text = "Q3" Or cboQuarter.Text = "Q4" Then
            ' A stored previous acknowledgement number always wins. The lookup runs only when the
            ' loaded value, or the existing text if no row was found, is empty.
            If txtPreviousAckNo.Text = "" Then
                If cboQuarter.Text = "Q1" Then
                    ' Q1 has no earlier quarter in the same year, so the lookup uses Q4 of the
                    ' prior financial year computed above.
                    txtPreviousAckNo.Text = GetPreviousPRN("26Q", LastYear, "Q4", False)
                Else
                    ' The subtraction binds tighter than &, so for "Q3" the code takes "Q", then
                    ' Val("3") - 1 = 2, and asks for "Q2" of the same financial year.
                    txtPreviousAckNo.Text = GetPreviousPRN("26Q", lblFY.Text, Strings.Left(cboQuarter.Text, 1) & Val(Strings.Right(cboQuarter.Text, 1)) - 1, False)
                End If
            End If
        End If
        ' This stops normal flow from falling through into the error handler.
        Exit Sub
Err_Handler:
        ' The message names the form and method so the user can tell where the failure happened,
        ' followed by the runtime error text.
        MsgBox("Error at frmNonSalaryTDS : LoadDeductorInfo " & vbCrLf & Err.Description, vbInformation)
        ' The reader is closed only if one was opened and is still open. OpenReader stays Nothing
        ' when the failure came before either branch assigned it.
        If OpenReader IsNot Nothing AndAlso Not OpenReader.IsClosed Then OpenReader.Close()
        ' Resume clears the error state and continues at Last_Line, so the user sees one message
        ' and the prior-quarter acknowledgement number is still looked up.
        Resume Last_Line
    End Sub
End Class
