' Loads the saved deductor and responsible-person details for the assessee, financial year, return
' type and quarter currently on screen (form code '138') into this form's text boxes and combos. A
' flag picks either a SQL Server or a MySQL reader, and the same column-to-control mapping runs in
' both branches. Afterwards, if no previous acknowledgement number came from the row, one is
' fetched for the preceding quarter through GetPreviousPRN. Any error jumps to a handler that
' closes the open reader, shows a message and resumes at that acknowledgement step.
Imports System.Data.SqlClient
Partial Public Class frm138_SalaryTDSComputation
  Inherits System.Windows.Forms.Form

  '========================================================== Salary Payment =====================================================================================
  Private Sub LoadDeductorInfo()
    ' Errors from here on go to Err1, which resumes at Exit1. The deductor fields may then be only
    ' partly filled, but the previous-acknowledgement lookup still runs.
    On Error GoTo Err1
    ' Both checks run before the query is built and executed, so the reader is only opened after
    ' they return.
    Call CheckDatabaseConnection()
    Call CheckTDSComputationDeductorInfoTable()

    Dim strSqlIns, strQry As String
    ' Typed as the common IDataReader interface so the handler can close whichever provider's
    ' reader is open. It stays Nothing if the failure happens before a reader exists.
    Dim rdrOpen As System.Data.IDataReader = Nothing
    ' Filter values are concatenated into the SQL text. Quotes in the text fields are doubled so a
    ' value such as O'Neil stays one literal. Val turns a non-numeric assessee label into 0, so
    ' that case matches AssesseeNo 0.
    strSqlIns = "Select * From TDSComputationDeductorInfoTY " &
                " Where AssesseeNo =" & Val(lblAssesseeNo.Text) &
                " And FY='" & lblFY.Text.Replace("'", "''") & "'" &
                " And Form ='138'" &
                "   And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "'" &
                " And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "'"

    ' The two branches differ only in the reader type and the factory used. A column added to one
    ' mapping must be added to the other as well.
    If blnIsMySql = False Then
      Dim drRead As SqlDataReader
      drRead = GetReader(strSqlIns)
      rdrOpen = drRead
      ' Only the first matching row is read. If nothing matches, every control keeps whatever it
      ' showed before this call.
      If drRead.Read Then
        txtPAN.Text = IIf(IsDBNull(drRead.Item("PAN")) = True, "", drRead.Item("PAN"))
        txtTANRegNo.Text = IIf(IsDBNull(drRead.Item("TanRegNo")) = True, "", drRead.Item("TanRegNo"))
        txtDeductorName.Text = IIf(IsDBNull(drRead.Item("DeductorName")) = True, "", drRead.Item("DeductorName"))
        ' A NULL branch becomes "India". An empty stored string stays empty until the "INDIA"
        ' default further down.
        txtBranch.Text = IIf(IsDBNull(drRead.Item("Branch")) = True, "India", drRead.Item("Branch"))
        ' Combos are set only when the stored value is already one of their items. An unknown or
        ' NULL value leaves the current selection unchanged instead of putting free text into the
        ' combo.
        If cboDeductorType.Items.Contains(IIf(IsDBNull(drRead.Item("DeductorType")) = True, "", drRead.Item("DeductorType")).ToString) Then
          cboDeductorType.Text = IIf(IsDBNull(drRead.Item("DeductorType")) = True, "", drRead.Item("DeductorType"))
        End If
        If cboLastDeductorType.Items.Contains(IIf(IsDBNull(drRead.Item("LastDeductorType")) = True, "", drRead.Item("LastDeductorType")).ToString) Then
          cboLastDeductorType.Text = IIf(IsDBNull(drRead.Item("LastDeductorType")) = True, "", drRead.Item("LastDeductorType"))
        End If
        txtFlatNo.Text = IIf(IsDBNull(drRead.Item("FlatNo")) = True, "", drRead.Item("FlatNo"))
        txtPremise.Text = IIf(IsDBNull(drRead.Item("Premise")) = True, "", drRead.Item("Premise"))
        txtRoad.Text = IIf(IsDBNull(drRead.Item("Road")) = True, "", drRead.Item("Road"))
        txtArea.Text = IIf(IsDBNull(drRead.Item("Area")) = True, "", drRead.Item("Area"))
        txtCity.Text = IIf(IsDBNull(drRead.Item("City")) = True, "", drRead.Item("City"))
        If cboState.Items.Contains(IIf(IsDBNull(drRead.Item("State")) = True, "", drRead.Item("State")).ToString) Then
          cboState.Text = IIf(IsDBNull(drRead.Item("State")) = True, "", drRead.Item("State"))
        End If
        txtPIN.Text = IIf(IsDBNull(drRead.Item("PIN")) = True, "", drRead.Item("PIN"))
        txtSTD.Text = IIf(IsDBNull(drRead.Item("STD1")) = True, "", drRead.Item("STD1"))
        txtPhone.Text = IIf(IsDBNull(drRead.Item("Phone1")) = True, "", drRead.Item("Phone1"))
        txtEmail.Text = IIf(IsDBNull(drRead.Item("Email1")) = True, "", drRead.Item("Email1"))
        txtAIN.Text = IIf(IsDBNull(drRead.Item("AIN")) = True, "", drRead.Item("AIN"))
        If cboMinistryState.Items.Contains(IIf(IsDBNull(drRead.Item("MinistryState")) = True, "", drRead.Item("MinistryState")).ToString) Then
          cboMinistryState.Text = IIf(IsDBNull(drRead.Item("MinistryState")) = True, "", drRead.Item("MinistryState"))
        End If
        If cboMinistry.Items.Contains(IIf(IsDBNull(drRead.Item("MinistryName")) = True, "", drRead.Item("MinistryName")).ToString) Then
          cboMinistry.Text = IIf(IsDBNull(drRead.Item("MinistryName")) = True, "", drRead.Item("MinistryName"))
        End If
        txtMinistryOther.Text = IIf(IsDBNull(drRead.Item("MinistryOtherName")) = True, "", drRead.Item("MinistryOtherName"))
        txtPRName.Text = IIf(IsDBNull(drRead.Item("PRName")) = True, "", drRead.Item("PRName"))
        txtPRDesignation.Text = IIf(IsDBNull(drRead.Item("PRDesignation")) = True, "", drRead.Item("PRDesignation"))
        txtPRFlat.Text = IIf(IsDBNull(drRead.Item("PRFlat")) = True, "", drRead.Item("PRFlat"))
        txtPRPremise.Text = IIf(IsDBNull(drRead.Item("PRPremises")) = True, "", drRead.Item("PRPremises"))
        txtPRRoad.Text = IIf(IsDBNull(drRead.Item("PRRoad")) = True, "", drRead.Item("PRRoad"))
        txtPRArea.Text = IIf(IsDBNull(drRead.Item("PRArea")) = True, "", drRead.Item("PRArea"))
        txtPRTown.Text = IIf(IsDBNull(drRead.Item("PRCity")) = True, "", drRead.Item("PRCity"))
        If cboPRState.Items.Contains(IIf(IsDBNull(drRead.Item("PRState")) = True, "", drRead.Item("PRState")).ToString) Then
          cboPRState.Text = IIf(IsDBNull(drRead.Item("PRState")) = True, "", drRead.Item("PRState"))
        End If
        txtPRPIN.Text = IIf(IsDBNull(drRead.Item("PRPIN")) = True, "", drRead.Item("PRPIN"))
        txtPRSTD.Text = IIf(IsDBNull(drRead.Item("PRSTD1")) = True, "", drRead.Item("PRSTD1"))
        txtPRPhone.Text = IIf(IsDBNull(drRead.Item("PRPhone1")) = True, "", drRead.Item("PRPhone1"))
        txtPREmail.Text = IIf(IsDBNull(drRead.Item("PREmail1")) = True, "", drRead.Item("PREmail1"))
        txtPRCountry.Text = IIf(IsDBNull(drRead.Item("PRCountry")) = True, "India", drRead.Item("PRCountry"))
        txtPreviousAckNo.Text = IIf(IsDBNull(drRead.Item("PreviousAckNo")) = True, "", drRead.Item("PreviousAckNo"))
        txtOrgReceiptNo.Text = IIf(IsDBNull(drRead.Item("OriginalReceiptNo")) = True, "", drRead.Item("OriginalReceiptNo"))
        txtPreviousReceiptNo.Text = IIf(IsDBNull(drRead.Item("PreviousReceiptNo")) = True, "", drRead.Item("PreviousReceiptNo"))
        txtConsolidateHash.Text = IIf(IsDBNull(drRead.Item("ConsolidateHashCode")) = True, "", drRead.Item("ConsolidateHashCode"))
        ' From this point an error, for example when the PRPAN column is absent, is skipped
        ' instead of sent to Err1. This mode stays in force for the rest of the procedure.
        On Error Resume Next
        txtPRPAN.Text = IIf(IsDBNull(drRead.Item("PRPAN")) = True, "", drRead.Item("PRPAN"))

      End If
      ' The reader is closed here on the normal path. The handler's IsClosed check covers the
      ' failure path.
      drRead.Close()
    Else
      Dim drRead As MySql.Data.MySqlClient.MySqlDataReader
      drRead = GetReaderMysql(strSqlIns)
      ' Kept in rdrOpen for the same reason as the SQL Server reader: the error handler closes it
      ' through the shared interface.
      rdrOpen = drRead
      If drRead.Read Then
        txtPAN.Text = IIf(IsDBNull(drRead.Item("PAN")) = True, "", drRead.Item("PAN"))
        txtTANRegNo.Text = IIf(IsDBNull(drRead.Item("TanRegNo")) = True, "", drRead.Item("TanRegNo"))
        txtDeductorName.Text = IIf(IsDBNull(drRead.Item("DeductorName")) = True, "", drRead.Item("DeductorName"))
        txtBranch.Text = IIf(IsDBNull(drRead.Item("Branch")) = True, "India", drRead.Item("Branch"))
        If cboDeductorType.Items.Contains(IIf(IsDBNull(drRead.Item("DeductorType")) = True, "", drRead.Item("DeductorType")).ToString) Then
          cboDeductorType.Text = IIf(IsDBNull(drRead.Item("DeductorType")) = True, "", drRead.Item("DeductorType"))
        End If
        If cboLastDeductorType.Items.Contains(IIf(IsDBNull(drRead.Item("LastDeductorType")) = True, "", drRead.Item("LastDeductorType")).ToString) Then
          cboLastDeductorType.Text = IIf(IsDBNull(drRead.Item("LastDeductorType")) = True, "", drRead.Item("LastDeductorType"))
        End If
        txtFlatNo.Text = IIf(IsDBNull(drRead.Item("FlatNo")) = True, "", drRead.Item("FlatNo"))
        txtPremise.Text = IIf(IsDBNull(drRead.Item("Premise")) = True, "", drRead.Item("Premise"))
        txtRoad.Text = IIf(IsDBNull(drRead.Item("Road")) = True, "", drRead.Item("Road"))
        txtArea.Text = IIf(IsDBNull(drRead.Item("Area")) = True, "", drRead.Item("Area"))
        txtCity.Text = IIf(IsDBNull(drRead.Item("City")) = True, "", drRead.Item("City"))
        If cboState.Items.Contains(IIf(IsDBNull(drRead.Item("State")) = True, "", drRead.Item("State")).ToString) Then
          cboState.Text = IIf(IsDBNull(drRead.Item("State")) = True, "", drRead.Item("State"))
        End If
        txtPIN.Text = IIf(IsDBNull(drRead.Item("PIN")) = True, "", drRead.Item("PIN"))
        txtSTD.Text = IIf(IsDBNull(drRead.Item("STD1")) = True, "", drRead.Item("STD1"))
        txtPhone.Text = IIf(IsDBNull(drRead.Item("Phone1")) = True, "", drRead.Item("Phone1"))
        txtEmail.Text = IIf(IsDBNull(drRead.Item("Email1")) = True, "", drRead.Item("Email1"))
        txtAIN.Text = IIf(IsDBNull(drRead.Item("AIN")) = True, "", drRead.Item("AIN"))
        If cboMinistryState.Items.Contains(IIf(IsDBNull(drRead.Item("MinistryState")) = True, "", drRead.Item("MinistryState")).ToString) Then
          cboMinistryState.Text = IIf(IsDBNull(drRead.Item("MinistryState")) = True, "", drRead.Item("MinistryState"))
        End If
        If cboMinistry.Items.Contains(IIf(IsDBNull(drRead.Item("MinistryName")) = True, "", drRead.Item("MinistryName")).ToString) Then
          cboMinistry.Text = IIf(IsDBNull(drRead.Item("MinistryName")) = True, "", drRead.Item("MinistryName"))
        End If
        txtMinistryOther.Text = IIf(IsDBNull(drRead.Item("MinistryOtherName")) = True, "", drRead.Item("MinistryOtherName"))
        txtPRName.Text = IIf(IsDBNull(drRead.Item("PRName")) = True, "", drRead.Item("PRName"))
        txtPRDesignation.Text = IIf(IsDBNull(drRead.Item("PRDesignation")) = True, "", drRead.Item("PRDesignation"))
        txtPRFlat.Text = IIf(IsDBNull(drRead.Item("PRFlat")) = True, "", drRead.Item("PRFlat"))
        txtPRPremise.Text = IIf(IsDBNull(drRead.Item("PRPremises")) = True, "", drRead.Item("PRPremises"))
        txtPRRoad.Text = IIf(IsDBNull(drRead.Item("PRRoad")) = True, "", drRead.Item("PRRoad"))
        txtPRArea.Text = IIf(IsDBNull(drRead.Item("PRArea")) = True, "", drRead.Item("PRArea"))
        txtPRTown.Text = IIf(IsDBNull(drRead.Item("PRCity")) = True, "", drRead.Item("PRCity"))
        If cboPRState.Items.Contains(IIf(IsDBNull(drRead.Item("PRState")) = True, "", drRead.Item("PRState")).ToString) Then
          cboPRState.Text = IIf(IsDBNull(drRead.Item("PRState")) = True, "", drRead.Item("PRState"))
        End If
        txtPRPIN.Text = IIf(IsDBNull(drRead.Item("PRPIN")) = True, "", drRead.Item("PRPIN"))
        txtPRSTD.Text = IIf(IsDBNull(drRead.Item("PRSTD1")) = True, "", drRead.Item("PRSTD1"))
        txtPRPhone.Text = IIf(IsDBNull(drRead.Item("PRPhone1")) = True, "", drRead.Item("PRPhone1"))
        txtPREmail.Text = IIf(IsDBNull(drRead.Item("PREmail1")) = True, "", drRead.Item("PREmail1"))
        txtPRCountry.Text = IIf(IsDBNull(drRead.Item("PRCountry")) = True, "India", drRead.Item("PRCountry"))
        txtPreviousAckNo.Text = IIf(IsDBNull(drRead.Item("PreviousAckNo")) = True, "", drRead.Item("PreviousAckNo"))
        txtOrgReceiptNo.Text = IIf(IsDBNull(drRead.Item("OriginalReceiptNo")) = True, "", drRead.Item("OriginalReceiptNo"))
        txtPreviousReceiptNo.Text = IIf(IsDBNull(drRead.Item("PreviousReceiptNo")) = True, "", drRead.Item("PreviousReceiptNo"))
        txtConsolidateHash.Text = IIf(IsDBNull(drRead.Item("ConsolidateHashCode")) = True, "", drRead.Item("ConsolidateHashCode"))
        ' Same as the SQL Server branch: an error on the PRPAN read is ignored, and later
        ' statements also run without jumping to Err1.
        On Error Resume Next
        txtPRPAN.Text = IIf(IsDBNull(drRead.Item("PRPAN")) = True, "", drRead.Item("PRPAN"))
      End If
      drRead.Close()
    End If


    ' Applied after either branch. This covers both a missing row and a row that held empty
    ' strings, so these two fields are never left blank by a successful load.
    If txtPRCountry.Text = "" Then txtPRCountry.Text = "INDIA"
    If txtBranch.Text = "" Then txtBranch.Text = "INDIA"

