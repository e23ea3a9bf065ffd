' Fills the deductor and person-responsible controls of the salary TDS form from one
' TDS_Computation_DeductorInfo row, and then suggests a previous acknowledgement number. The row
' is matched on the assessee number, FY, form 24Q, return type and quarter shown on the form. The
' blnIsMySql flag chooses between a SqlDataReader and a MySqlDataReader, and both branches copy
' the same columns into the same controls. Errors go to label L1, which closes any open reader,
' shows a message and resumes at L0. So the previous-acknowledgement step runs whether the load
' succeeded or failed.
Option Explicit On
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads only the first matching row. When no row matches, every control keeps the text it had
    ''' before the call, and only the previous-acknowledgement step can change anything.
    ''' </summary>
    Private Sub LoadDeductorInfo()
        ' From here on, any runtime error jumps to L1 until the handler is changed below.
        On Error GoTo L1
        Dim cmdText As String
        ' Typed as IDataReader so that the handler at L1 can close either kind of reader without
        ' knowing which branch opened it. It stays Nothing until a reader is assigned.
        Dim rdrOpen As System.Data.IDataReader = Nothing

        ' Both calls run before the query is built. An error in either reaches L1 with rdrOpen
        ' still Nothing.
        DataGateway.CheckDatabaseConnection()
        CheckTDSComputationDeductorInfoTable()
        ' The label and combo texts go into the statement as they stand, so the lookup depends on
        ' lblFY and the two combos holding exactly the stored values.
        cmdText = "Select * From TDS_Computation_DeductorInfo  Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Form ='24Q'   And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
        If blnIsMySql = False Then
            Dim mdrAO As SqlDataReader
            mdrAO = GetReader(cmdText)
            rdrOpen = mdrAO

            ' Read returning False means no saved deductor info for this assessee, FY, quarter and
            ' return type.
            If mdrAO.Read = True Then
                On Error GoTo L1
                txtPAN.Text = IIf(IsDBNull(mdrAO!PAN), "", mdrAO!PAN)
                txtTANRegNo.Text = IIf(IsDBNull(mdrAO!TanRegNo), "", mdrAO!TanRegNo)
                txtDeductorName.Text = IIf(IsDBNull(mdrAO!DeductorName), "", mdrAO!DeductorName)
                txtBranch.Text = IIf(IsDBNull(mdrAO!Branch), "", mdrAO!Branch)
                ' A combo box is set only when the stored value is already one of its items. An
                ' unlisted value, or a NULL turned into "", leaves the combo's current selection
                ' in place.
                If cboDeductorType.Items.Contains(IIf(IsDBNull(mdrAO!DeductorType), "", mdrAO!DeductorType).ToString) = True Then
                    cboDeductorType.Text = IIf(IsDBNull(mdrAO!DeductorType), "", mdrAO!DeductorType)
                End If
                If cboLastDeductorType.Items.Contains(IIf(IsDBNull(mdrAO!LastDeductorType), "", mdrAO!LastDeductorType).ToString) = True Then
                    cboLastDeductorType.Text = IIf(IsDBNull(mdrAO!LastDeductorType), "", mdrAO!LastDeductorType)
                End If
                txtFlatNo.Text = IIf(IsDBNull(mdrAO!FlatNo), "", mdrAO!FlatNo)
                txtPremise.Text = IIf(IsDBNull(mdrAO!Premise), "", mdrAO!Premise)
                txtRoad.Text = IIf(IsDBNull(mdrAO!Road), "", mdrAO!Road)
                txtArea.Text = IIf(IsDBNull(mdrAO!Area), "", mdrAO!Area)
                txtCity.Text = IIf(IsDBNull(mdrAO!City), "", mdrAO!City)
                If cboState.Items.Contains(IIf(IsDBNull(mdrAO!State), "", mdrAO!State).ToString) = True Then
                    cboState.Text = IIf(IsDBNull(mdrAO!State), "", mdrAO!State)
                End If


                txtPIN.Text = IIf(IsDBNull(mdrAO!PIN), "", mdrAO!PIN)
                ' A blank or NULL ChangeInAddress leaves cboAddressChange as it was, so the stored
                ' value never clears the combo.
                If IIf(IsDBNull(mdrAO!ChangeInAddress), "", mdrAO!ChangeInAddress) <> "" Then
                    cboAddressChange.Text = IIf(IsDBNull(mdrAO!ChangeInAddress), "", mdrAO!ChangeInAddress)
                End If

                txtSTD.Text = IIf(IsDBNull(mdrAO!STD1), "", mdrAO!STD1)
                txtPhone.Text = IIf(IsDBNull(mdrAO!Phone1), "", mdrAO!Phone1)
                txtAltSTD.Text = IIf(IsDBNull(mdrAO!STD2), "", mdrAO!STD2)
                txtAltPhone.Text = IIf(IsDBNull(mdrAO!Phone2), "", mdrAO!Phone2)
                txtEmail.Text = IIf(IsDBNull(mdrAO!Email1), "", mdrAO!Email1)
                txtAltEmail.Text = IIf(IsDBNull(mdrAO!Email2), "", mdrAO!Email2)
                txtPAOCode.Text = IIf(IsDBNull(mdrAO!PAOCode), "", mdrAO!PAOCode)
                txtPAORegNo.Text = IIf(IsDBNull(mdrAO!PAORegNo), "", mdrAO!PAORegNo)
                txtDDOCode.Text = IIf(IsDBNull(mdrAO!DDOCode), "", mdrAO!DDOCode)
                txtDDORegNo.Text = IIf(IsDBNull(mdrAO!DDORegNo), "", mdrAO!DDORegNo)

                txtAIN.Text = IIf(IsDBNull(mdrAO!AIN), "", mdrAO!AIN)

                If cboMinistryState.Items.Contains(IIf(IsDBNull(mdrAO!MinistryState), "", mdrAO!MinistryState).ToString) = True Then
                    cboMinistryState.Text = IIf(IsDBNull(mdrAO!MinistryState), "", mdrAO!MinistryState)
                End If
                If cboMinistry.Items.Contains(IIf(IsDBNull(mdrAO!MinistryName), "", mdrAO!MinistryName).ToString) = True Then
                    cboMinistry.Text = IIf(IsDBNull(mdrAO!MinistryName), "", mdrAO!MinistryName)
                End If
                txtMinistryOther.Text = IIf(IsDBNull(mdrAO!MinistryOtherName), "", mdrAO!MinistryOtherName)


                txtPRName.Text = IIf(IsDBNull(mdrAO!PRName), "", mdrAO!PRName)
                txtPRDesignation.Text = IIf(IsDBNull(mdrAO!PRDesignation), "", mdrAO!PRDesignation)

                txtPRFlat.Text = IIf(IsDBNull(mdrAO!PRFlat), "", mdrAO!PRFlat)
                txtPRPremise.Text = IIf(IsDBNull(mdrAO!PRPremises), "", mdrAO!PRPremises)
                txtPRRoad.Text = IIf(IsDBNull(mdrAO!PRRoad), "", mdrAO!PRRoad)
                txtPRArea.Text = IIf(IsDBNull(mdrAO!PRArea), "", mdrAO!PRArea)
                txtPRTown.Text = IIf(IsDBNull(mdrAO!PRCity), "", mdrAO!PRCity)
                If cboPRState.Items.Contains(IIf(IsDBNull(mdrAO!PRState), "", mdrAO!PRState).ToString) = True Then
                    cboPRState.Text = IIf(IsDBNull(mdrAO!PRState), "", mdrAO!PRState)
                End If

                txtPRPIN.Text = IIf(IsDBNull(mdrAO!PRPIN), "", mdrAO!PRPIN)
                ' Same rule as ChangeInAddress: only a non-empty stored value replaces the combo
                ' text.
                If IIf(IsDBNull(mdrAO!PRChangeINAddress), "", mdrAO!PRChangeINAddress).ToString <> "" Then
                    cboPRChangeINAddress.Text = IIf(IsDBNull(mdrAO!PRChangeINAddress), "", mdrAO!PRChangeINAddress)
                End If

                txtPRSTD.Text = IIf(IsDBNull(mdrAO!PRSTD1), "", mdrAO!PRSTD1)
                txtPRPhone.Text = IIf(IsDBNull(mdrAO!PRPhone1), "", mdrAO!PRPhone1)
                txtPRAltSTD.Text = IIf(IsDBNull(mdrAO!PRSTD2), "", mdrAO!PRSTD2)
                txtPRAltPhone.Text = IIf(IsDBNull(mdrAO!PRPhone2), "", mdrAO!PRPhone2)
                txtPREmail.Text = IIf(IsDBNull(mdrAO!PREmail1), "", mdrAO!PREmail1)
                txtPRAltEmail.Text = IIf(IsDBNull(mdrAO!PREmail2), "", mdrAO!PREmail2)
                txtPRMobileNo.Text = IIf(IsDBNull(mdrAO!PRMobile), "", mdrAO!PRMobile)

                txtPreviousAckNo.Text = IIf(IsDBNull(mdrAO!PreviousAckNo), "", mdrAO!PreviousAckNo)
                txtOrgReceiptNo.Text = IIf(IsDBNull(mdrAO!OriginalReceiptNo), "", mdrAO!OriginalReceiptNo)
                txtPreviousReceiptNo.Text = IIf(IsDBNull(mdrAO!PreviousReceiptNo), "", mdrAO!PreviousReceiptNo)
                txtConsolidateHash.Text = IIf(IsDBNull(mdrAO!ConsolidateHashCode), "", mdrAO!ConsolidateHashCode)
                ' From here on, errors are skipped instead of sent to L1. A failure reading PRPAN
                ' leaves txtPRPAN unchanged, and this Resume Next stays in force for the
                ' previous-acknowledgement step too. When no row is found, this line is not
                ' reached and L1 still applies.
                On Error Resume Next
                txtPRPAN.Text = IIf(IsDBNull(mdrAO!PRPAN), "", mdrAO!PRPAN)
            End If
            ' This closes the reader on the normal path. On the error path, the handler closes it
            ' through rdrOpen.
            mdrAO.Close()
        Else
            ' The MySQL branch repeats the SQL Server branch control for control, so a change to
            ' one field mapping has to be made in both.
            Dim mdrAO As MySqlDataReader
            mdrAO = GetReaderMysql(cmdText)
            rdrOpen = mdrAO

            ' As in the other branch, no row leaves every control untouched.
            If mdrAO.Read = True Then
                On Error GoTo L1
                txtPAN.Text = IIf(IsDBNull(mdrAO!PAN), "", mdrAO!PAN)
                txtTANRegNo.Text = IIf(IsDBNull(mdrAO!TanRegNo), "", mdrAO!TanRegNo)
                txtDeductorName.Text = IIf(IsDBNull(mdrAO!DeductorName), "", mdrAO!DeductorName)
                txtBranch.Text = IIf(IsDBNull(mdrAO!Branch), "", mdrAO!Branch)
                If cboDeductorType.Items.Contains(IIf(IsDBNull(mdrAO!DeductorType), "", mdrAO!DeductorType).ToString) = True Then
                    cboDeductorType.Text = IIf(IsDBNull(mdrAO!DeductorType), "", mdrAO!DeductorType)
                End If
                If cboLastDeductorType.Items.Contains(IIf(IsDBNull(mdrAO!LastDeductorType), "", mdrAO!LastDeductorType).ToString) = True Then
                    cboLastDeductorType.Text = IIf(IsDBNull(mdrAO!LastDeductorType), "", mdrAO!LastDeductorType)
                End If
                txtFlatNo.Text = IIf(IsDBNull(mdrAO!FlatNo), "", mdrAO!FlatNo)
                txtPremise.Text = IIf(IsDBNull(mdrAO!Premise), "", mdrAO!Premise)
                txtRoad.Text = IIf(IsDBNull(mdrAO!Road), "", mdrAO!Road)
                txtArea.Text = IIf(IsDBNull(mdrAO!Area), "", mdrAO!Area)
                txtCity.Text = IIf(IsDBNull(mdrAO!City), "", mdrAO!City)
                If cboState.Items.Contains(IIf(IsDBNull(mdrAO!State), "", mdrAO!State).ToString) = True Then
                    cboState.Text = IIf(IsDBNull(mdrAO!State), "", mdrAO!State)
                End If


                txtPIN.Text = IIf(IsDBNull(mdrAO!PIN), "", mdrAO!PIN)
                If IIf(IsDBNull(mdrAO!ChangeInAddress), "", mdrAO!ChangeInAddress) <> "" Then
                    cboAddressChange.Text = IIf(IsDBNull(mdrAO!ChangeInAddress), "", mdrAO!ChangeInAddress)
                End If

                txtSTD.Text = IIf(IsDBNull(mdrAO!STD1), "", mdrAO!STD1)
                txtPhone.Text = IIf(IsDBNull(mdrAO!Phone1), "", mdrAO!Phone1)
                txtAltSTD.Text = IIf(IsDBNull(mdrAO!STD2), "", mdrAO!STD2)
                txtAltPhone.Text = IIf(IsDBNull(mdrAO!Phone2), "", mdrAO!Phone2)
                txtEmail.Text = IIf(IsDBNull(mdrAO!Email1), "", mdrAO!Email1)
                txtAltEmail.Text = IIf(IsDBNull(mdrAO!Email2), "", mdrAO!Email2)
                txtPAOCode.Text = IIf(IsDBNull(mdrAO!PAOCode), "", mdrAO!PAOCode)
                txtPAORegNo.Text = IIf(IsDBNull(mdrAO!PAORegNo), "", mdrAO!PAORegNo)
                txtDDOCode.Text = IIf(IsDBNull(mdrAO!DDOCode), "", mdrAO!DDOCode)
                txtDDORegNo.Text = IIf(IsDBNull(mdrAO!DDORegNo), "", mdrAO!DDORegNo)

                txtAIN.Text = IIf(IsDBNull(mdrAO!AIN), "", mdrAO!AIN)

                If cboMinistryState.Items.Contains(IIf(IsDBNull(mdrAO!MinistryState), "", mdrAO!MinistryState).ToString) = True Then
                    cboMinistryState.Text = IIf(IsDBNull(mdrAO!MinistryState), "", mdrAO!MinistryState)
                End If
                If cboMinistry.Items.Contains(IIf(IsDBNull(mdrAO!MinistryName), "", mdrAO!MinistryName).ToString) = True Then
                    cboMinistry.Text = IIf(IsDBNull(mdrAO!MinistryName), "", mdrAO!MinistryName)
                End If
                txtMinistryOther.Text = IIf(IsDBNull(mdrAO!MinistryOtherName), "", mdrAO!MinistryOtherName)


                txtPRName.Text = IIf(IsDBNull(mdrAO!PRName), "", mdrAO!PRName)
                txtPRDesignation.Text = IIf(IsDBNull(mdrAO!PRDesignation), "", mdrAO!PRDesignation)

                txtPRFlat.Text = IIf(IsDBNull(mdrAO!PRFlat), "", mdrAO!PRFlat)
                txtPRPremise.Text = IIf(IsDBNull(mdrAO!PRPremises), "", mdrAO!PRPremises)
                txtPRRoad.Text = IIf(IsDBNull(mdrAO!PRRoad), "", mdrAO!PRRoad)
                txtPRArea.Text = IIf(IsDBNull(mdrAO!PRArea), "", mdrAO!PRArea)
                txtPRTown.Text = IIf(IsDBNull(mdrAO!PRCity), "", mdrAO!PRCity)
                If cboPRState.Items.Contains(IIf(IsDBNull(mdrAO!PRState), "", mdrAO!PRState).ToString) = True Then
                    cboPRState.Text = IIf(IsDBNull(mdrAO!PRState), "", mdrAO!PRState)
                End If
                txtPRPIN.Text = IIf(IsDBNull(mdrAO!PRPIN), "", mdrAO!PRPIN)
                If IIf(IsDBNull(mdrAO!PRChangeINAddress), "", mdrAO!PRChangeINAddress).ToString <> "" Then
                    cboPRChangeINAddress.Text = IIf(IsDBNull(mdrAO!PRChangeINAddress), "", mdrAO!PRChangeINAddress)
                End If

                txtPRSTD.Text = IIf(IsDBNull(mdrAO!PRSTD1), "", mdrAO!PRSTD1)
                txtPRPhone.Text = IIf(IsDBNull(mdrAO!PRPhone1), "", mdrAO!PRPhone1)
                txtPRAltSTD.Text = IIf(IsDBNull(mdrAO!PRSTD2), "", mdrAO!PRSTD2)
                txtPRAltPhone.Text = IIf(IsDBNull(mdrAO!PRPhone2), "", mdrAO!PRPhone2)
                txtPREmail.Text = IIf(IsDBNull(mdrAO!PREmail1), "", mdrAO!PREmail1)
                txtPRAltEmail.Text = IIf(IsDBNull(mdrAO!PREmail2), "", mdrAO!PREmail2)
                txtPRMobileNo.Text = IIf(IsDBNull(mdrAO!PRMobile), "", mdrAO!PRMobile)

                txtPreviousAckNo.Text = IIf(IsDBNull(mdrAO!PreviousAckNo), "", mdrAO!PreviousAckNo)
                txtOrgReceiptNo.Text = IIf(IsDBNull(mdrAO!OriginalReceiptNo), "", mdrAO!OriginalReceiptNo)
                txtPreviousReceiptNo.Text = IIf(IsDBNull(mdrAO!PreviousReceiptNo), "", mdrAO!PreviousReceiptNo)
                txtConsolidateHash.Text = IIf(IsDBNull(mdrAO!ConsolidateHashCode), "", mdrAO!ConsolidateHashCode)
                ' As in the SQL Server branch, errors after this point are skipped for the rest of
                ' the method.
                On Error Resume Next
                txtPRPAN.Text = IIf(IsDBNull(mdrAO!PRPAN), "", mdrAO!PRPAN)
            End If
            mdrAO.Close()
        End If
