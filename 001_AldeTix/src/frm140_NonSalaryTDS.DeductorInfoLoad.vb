' Fills the deductor and responsible-person fields of the form-140 non-salary TDS screen from the
' TDSComputationDeductorInfoTY row that matches the current assessee, financial year, return type
' and quarter. The blnIsMySql flag picks an OLE DB or a MySQL reader. Each column is copied into
' its textbox or combobox, with nulls replaced by defaults, and empty country and branch fields
' are then filled in. After that, on the normal path and after an error alike, the previous
' quarter is worked out and an empty previous acknowledgement number is looked up through
' GetPreviousPRN.
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports RestSharp
Imports System.Security

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Only the first matching row is read. When no row matches, the controls keep whatever they
    ''' held before, apart from the country, branch and acknowledgement defaults applied further
    ''' down.
    ''' </summary>
    Private Sub LoadDeductorInfo()
        ' Any runtime error goes to ErrHandler, including one from reading a column the table
        ' lacks. The handler shows the message and then carries on with the
        ' previous-acknowledgement step.
        On Error GoTo ErrHandler

        ' Both checks run before any reader is opened. If one of them fails, the handler sees
        ' OpenReader as Nothing and has no reader to close.
        CheckDatabaseConnection()
        CheckTDSComputationDeductorInfoTable()

        ' Single quotes in the text values are doubled so that a value containing an apostrophe
        ' stays inside its SQL literal. AssesseeNo goes through Val, so a label of "12A" becomes
        ' 12 and a non-numeric label becomes 0. The Form value is fixed to '140'.
        Dim SqlStr As String = "Select * From TDSComputationDeductorInfoTY  Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY='" & Replace(lblFY.Text, "'", "''") & "' And Form ='140'   And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "'"

        ' PQ is filled at ExitHandler with the year range of the prior financial year, which a Q1
        ' lookup needs.
        Dim PQ As String
        ' Holds whichever reader is open, from either branch, so that the shared handler can close
        ' it.
        Dim OpenReader As System.Data.IDataReader = Nothing

        If blnIsMySql = False Then
            Dim RdrPayment = GetReader(SqlStr)
            OpenReader = RdrPayment
            ' Read is called once, so when several rows match, only the first one fills the form.
            If RdrPayment.Read() Then
                ' .......................Deductor Info
                txtPAN.Text = IIf(IsDBNull(RdrPayment("PAN")) = True, "", RdrPayment("PAN"))
                txtDeductorName.Text = IIf(IsDBNull(RdrPayment("DeductorName")) = True, "", RdrPayment("DeductorName"))
                ' A null Branch becomes "India" here. A stored empty string stays empty and is
                ' turned into "INDIA" further down, so the two cases end up in different letter
                ' case.
                txtBranch.Text = IIf(IsDBNull(RdrPayment("Branch")) = True, "India", RdrPayment("Branch"))
                ' A combobox is set only when the stored text equals one of its items. An unknown
                ' or null value leaves the current selection as it is, instead of putting free
                ' text into the combobox.
                If cboDeductorType.Items.Contains(IIf(IsDBNull(RdrPayment("DeductorType")) = True, "", RdrPayment("DeductorType")).ToString) Then
                    cboDeductorType.Text = IIf(IsDBNull(RdrPayment("DeductorType")) = True, "", RdrPayment("DeductorType"))
                End If
                If cboLastDeductorType.Items.Contains(IIf(IsDBNull(RdrPayment("LastDeductorType")) = True, "", RdrPayment("LastDeductorType")).ToString) Then
                    cboLastDeductorType.Text = IIf(IsDBNull(RdrPayment("LastDeductorType")) = True, "", RdrPayment("LastDeductorType"))
                End If
                txtFlatNo.Text = IIf(IsDBNull(RdrPayment("FlatNo")) = True, "", RdrPayment("FlatNo"))
                txtPremise.Text = IIf(IsDBNull(RdrPayment("Premise")) = True, "", RdrPayment("Premise"))
                txtRoad.Text = IIf(IsDBNull(RdrPayment("Road")) = True, "", RdrPayment("Road"))
                txtArea.Text = IIf(IsDBNull(RdrPayment("Area")) = True, "", RdrPayment("Area"))
                txtCity.Text = IIf(IsDBNull(RdrPayment("City")) = True, "", RdrPayment("City"))
                If cboState.Items.Contains(IIf(IsDBNull(RdrPayment("State")) = True, "", RdrPayment("State")).ToString) Then
                    cboState.Text = IIf(IsDBNull(RdrPayment("State")) = True, "", RdrPayment("State"))
                End If
                txtPIN.Text = IIf(IsDBNull(RdrPayment("PIN")) = True, "", RdrPayment("PIN"))
                txtSTD.Text = IIf(IsDBNull(RdrPayment("STD1")) = True, "", RdrPayment("STD1"))
                txtPhone.Text = IIf(IsDBNull(RdrPayment("Phone1")) = True, "", RdrPayment("Phone1"))
                txtEmail.Text = IIf(IsDBNull(RdrPayment("Email1")) = True, "", RdrPayment("Email1"))
                txtAIN.Text = IIf(IsDBNull(RdrPayment("AIN")) = True, "", RdrPayment("AIN"))
                If cboMinistryState.Items.Contains(IIf(IsDBNull(RdrPayment("MinistryState")) = True, "", RdrPayment("MinistryState")).ToString) Then
                    cboMinistryState.Text = IIf(IsDBNull(RdrPayment("MinistryState")) = True, "", RdrPayment("MinistryState"))
                End If
                If cboMinistry.Items.Contains(IIf(IsDBNull(RdrPayment("MinistryName")) = True, "", RdrPayment("MinistryName")).ToString) Then
                    cboMinistry.Text = IIf(IsDBNull(RdrPayment("MinistryName")) = True, "", RdrPayment("MinistryName"))
                End If
                txtMinistryOther.Text = IIf(IsDBNull(RdrPayment("MinistryOtherName")) = True, "", RdrPayment("MinistryOtherName"))

                txtPRName.Text = IIf(IsDBNull(RdrPayment("PRName")) = True, "", RdrPayment("PRName"))
                txtPRDesignation.Text = IIf(IsDBNull(RdrPayment("PRDesignation")) = True, "", RdrPayment("PRDesignation"))
                txtPRFlat.Text = IIf(IsDBNull(RdrPayment("PRFlat")) = True, "", RdrPayment("PRFlat"))
                txtPRPremise.Text = IIf(IsDBNull(RdrPayment("PRPremises")) = True, "", RdrPayment("PRPremises"))
                txtPRRoad.Text = IIf(IsDBNull(RdrPayment("PRRoad")) = True, "", RdrPayment("PRRoad"))
                txtPRArea.Text = IIf(IsDBNull(RdrPayment("PRArea")) = True, "", RdrPayment("PRArea"))
                txtPRTown.Text = IIf(IsDBNull(RdrPayment("PRCity")) = True, "", RdrPayment("PRCity"))
                If cboPRState.Items.Contains(IIf(IsDBNull(RdrPayment("PRState")) = True, "", RdrPayment("PRState")).ToString) Then
                    cboPRState.Text = IIf(IsDBNull(RdrPayment("PRState")) = True, "", RdrPayment("PRState"))
                End If
                txtPRPIN.Text = IIf(IsDBNull(RdrPayment("PRPIN")) = True, "", RdrPayment("PRPIN"))
                txtPRSTD.Text = IIf(IsDBNull(RdrPayment("PRSTD1")) = True, "", RdrPayment("PRSTD1"))
                txtPRPhone.Text = IIf(IsDBNull(RdrPayment("PRPhone1")) = True, "", RdrPayment("PRPhone1"))
                txtPREmail.Text = IIf(IsDBNull(RdrPayment("PREmail1")) = True, "", RdrPayment("PREmail1"))
                ' As with Branch, a null country becomes "India" here, while an empty one is set
                ' to "INDIA" after the reader is closed.
                txtPRCountry.Text = IIf(IsDBNull(RdrPayment("PRCountry")) = True, "India", RdrPayment("PRCountry"))
                txtPreviousAckNo.Text = IIf(IsDBNull(RdrPayment("PreviousAckNo")) = True, "", RdrPayment("PreviousAckNo"))
                txtOrgReceiptNo.Text = IIf(IsDBNull(RdrPayment("OriginalReceiptNo")) = True, "", RdrPayment("OriginalReceiptNo"))
                txtPreviousReceiptNo.Text = IIf(IsDBNull(RdrPayment("PreviousReceiptNo")) = True, "", RdrPayment("PreviousReceiptNo"))

                ' The hash is shown exactly as stored. This method does not check or recompute it.
                txtConsolidateHash.Text = IIf(IsDBNull(RdrPayment("ConsolidateHashCode")) = True, "", RdrPayment("ConsolidateHashCode"))

                ' .......................Deductor Info
                On Error Resume Next
                ' The PRPAN read runs under Resume Next, so if this column is missing or fails to
                ' read, the error does not reach the handler and txtPRPAN keeps its earlier text.
                ' The next line restores the handler for the rest of the method.
                txtPRPAN.Text = IIf(IsDBNull(RdrPayment("PRPAN")) = True, "", RdrPayment("PRPAN"))
                On Error GoTo ErrHandler
            End If
            ' An error before this point jumps to the handler, which closes the reader there.
            RdrPayment.Close()
        Else

            ' The MySQL branch uses the same column-to-control mapping and the same null defaults
            ' as the OLE DB branch. A change to one list has to be made in the other as well, or
            ' the two back ends will fill the form differently.
            Dim RdrPayment = GetReaderMysql(SqlStr)
            OpenReader = RdrPayment
            ' Here too only the first row is used, and a missing row leaves the controls
            ' untouched.
            If RdrPayment.Read() Then
                ' .......................Deductor Info
                txtPAN.Text = IIf(IsDBNull(RdrPayment("PAN")) = True, "", RdrPayment("PAN"))
                txtDeductorName.Text = IIf(IsDBNull(RdrPayment("DeductorName")) = True, "", RdrPayment("DeductorName"))
                txtBranch.Text = IIf(IsDBNull(RdrPayment("Branch")) = True, "India", RdrPayment("Branch"))
                If cboDeductorType.Items.Contains(IIf(IsDBNull(RdrPayment("DeductorType")) = True, "", RdrPayment("DeductorType")).ToString) Then
                    cboDeductorType.Text = IIf(IsDBNull(RdrPayment("DeductorType")) = True, "", RdrPayment("DeductorType"))
                End If
                If cboLastDeductorType.Items.Contains(IIf(IsDBNull(RdrPayment("LastDeductorType")) = True, "", RdrPayment("LastDeductorType")).ToString) Then
                    cboLastDeductorType.Text = IIf(IsDBNull(RdrPayment("LastDeductorType")) = True, "", RdrPayment("LastDeductorType"))
                End If
                txtFlatNo.Text = IIf(IsDBNull(RdrPayment("FlatNo")) = True, "", RdrPayment("FlatNo"))
                txtPremise.Text = IIf(IsDBNull(RdrPayment("Premise")) = True, "", RdrPayment("Premise"))
                txtRoad.Text = IIf(IsDBNull(RdrPayment("Road")) = True, "", RdrPayment("Road"))
                txtArea.Text = IIf(IsDBNull(RdrPayment("Area")) = True, "", RdrPayment("Area"))
                txtCity.Text = IIf(IsDBNull(RdrPayment("City")) = True, "", RdrPayment("City"))
                If cboState.Items.Contains(IIf(IsDBNull(RdrPayment("State")) = True, "", RdrPayment("State")).ToString) Then
                    cboState.Text = IIf(IsDBNull(RdrPayment("State")) = True, "", RdrPayment("State"))
                End If
                txtPIN.Text = IIf(IsDBNull(RdrPayment("PIN")) = True, "", RdrPayment("PIN"))
                txtSTD.Text = IIf(IsDBNull(RdrPayment("STD1")) = True, "", RdrPayment("STD1"))
                txtPhone.Text = IIf(IsDBNull(RdrPayment("Phone1")) = True, "", RdrPayment("Phone1"))
                txtEmail.Text = IIf(IsDBNull(RdrPayment("Email1")) = True, "", RdrPayment("Email1"))
                txtAIN.Text = IIf(IsDBNull(RdrPayment("AIN")) = True, "", RdrPayment("AIN"))
                If cboMinistryState.Items.Contains(IIf(IsDBNull(RdrPayment("MinistryState")) = True, "", RdrPayment("MinistryState")).ToString) Then
                    cboMinistryState.Text = IIf(IsDBNull(RdrPayment("MinistryState")) = True, "", RdrPayment("MinistryState"))
                End If
                If cboMinistry.Items.Contains(IIf(IsDBNull(RdrPayment("MinistryName")) = True, "", RdrPayment("MinistryName")).ToString) Then
                    cboMinistry.Text = IIf(IsDBNull(RdrPayment("MinistryName")) = True, "", RdrPayment("MinistryName"))
                End If
                txtMinistryOther.Text = IIf(IsDBNull(RdrPayment("MinistryOtherName")) = True, "", RdrPayment("MinistryOtherName"))

                txtPRName.Text = IIf(IsDBNull(RdrPayment("PRName")) = True, "", RdrPayment("PRName"))
                txtPRDesignation.Text = IIf(IsDBNull(RdrPayment("PRDesignation")) = True, "", RdrPayment("PRDesignation"))
                txtPRFlat.Text = IIf(IsDBNull(RdrPayment("PRFlat")) = True, "", RdrPayment("PRFlat"))
                txtPRPremise.Text = IIf(IsDBNull(RdrPayment("PRPremises")) = True, "", RdrPayment("PRPremises"))
                txtPRRoad.Text = IIf(IsDBNull(RdrPayment("PRRoad")) = True, "", RdrPayment("PRRoad"))
                txtPRArea.Text = IIf(IsDBNull(RdrPayment("PRArea")) = True, "", RdrPayment("PRArea"))
                txtPRTown.Text = IIf(IsDBNull(RdrPayment("PRCity")) = True, "", RdrPayment("PRCity"))
                If cboPRState.Items.Contains(IIf(IsDBNull(RdrPayment("PRState")) = True, "", RdrPayment("PRState")).ToString) Then
                    cboPRState.Text = IIf(IsDBNull(RdrPayment("PRState")) = True, "", RdrPayment("PRState"))
                End If
                txtPRPIN.Text = IIf(IsDBNull(RdrPayment("PRPIN")) = True, "", RdrPayment("PRPIN"))
                txtPRSTD.Text = IIf(IsDBNull(RdrPayment("PRSTD1")) = True, "", RdrPayment("PRSTD1"))
                txtPRPhone.Text = IIf(IsDBNull(RdrPayment("PRPhone1")) = True, "", RdrPayment("PRPhone1"))
                txtPREmail.Text = IIf(IsDBNull(RdrPayment("PREmail1")) = True, "", RdrPayment("PREmail1"))
                txtPRCountry.Text = IIf(IsDBNull(RdrPayment("PRCountry")) = True, "India", RdrPayment("PRCountry"))
                txtPreviousAckNo.Text = IIf(IsDBNull(RdrPayment("PreviousAckNo")) = True, "", RdrPayment("PreviousAckNo"))
                txtOrgReceiptNo.Text = IIf(IsDBNull(RdrPayment("OriginalReceiptNo")) = True, "", RdrPayment("OriginalReceiptNo"))
                txtPreviousReceiptNo.Text = IIf(IsDBNull(RdrPayment("PreviousReceiptNo")) = True, "", RdrPayment("PreviousReceiptNo"))
                txtConsolidateHash.Text = IIf(IsDBNull(RdrPayment("ConsolidateHashCode")) = True, "", RdrPayment("ConsolidateHashCode"))

                ' .......................Deductor Info
                On Error Resume Next
                ' The same Resume Next guard as in the OLE DB branch covers PRPAN, so a missing
                ' column on this back end is skipped silently.
                txtPRPAN.Text = IIf(IsDBNull(RdrPayment("PRPAN")) = True, "", RdrPayment("PRPAN"))
                On Error GoTo ErrHandler

            End If
            ' The reader is closed here on the normal path. OpenReader still refers to it, which
            ' is why the handler checks IsClosed before closing.
            RdrPayment.Close()
        End If
        ' These defaults run only on the normal path. An error resumes at ExitHandler, which comes
        ' after them, so an empty country or branch can remain after a failure.
        If txtPRCountry.Text = "" Then
            txtPRCountry.Text = "INDIA"
        End If
        If txtBranch.Text = "" Then
            txtBranch.Text = "INDIA"
        End If
ExitHandler:
        ' PQ is built from the first four characters of lblFY: if they read as a year Y, PQ
        ' becomes "(Y-1)-Y". If the label does not start with digits, Val gives 0 and PQ becomes
        ' "-1-" followed by those four characters.
        PQ = CStr(Val(Strings.Left(lblFY.Text, 4)) - 1) & "-" & Strings.Left(lblFY.Text, 4)
        ' Only the exact quarter texts Q1 to Q4 trigger the lookup. Any other quarter text leaves
        ' the acknowledgement field alone.
        If cboQuarter.Text = "Q1" Or cboQuarter.Text = "Q2" Or cboQuarter.Text = "Q3" Or cboQuarter.Text = "Q4" Then
            ' An acknowledgement number loaded from the table is kept. A lookup happens only when
            ' the field is still empty.
            If txtPreviousAckNo.Text = "" Then
                If cboQuarter.Text = "Q1" Then
                    ' For Q1, the previous quarter is Q4 of the prior year, so the lookup uses PQ
                    ' instead of lblFY.
                    txtPreviousAckNo.Text = GetPreviousPRN("140", PQ, "Q4", False)
                Else
                    ' For the other quarters, the previous quarter is in the same year. The digit
                    ' is decreased by one, so "Q3" gives "Q" & "2" = "Q2".
                    txtPreviousAckNo.Text = GetPreviousPRN("140", lblFY.Text, Strings.Left(cboQuarter.Text, 1) & CStr(Val(Strings.Right(cboQuarter.Text, 1)) - 1), False)
                End If
            End If
        End If
        ' Without this exit, the normal path would fall through into ErrHandler, show an empty
        ' error message and resume again.
        Exit Sub
ErrHandler:
        ' The message includes the routine name and Err.Description, so the failing step can be
        ' told apart from other loaders.
        MsgBox("Error at frm140_NonSalaryTDS : LoadDeductorInfo " & vbCrLf & Err.Description, vbInformation)
        ' The reader is closed only if it is still open. On the normal path it has already been
        ' closed, and a reader that failed before it was assigned leaves OpenReader as Nothing.
        If OpenReader IsNot Nothing AndAlso Not OpenReader.IsClosed Then OpenReader.Close()
        ' Resume clears the error and continues at ExitHandler. This means a failed load still
        ' looks up the previous acknowledgement number, but skips the country and branch defaults.
        Resume ExitHandler

    End Sub

End Class
