' Loads the saved deductor and responsible-person details for the current assessee, financial
' year, return type and quarter of form 143, and fills the form's text boxes and combo boxes from
' them. The same query runs through either a SQL Server or a MySQL reader, depending on
' blnIsMySql, and both branches map the same columns to the same controls. After the fields are
' filled, empty country and branch values are defaulted. If no previous acknowledgement number was
' loaded, one is then looked up from the preceding quarter. A shared error label reports any
' failure, closes whichever reader is open, and resumes at that lookup step so it still runs.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads at most one row. If no row matches, every control keeps whatever value it already had,
    ''' apart from the defaults and the acknowledgement lookup that follow.
    ''' </summary>
    Private Sub LoadDeductorInfo()
        ' Any runtime error jumps to L1, which shows the message, closes the readers and resumes
        ' at L0. Because of this, a failure anywhere in the load still reaches the
        ' previous-acknowledgement step.
        On Error GoTo L1

        ' Both calls run before the select is built. If either one fails, the whole field load is
        ' skipped by way of L1.
        DataGateway.CheckDatabaseConnection()
        CheckTDSComputationDeductorInfoTable()

        ' Val turns a non-numeric assessee label into 0 instead of raising an error. Single quotes
        ' in the FY, return type and quarter texts are doubled so they stay inside their SQL
        ' literals; for example, O'X becomes 'O''X'. The form number is fixed to '143'.
        Dim strSQL As String = "Select * From TDSComputationDeductorInfoTY  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY='" & lblFY.Text.Replace("'", "''") & "' And Form ='143'   And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "' And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "'"
        Dim tdrNew As SqlDataReader
        Dim tdrNewMysql As MySqlDataReader
        Dim strPreviousFY As String
        ' The same SQL text is sent to whichever provider blnIsMySql selects, so it must be valid
        ' for both.
        If blnIsMySql = False Then
            tdrNew = GetReader(strSQL)
            ' Only the first matching row is read; any further rows are ignored.
            If tdrNew.Read Then
                On Error GoTo L1
                ' IIf evaluates both of its arguments and returns an Object, which is late-bound
                ' into Text. A NULL column therefore becomes "" rather than failing the
                ' assignment.
                txtPAN.Text = IIf(IsDBNull(tdrNew("PAN")), "", tdrNew("PAN"))

                txtDeductorName.Text = IIf(IsDBNull(tdrNew("DeductorName")), "", tdrNew("DeductorName"))
                ' A NULL branch becomes "India" here. An empty stored string is replaced later
                ' with "INDIA".
                txtBranch.Text = IIf(IsDBNull(tdrNew("Branch")), "India", tdrNew("Branch"))
                ' The stored value is assigned only if the combo already lists it. A value not in
                ' Items leaves the current selection untouched instead of putting free text into
                ' the box.
                If cboDeductorType.Items.Contains(IIf(IsDBNull(tdrNew("DeductorType")), "", tdrNew("DeductorType")).ToString) = True Then
                    cboDeductorType.Text = IIf(IsDBNull(tdrNew("DeductorType")), "", tdrNew("DeductorType"))
                End If
                If cboLastDeductorType.Items.Contains(IIf(IsDBNull(tdrNew("LastDeductorType")), "", tdrNew("LastDeductorType")).ToString) = True Then
                    cboLastDeductorType.Text = IIf(IsDBNull(tdrNew("LastDeductorType")), "", tdrNew("LastDeductorType"))
                End If
                txtFlatNo.Text = IIf(IsDBNull(tdrNew("FlatNo")), "", tdrNew("FlatNo"))
                txtPremise.Text = IIf(IsDBNull(tdrNew("Premise")), "", tdrNew("Premise"))
                txtRoad.Text = IIf(IsDBNull(tdrNew("Road")), "", tdrNew("Road"))
                txtArea.Text = IIf(IsDBNull(tdrNew("Area")), "", tdrNew("Area"))
                txtCity.Text = IIf(IsDBNull(tdrNew("City")), "", tdrNew("City"))
                If cboState.Items.Contains(IIf(IsDBNull(tdrNew("State")), "", tdrNew("State")).ToString) = True Then
                    cboState.Text = IIf(IsDBNull(tdrNew("State")), "", tdrNew("State"))
                End If
                txtPIN.Text = IIf(IsDBNull(tdrNew("PIN")), "", tdrNew("PIN"))
                txtSTD.Text = IIf(IsDBNull(tdrNew("STD1")), "", tdrNew("STD1"))
                txtPhone.Text = IIf(IsDBNull(tdrNew("Phone1")), "", tdrNew("Phone1"))
                txtEmail.Text = IIf(IsDBNull(tdrNew("Email1")), "", tdrNew("Email1"))
                txtAIN.Text = IIf(IsDBNull(tdrNew("AIN")), "", tdrNew("AIN"))
                If cboMinistryState.Items.Contains(IIf(IsDBNull(tdrNew("MinistryState")), "", tdrNew("MinistryState")).ToString) = True Then
                    cboMinistryState.Text = IIf(IsDBNull(tdrNew("MinistryState")), "", tdrNew("MinistryState"))
                End If
                If cboMinistry.Items.Contains(IIf(IsDBNull(tdrNew("MinistryName")), "", tdrNew("MinistryName")).ToString) = True Then
                    cboMinistry.Text = IIf(IsDBNull(tdrNew("MinistryName")), "", tdrNew("MinistryName"))
                End If
                txtMinistryOther.Text = IIf(IsDBNull(tdrNew("MinistryOtherName")), "", tdrNew("MinistryOtherName"))
                txtPRName.Text = IIf(IsDBNull(tdrNew("PRName")), "", tdrNew("PRName"))
                txtPRDesignation.Text = IIf(IsDBNull(tdrNew("PRDesignation")), "", tdrNew("PRDesignation"))
                txtPRFlat.Text = IIf(IsDBNull(tdrNew("PRFlat")), "", tdrNew("PRFlat"))
                txtPRPremise.Text = IIf(IsDBNull(tdrNew("PRPremises")), "", tdrNew("PRPremises"))
                txtPRRoad.Text = IIf(IsDBNull(tdrNew("PRRoad")), "", tdrNew("PRRoad"))
                txtPRArea.Text = IIf(IsDBNull(tdrNew("PRArea")), "", tdrNew("PRArea"))
                ' The PRCity column feeds the town box.
                txtPRTown.Text = IIf(IsDBNull(tdrNew("PRCity")), "", tdrNew("PRCity"))
                If cboPRState.Items.Contains(IIf(IsDBNull(tdrNew("PRState")), "", tdrNew("PRState")).ToString) = True Then
                    cboPRState.Text = IIf(IsDBNull(tdrNew("PRState")), "", tdrNew("PRState"))
                End If
                txtPRPIN.Text = IIf(IsDBNull(tdrNew("PRPIN")), "", tdrNew("PRPIN"))
                txtPRSTD.Text = IIf(IsDBNull(tdrNew("PRSTD1")), "", tdrNew("PRSTD1"))
                txtPRPhone.Text = IIf(IsDBNull(tdrNew("PRPhone1")), "", tdrNew("PRPhone1"))
                txtPREmail.Text = IIf(IsDBNull(tdrNew("PREmail1")), "", tdrNew("PREmail1"))
                txtPRCountry.Text = IIf(IsDBNull(tdrNew("PRCountry")), "India", tdrNew("PRCountry"))
                txtPreviousAckNo.Text = IIf(IsDBNull(tdrNew("PreviousAckNo")), "", tdrNew("PreviousAckNo"))
                txtOrgReceiptNo.Text = IIf(IsDBNull(tdrNew("OriginalReceiptNo")), "", tdrNew("OriginalReceiptNo"))
                txtPreviousReceiptNo.Text = IIf(IsDBNull(tdrNew("PreviousReceiptNo")), "", tdrNew("PreviousReceiptNo"))
                txtConsolidateHash.Text = IIf(IsDBNull(tdrNew("ConsolidateHashCode")), "", tdrNew("ConsolidateHashCode"))
                ' From here on, errors are ignored rather than sent to L1. A failing PRPAN read
                ' (for example, if the column is absent) leaves txtPRPAN unchanged, and the
                ' handler stays set to resume-next for the rest of the method when a row was read.
                On Error Resume Next
                txtPRPAN.Text = IIf(IsDBNull(tdrNew("PRPAN")), "", tdrNew("PRPAN"))

            End If
            ' Closed whether or not a row was found, so the reader is released before the next
            ' query.
            tdrNew.Close()
        Else
            ' This MySQL path mirrors the SQL Server path column for column. Any mapping change
            ' must be made in both.
            tdrNewMysql = GetReaderMysql(strSQL)
            If tdrNewMysql.Read Then
                ' This re-arms the jump to L1 for the column reads below.
                On Error GoTo L1
                txtPAN.Text = IIf(IsDBNull(tdrNewMysql("PAN")), "", tdrNewMysql("PAN"))
                txtDeductorName.Text = IIf(IsDBNull(tdrNewMysql("DeductorName")), "", tdrNewMysql("DeductorName"))
                txtBranch.Text = IIf(IsDBNull(tdrNewMysql("Branch")), "India", tdrNewMysql("Branch"))
                If cboDeductorType.Items.Contains(IIf(IsDBNull(tdrNewMysql("DeductorType")), "", tdrNewMysql("DeductorType")).ToString) = True Then
                    cboDeductorType.Text = IIf(IsDBNull(tdrNewMysql("DeductorType")), "", tdrNewMysql("DeductorType"))
                End If
                If cboLastDeductorType.Items.Contains(IIf(IsDBNull(tdrNewMysql("LastDeductorType")), "", tdrNewMysql("LastDeductorType")).ToString) = True Then
                    cboLastDeductorType.Text = IIf(IsDBNull(tdrNewMysql("LastDeductorType")), "", tdrNewMysql("LastDeductorType"))
                End If
                txtFlatNo.Text = IIf(IsDBNull(tdrNewMysql("FlatNo")), "", tdrNewMysql("FlatNo"))
                txtPremise.Text = IIf(IsDBNull(tdrNewMysql("Premise")), "", tdrNewMysql("Premise"))
                txtRoad.Text = IIf(IsDBNull(tdrNewMysql("Road")), "", tdrNewMysql("Road"))
                txtArea.Text = IIf(IsDBNull(tdrNewMysql("Area")), "", tdrNewMysql("Area"))
                txtCity.Text = IIf(IsDBNull(tdrNewMysql("City")), "", tdrNewMysql("City"))
                If cboState.Items.Contains(IIf(IsDBNull(tdrNewMysql("State")), "", tdrNewMysql("State")).ToString) = True Then
                    cboState.Text = IIf(IsDBNull(tdrNewMysql("State")), "", tdrNewMysql("State"))
                End If
                txtPIN.Text = IIf(IsDBNull(tdrNewMysql("PIN")), "", tdrNewMysql("PIN"))
                txtSTD.Text = IIf(IsDBNull(tdrNewMysql("STD1")), "", tdrNewMysql("STD1"))
                txtPhone.Text = IIf(IsDBNull(tdrNewMysql("Phone1")), "", tdrNewMysql("Phone1"))
                txtEmail.Text = IIf(IsDBNull(tdrNewMysql("Email1")), "", tdrNewMysql("Email1"))
                txtAIN.Text = IIf(IsDBNull(tdrNewMysql("AIN")), "", tdrNewMysql("AIN"))
                If cboMinistryState.Items.Contains(IIf(IsDBNull(tdrNewMysql("MinistryState")), "", tdrNewMysql("MinistryState")).ToString) = True Then
                    cboMinistryState.Text = IIf(IsDBNull(tdrNewMysql("MinistryState")), "", tdrNewMysql("MinistryState"))
                End If
                If cboMinistry.Items.Contains(IIf(IsDBNull(tdrNewMysql("MinistryName")), "", tdrNewMysql("MinistryName")).ToString) = True Then
                    cboMinistry.Text = IIf(IsDBNull(tdrNewMysql("MinistryName")), "", tdrNewMysql("MinistryName"))
                End If
                txtMinistryOther.Text = IIf(IsDBNull(tdrNewMysql("MinistryOtherName")), "", tdrNewMysql("MinistryOtherName"))
                txtPRName.Text = IIf(IsDBNull(tdrNewMysql("PRName")), "", tdrNewMysql("PRName"))
                txtPRDesignation.Text = IIf(IsDBNull(tdrNewMysql("PRDesignation")), "", tdrNewMysql("PRDesignation"))
                txtPRFlat.Text = IIf(IsDBNull(tdrNewMysql("PRFlat")), "", tdrNewMysql("PRFlat"))
                txtPRPremise.Text = IIf(IsDBNull(tdrNewMysql("PRPremises")), "", tdrNewMysql("PRPremises"))
                txtPRRoad.Text = IIf(IsDBNull(tdrNewMysql("PRRoad")), "", tdrNewMysql("PRRoad"))
                txtPRArea.Text = IIf(IsDBNull(tdrNewMysql("PRArea")), "", tdrNewMysql("PRArea"))
                txtPRTown.Text = IIf(IsDBNull(tdrNewMysql("PRCity")), "", tdrNewMysql("PRCity"))
                If cboPRState.Items.Contains(IIf(IsDBNull(tdrNewMysql("PRState")), "", tdrNewMysql("PRState")).ToString) = True Then
                    cboPRState.Text = IIf(IsDBNull(tdrNewMysql("PRState")), "", tdrNewMysql("PRState"))
                End If
                txtPRPIN.Text = IIf(IsDBNull(tdrNewMysql("PRPIN")), "", tdrNewMysql("PRPIN"))
                txtPRSTD.Text = IIf(IsDBNull(tdrNewMysql("PRSTD1")), "", tdrNewMysql("PRSTD1"))
                txtPRPhone.Text = IIf(IsDBNull(tdrNewMysql("PRPhone1")), "", tdrNewMysql("PRPhone1"))
                txtPREmail.Text = IIf(IsDBNull(tdrNewMysql("PREmail1")), "", tdrNewMysql("PREmail1"))
                txtPRCountry.Text = IIf(IsDBNull(tdrNewMysql("PRCountry")), "India", tdrNewMysql("PRCountry"))
                txtPreviousAckNo.Text = IIf(IsDBNull(tdrNewMysql("PreviousAckNo")), "", tdrNewMysql("PreviousAckNo"))
                txtOrgReceiptNo.Text = IIf(IsDBNull(tdrNewMysql("OriginalReceiptNo")), "", tdrNewMysql("OriginalReceiptNo"))
                txtPreviousReceiptNo.Text = IIf(IsDBNull(tdrNewMysql("PreviousReceiptNo")), "", tdrNewMysql("PreviousReceiptNo"))
                txtConsolidateHash.Text = IIf(IsDBNull(tdrNewMysql("ConsolidateHashCode")), "", tdrNewMysql("ConsolidateHashCode"))
                ' Same switch as on the SQL Server path: a failure reading PRPAN is skipped.
                On Error Resume Next
                txtPRPAN.Text = IIf(IsDBNull(tdrNewMysql("PRPAN")), "", tdrNewMysql("PRPAN"))

            End If
            tdrNewMysql.Close()
        End If

        ' This catches empty strings, both stored ones and those left over when no row was found,
        ' which the IsDBNull checks above do not cover.
        If txtPRCountry.Text = "" Then txtPRCountry.Text = "INDIA"
        If txtBranch.Text = "" Then txtBranch.Text = "INDIA"