' Reached both by falling through after the load and by Resume L0 from the handler.
L0:
        ' Holds the FY before the one on the label. For example, "2023-24" gives Left 4 = "2023"
        ' and then "2022-2023", built from the first four characters only.
        Dim strNextFY As String
        '''Previous AckNo

        strNextFY = (Val(Strings.Left(lblFY.Text, 4)) - 1) & "-" & Strings.Left(lblFY.Text, 4)
        'Get Previous Ack No. Quarterwise
        If cboQuarter.Text = "Q1" Or cboQuarter.Text = "Q2" Or cboQuarter.Text = "Q3" Or cboQuarter.Text = "Q4" Then
            ' A value loaded from the row, or one already in the box, is kept. Only an empty box
            ' is filled. Quarters other than Q1 to Q4 skip this step entirely.
            If txtPreviousAckNo.Text = "" Then
                If cboQuarter.Text = "Q1" Then
                    ' Q1 has no earlier quarter in the same FY, so the lookup uses Q4 of the FY
                    ' worked out above.
                    txtPreviousAckNo.Text = GetPreviousPRN("24Q", strNextFY, "Q4", False)
                Else
                    ' For other quarters, the number is dropped by one within the same FY. For
                    ' example, "Q3" gives "Q" & (3 - 1) = "Q2", passed with lblFY.Text.
                    txtPreviousAckNo.Text = GetPreviousPRN("24Q", lblFY.Text, Strings.Left(cboQuarter.Text, 1) & (Val(Strings.Right(cboQuarter.Text, 1)) - 1), False)
                End If
            End If
        End If
        ' Without this exit, the normal path would fall into the handler and show an error
        ' message.
        Exit Sub
L1:
        ' rdrOpen is Nothing if the error came before a reader was opened, and it may already be
        ' closed if the error came after Close. Either way, Close is skipped.
        If rdrOpen IsNot Nothing AndAlso Not rdrOpen.IsClosed Then rdrOpen.Close()
        ' The message names the method and gives Err.Description. It is shown as information, and
        ' the method carries on rather than stopping.
        MsgBox("Error at frmSalaryTDSComputation : LoadDeductorInfo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resumes at L0, so the previous acknowledgement is still looked up after a failed load.
        ' Controls filled before the error keep their new values.
        Resume L0
    End Sub

End Class