' The error handler resumes here. That path skips the INDIA defaults above but still attempts the
' acknowledgement lookup.
Exit1:
    'Previous Ackno filled if blank
    strQry = Val(Microsoft.VisualBasic.Left(lblFY.Text, 4)) - 1 & "-" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
    ' Any quarter text other than Q1 to Q4 skips the lookup entirely.
    If cboQuarter.Text = "Q1" Or cboQuarter.Text = "Q2" Or cboQuarter.Text = "Q3" Or cboQuarter.Text = "Q4" Then
      ' A stored or typed acknowledgement number is never overwritten. Only a blank field is
      ' filled from the earlier return.
      If txtPreviousAckNo.Text = "" Then
        If cboQuarter.Text = "Q1" Then
          ' Q1 has no earlier quarter in the same year, so it asks for Q4 under the year string
          ' built above.
          txtPreviousAckNo.Text = GetPreviousPRN("138", strQry, "Q4", False)
        Else
          ' Subtraction binds tighter than &, so "Q3" gives "Q" & (3 - 1) = "Q2" under the same FY
          ' label.
          txtPreviousAckNo.Text = GetPreviousPRN("138", lblFY.Text, Microsoft.VisualBasic.Left(cboQuarter.Text, 1) & Val(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) - 1, False)
        End If
      End If
    End If

    ' Stops the normal path from falling through into the handler below.
    Exit Sub
Err1:
    ' Closes a reader left open by a failure part-way through the field copy, whichever provider
    ' created it.
    If rdrOpen IsNot Nothing AndAlso Not rdrOpen.IsClosed Then rdrOpen.Close()
    MsgBox("Error at frm138_SalaryTDSComputation : LoadDeductorInfo " & vbCrLf & Err.Description, vbInformation)
    On Error Resume Next
    ' Clears the error and continues at the acknowledgement fill, so the message is shown at most
    ' once per failure point before the method finishes.
    Resume Exit1
  End Sub

End Class