' L1 resumes here, so the defaults just above are skipped after an error but the acknowledgement
' lookup still runs.
L0:
        ' Takes the first four characters of the FY label as a number N and builds "(N-1)-N". For
        ' example, a label starting "3001" gives "3000-3001". A label that is not numeric gives
        ' Val 0, so the result begins with "-1-".
        strPreviousFY = CStr(Val(Microsoft.VisualBasic.Left(lblFY.Text, 4)) - 1) & "-" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
        ' Only the four standard quarter codes lead to a lookup. Any other quarter text leaves the
        ' previous acknowledgement number as loaded.
        If cboQuarter.Text = "Q1" Or cboQuarter.Text = "Q2" Or cboQuarter.Text = "Q3" Or cboQuarter.Text = "Q4" Then
            ' A stored acknowledgement number always wins; the lookup only fills a blank box.
            If txtPreviousAckNo.Text = "" Then
                If cboQuarter.Text = "Q1" Then
                    ' For Q1, the preceding quarter is Q4 of the previous FY string built above.
                    txtPreviousAckNo.Text = GetPreviousPRN("143", strPreviousFY, "Q4", False)
                Else
                    ' For Q2 to Q4, the last digit is decreased by one within the same FY. For
                    ' example, Q3 becomes "Q" & (3 - 1) = "Q2".
                    txtPreviousAckNo.Text = GetPreviousPRN("143", lblFY.Text, Microsoft.VisualBasic.Left(cboQuarter.Text, 1) & CStr(Val(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) - 1), False)
                End If
            End If
        End If
        ' This stops normal flow from falling into the error handler.
        Exit Sub
L1:
        MsgBox("Error at frm143_NonSalaryTCS : LoadDeductorInfo " & vbCrLf & Err.Description, vbInformation)
        ' tdrNew is still Nothing if the error happened before GetReader returned, so it is
        ' checked before being closed.
        If tdrNew IsNot Nothing AndAlso Not tdrNew.IsClosed Then tdrNew.Close()
        If tdrNewMysql IsNot Nothing AndAlso Not tdrNewMysql.IsClosed Then tdrNewMysql.Close()
        ' Resume clears the error and continues at L0 rather than leaving the method, so the
        ' previous-acknowledgement fill is still attempted.
        Resume L0
    End Sub
End Class
