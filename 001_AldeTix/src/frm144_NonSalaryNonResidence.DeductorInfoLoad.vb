' Fills the deductor and responsible-person fields of the form 144 screen from the saved row in
' TDSComputationDeductorInfoTY that matches the assessee, financial year, return type and quarter.
' It first makes sure the connection and table exist, then reads through a MySQL reader or the
' other reader depending on blnIsMySql, and both branches map the same columns onto the same
' controls. After loading, a blank country or branch becomes "INDIA". For a regular quarter with
' no previous acknowledgement number, it fetches the number for the preceding quarter through
' GetPreviousPRN.
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Win32
Imports Newtonsoft.Json.Linq

Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads at most one saved row and copies it onto the controls. If no row matches, the controls
    ''' keep whatever they already held, and only the defaulting and previous-quarter steps change
    ''' anything.
    ''' </summary>
    Private Sub LoadDeductorInfo()
        ' Any failure up to the Resume Next below goes to ErrPart, which closes the reader and
        ' resumes at ExitHere, so the previous-quarter lookup still runs after a failed load.
        On Error GoTo ErrPart
        Dim rdrOpen As System.Data.IDataReader = Nothing
        ' The connection check and table check come before the query, so the SELECT never runs
        ' against a missing connection or table.
        DataGateway.CheckDatabaseConnection()
        CheckTDSComputationDeductorInfoTable()
        ' The assessee number goes through Val, so non-numeric label text becomes 0. Single quotes
        ' in the text values are doubled so they cannot end the SQL string literal, and the form
        ' number is fixed at '144'.
        Dim strSQL As String = "Select * From TDSComputationDeductorInfoTY " &
                               " Where AssesseeNo =" & Val(lblAssesseeNo.Text) &
                               " And FY='" & lblFY.Text.Replace("'", "''") & "' And Form ='144'  " &
                               " And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "' And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "'"
        ' The two branches differ only in which Connect reader is opened, so any change to the
        ' column mapping has to be made in both.
        If blnIsMySql = False Then
            rdrOpen = Connect.GetReader(strSQL)
            With rdrOpen
                ' Only the first matching row is used. Any further rows are ignored.
                If .Read Then
                    ' IIf evaluates both arguments, so each column is read twice, and a database
                    ' null becomes an empty string.
                    txtPAN.Text = IIf(IsDBNull(.Item("PAN")), "", .Item("PAN"))
                    txtTANRegNo.Text = IIf(IsDBNull(.Item("TanRegNo")), "", .Item("TanRegNo"))
                    txtDeductorName.Text = IIf(IsDBNull(.Item("DeductorName")), "", .Item("DeductorName"))
                    ' A null branch defaults to "India", while a blank one is set to "INDIA" after
                    ' the load, so the stored case depends on which path set it.
                    txtBranch.Text = IIf(IsDBNull(.Item("Branch")), "India", .Item("Branch"))
                    ' A combo takes the stored value only if that exact text is already in its
                    ' Items. Otherwise it keeps its current selection. ToString is needed because
                    ' IIf returns Object and Contains would otherwise compare an object rather
                    ' than the text.
                    If cboDeductorType.Items.Contains(IIf(IsDBNull(.Item("DeductorType")), "", .Item("DeductorType")).ToString) = True Then
                        cboDeductorType.Text = IIf(IsDBNull(.Item("DeductorType")), "", .Item("DeductorType"))
                    End If
                    If cboLastDeductorType.Items.Contains(IIf(IsDBNull(.Item("LastDeductorType")), "", .Item("LastDeductorType")).ToString) = True Then
                        cboLastDeductorType.Text = IIf(IsDBNull(.Item("LastDeductorType")), "", .Item("LastDeductorType"))
                    End If
                    txtFlatNo.Text = IIf(IsDBNull(.Item("FlatNo")), "", .Item("FlatNo"))
                    txtPremise.Text = IIf(IsDBNull(.Item("Premise")), "", .Item("Premise"))
                    txtRoad.Text = IIf(IsDBNull(.Item("Road")), "", .Item("Road"))
                    txtArea.Text = IIf(IsDBNull(.Item("Area")), "", .Item("Area"))
                    txtCity.Text = IIf(IsDBNull(.Item("City")), "", .Item("City"))
                    ' The same membership check applies to the state, ministry state, ministry and
                    ' responsible-person state combos, so values missing from the lists are
                    ' dropped silently.
                    If cboState.Items.Contains(IIf(IsDBNull(.Item("State")), "", .Item("State")).ToString) = True Then
                        cboState.Text = IIf(IsDBNull(.Item("State")), "", .Item("State"))
                    End If
                    txtPIN.Text = IIf(IsDBNull(.Item("PIN")), "", .Item("PIN"))
                    txtSTD.Text = IIf(IsDBNull(.Item("STD1")), "", .Item("STD1"))
                    txtPhone.Text = IIf(IsDBNull(.Item("Phone1")), "", .Item("Phone1"))
                    txtEmail.Text = IIf(IsDBNull(.Item("Email1")), "", .Item("Email1"))
                    txtAIN.Text = IIf(IsDBNull(.Item("AIN")), "", .Item("AIN"))
                    If cboMinistryState.Items.Contains(IIf(IsDBNull(.Item("MinistryState")), "", .Item("MinistryState")).ToString) = True Then
                        cboMinistryState.Text = IIf(IsDBNull(.Item("MinistryState")), "", .Item("MinistryState"))
                    End If
                    If cboMinistry.Items.Contains(IIf(IsDBNull(.Item("MinistryName")), "", .Item("MinistryName")).ToString) = True Then
                        cboMinistry.Text = IIf(IsDBNull(.Item("MinistryName")), "", .Item("MinistryName"))
                    End If
                    txtMinistryOther.Text = IIf(IsDBNull(.Item("MinistryOtherName")), "", .Item("MinistryOtherName"))
                    txtPRName.Text = IIf(IsDBNull(.Item("PRName")), "", .Item("PRName"))
                    txtPRDesignation.Text = IIf(IsDBNull(.Item("PRDesignation")), "", .Item("PRDesignation"))
                    txtPRFlat.Text = IIf(IsDBNull(.Item("PRFlat")), "", .Item("PRFlat"))
                    txtPRPremise.Text = IIf(IsDBNull(.Item("PRPremises")), "", .Item("PRPremises"))
                    txtPRRoad.Text = IIf(IsDBNull(.Item("PRRoad")), "", .Item("PRRoad"))
                    txtPRArea.Text = IIf(IsDBNull(.Item("PRArea")), "", .Item("PRArea"))
                    txtPRTown.Text = IIf(IsDBNull(.Item("PRCity")), "", .Item("PRCity"))
                    If cboPRState.Items.Contains(IIf(IsDBNull(.Item("PRState")), "", .Item("PRState")).ToString) = True Then
                        cboPRState.Text = IIf(IsDBNull(.Item("PRState")), "", .Item("PRState"))
                    End If
                    txtPRPIN.Text = IIf(IsDBNull(.Item("PRPIN")), "", .Item("PRPIN"))
                    txtPRSTD.Text = IIf(IsDBNull(.Item("PRSTD1")), "", .Item("PRSTD1"))
                    txtPRPhone.Text = IIf(IsDBNull(.Item("PRPhone1")), "", .Item("PRPhone1"))
                    txtPREmail.Text = IIf(IsDBNull(.Item("PREmail1")), "", .Item("PREmail1"))
                    ' A null country defaults to "India" in the same way as the branch.
                    txtPRCountry.Text = IIf(IsDBNull(.Item("PRCountry")), "India", .Item("PRCountry"))
                    txtPreviousAckNo.Text = IIf(IsDBNull(.Item("PreviousAckNo")), "", .Item("PreviousAckNo"))
                    txtOrgReceiptNo.Text = IIf(IsDBNull(.Item("OriginalReceiptNo")), "", .Item("OriginalReceiptNo"))
                    txtPreviousReceiptNo.Text = IIf(IsDBNull(.Item("PreviousReceiptNo")), "", .Item("PreviousReceiptNo"))
                    ' The consolidated hash code is loaded like any other text field and is not
                    ' checked here.
                    txtConsolidateHash.Text = IIf(IsDBNull(.Item("ConsolidateHashCode")), "", .Item("ConsolidateHashCode"))
                    ' From this point on, errors are skipped instead of going to ErrPart. For
                    ' example, a table without a PRPAN column leaves txtPRPAN unchanged and
                    ' execution continues. This handler stays in effect for the rest of the
                    ' procedure once this line has run.
                    On Error Resume Next
                    txtPRPAN.Text = IIf(IsDBNull(.Item("PRPAN")), "", .Item("PRPAN"))
                End If
                ' The reader is closed right after the single read, whether or not a row was
                ' found.
                .Close()
            End With
        Else
            ' This MySQL path mirrors the block above field by field, including the switch to
            ' Resume Next before PRPAN.
            rdrOpen = Connect.GetReaderMysql(strSQL)
            With rdrOpen
                If .Read Then
                    txtPAN.Text = IIf(IsDBNull(.Item("PAN")), "", .Item("PAN"))
                    txtTANRegNo.Text = IIf(IsDBNull(.Item("TanRegNo")), "", .Item("TanRegNo"))
                    txtDeductorName.Text = IIf(IsDBNull(.Item("DeductorName")), "", .Item("DeductorName"))
                    txtBranch.Text = IIf(IsDBNull(.Item("Branch")), "India", .Item("Branch"))
                    If cboDeductorType.Items.Contains(IIf(IsDBNull(.Item("DeductorType")), "", .Item("DeductorType")).ToString) = True Then
                        cboDeductorType.Text = IIf(IsDBNull(.Item("DeductorType")), "", .Item("DeductorType"))
                    End If
                    If cboLastDeductorType.Items.Contains(IIf(IsDBNull(.Item("LastDeductorType")), "", .Item("LastDeductorType")).ToString) = True Then
                        cboLastDeductorType.Text = IIf(IsDBNull(.Item("LastDeductorType")), "", .Item("LastDeductorType"))
                    End If
                    txtFlatNo.Text = IIf(IsDBNull(.Item("FlatNo")), "", .Item("FlatNo"))
                    txtPremise.Text = IIf(IsDBNull(.Item("Premise")), "", .Item("Premise"))
                    txtRoad.Text = IIf(IsDBNull(.Item("Road")), "", .Item("Road"))
                    txtArea.Text = IIf(IsDBNull(.Item("Area")), "", .Item("Area"))
                    txtCity.Text = IIf(IsDBNull(.Item("City")), "", .Item("City"))
                    If cboState.Items.Contains(IIf(IsDBNull(.Item("State")), "", .Item("State")).ToString) = True Then
                        cboState.Text = IIf(IsDBNull(.Item("State")), "", .Item("State"))
                    End If
                    txtPIN.Text = IIf(IsDBNull(.Item("PIN")), "", .Item("PIN"))
                    txtSTD.Text = IIf(IsDBNull(.Item("STD1")), "", .Item("STD1"))
                    txtPhone.Text = IIf(IsDBNull(.Item("Phone1")), "", .Item("Phone1"))
                    txtEmail.Text = IIf(IsDBNull(.Item("Email1")), "", .Item("Email1"))
                    txtAIN.Text = IIf(IsDBNull(.Item("AIN")), "", .Item("AIN"))
                    If cboMinistryState.Items.Contains(IIf(IsDBNull(.Item("MinistryState")), "", .Item("MinistryState")).ToString) = True Then
                        cboMinistryState.Text = IIf(IsDBNull(.Item("MinistryState")), "", .Item("MinistryState"))
                    End If
                    If cboMinistry.Items.Contains(IIf(IsDBNull(.Item("MinistryName")), "", .Item("MinistryName")).ToString) = True Then
                        cboMinistry.Text = IIf(IsDBNull(.Item("MinistryName")), "", .Item("MinistryName"))
                    End If
                    txtMinistryOther.Text = IIf(IsDBNull(.Item("MinistryOtherName")), "", .Item("MinistryOtherName"))
                    txtPRName.Text = IIf(IsDBNull(.Item("PRName")), "", .Item("PRName"))
                    txtPRDesignation.Text = IIf(IsDBNull(.Item("PRDesignation")), "", .Item("PRDesignation"))
                    txtPRFlat.Text = IIf(IsDBNull(.Item("PRFlat")), "", .Item("PRFlat"))
                    txtPRPremise.Text = IIf(IsDBNull(.Item("PRPremises")), "", .Item("PRPremises"))
                    txtPRRoad.Text = IIf(IsDBNull(.Item("PRRoad")), "", .Item("PRRoad"))
                    txtPRArea.Text = IIf(IsDBNull(.Item("PRArea")), "", .Item("PRArea"))
                    txtPRTown.Text = IIf(IsDBNull(.Item("PRCity")), "", .Item("PRCity"))
                    If cboPRState.Items.Contains(IIf(IsDBNull(.Item("PRState")), "", .Item("PRState")).ToString) = True Then
                        cboPRState.Text = IIf(IsDBNull(.Item("PRState")), "", .Item("PRState"))
                    End If
                    txtPRPIN.Text = IIf(IsDBNull(.Item("PRPIN")), "", .Item("PRPIN"))
                    txtPRSTD.Text = IIf(IsDBNull(.Item("PRSTD1")), "", .Item("PRSTD1"))
                    txtPRPhone.Text = IIf(IsDBNull(.Item("PRPhone1")), "", .Item("PRPhone1"))
                    txtPREmail.Text = IIf(IsDBNull(.Item("PREmail1")), "", .Item("PREmail1"))
                    txtPRCountry.Text = IIf(IsDBNull(.Item("PRCountry")), "India", .Item("PRCountry"))
                    txtPreviousAckNo.Text = IIf(IsDBNull(.Item("PreviousAckNo")), "", .Item("PreviousAckNo"))
                    txtOrgReceiptNo.Text = IIf(IsDBNull(.Item("OriginalReceiptNo")), "", .Item("OriginalReceiptNo"))
                    txtPreviousReceiptNo.Text = IIf(IsDBNull(.Item("PreviousReceiptNo")), "", .Item("PreviousReceiptNo"))
                    txtConsolidateHash.Text = IIf(IsDBNull(.Item("ConsolidateHashCode")), "", .Item("ConsolidateHashCode"))
                    On Error Resume Next
                    txtPRPAN.Text = IIf(IsDBNull(.Item("PRPAN")), "", .Item("PRPAN"))
                End If
                .Close()
            End With
        End If

        ' This catches empty strings stored in the table, as well as a country that was never
        ' loaded because no row matched.
        If (txtPRCountry.Text = "") Then
            txtPRCountry.Text = "INDIA"
        End If
        If (txtBranch.Text = "") Then
            txtBranch.Text = "INDIA"
        End If

' Both the normal path and the error handler continue from here, so the previous-acknowledgement
' defaulting always runs.
ExitHere:
        ' Takes the first four characters of the financial year as a number N and builds "N-1" &
        ' "-" & N, the year used to look up the Q4 return of the previous year.
        Dim m_PreviousFY = Val(Microsoft.VisualBasic.Strings.Left(lblFY.Text, 4)) - 1 & "-" & Microsoft.VisualBasic.Strings.Left(lblFY.Text, 4)

        ' Any quarter text other than Q1 to Q4 skips the lookup completely.
        If cboQuarter.Text = "Q1" Or cboQuarter.Text = "Q2" Or cboQuarter.Text = "Q3" Or cboQuarter.Text = "Q4" Then
            ' A previous acknowledgement number that was saved or typed takes priority. The lookup
            ' only fills an empty box.
            If (txtPreviousAckNo.Text = "") Then
                If (cboQuarter.Text = "Q1") Then
                    ' Q1 has no earlier quarter in the same year, so it uses Q4 of the previous
                    ' financial year built above.
                    txtPreviousAckNo.Text = GetPreviousPRN("144", m_PreviousFY, "Q4", False)
                Else
                    ' For Q2 to Q4, the letter "Q" is joined to the quarter digit minus one within
                    ' the same financial year. For example, "Q3" gives "Q" & (3 - 1), which is
                    ' "Q2".
                    txtPreviousAckNo.Text = GetPreviousPRN("144", lblFY.Text, Microsoft.VisualBasic.Left(cboQuarter.Text, 1) & Val(microsoft.visualbasic.right(cboQuarter.Text, 1)) - 1, False)
                End If
            End If
        End If

        ' Stops the successful path here so it does not fall into the error handler below.
        Exit Sub
ErrPart:
        ' The reader may already be closed if the failure happened after Close, so it is only
        ' closed when it is still open.
        If rdrOpen IsNot Nothing AndAlso Not rdrOpen.IsClosed Then rdrOpen.Close()
        ' Shows the error text without stopping the form, which stays usable with whatever fields
        ' were filled before the failure.
        MsgBox("Error at frm144_NonSalaryNonResidence : LoadDeductorInfo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resuming at ExitHere clears the error state and still runs the previous-quarter lookup.
        Resume ExitHere
    End Sub

End Class
