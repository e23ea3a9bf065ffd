' Loads the saved 27EQ deductor and responsible-person details for the current assessee, financial
' year, return type and quarter into the form, then fills in a previous acknowledgement number
' when none was stored. The SQL Server and MySQL branches run the same query and apply the same
' column-to-control mapping, and blnIsMySql chooses between them. Only the first matching row is
' used. Errors jump to L1, which closes any open reader through OpenReader and resumes at L0, so
' the acknowledgement lookup still runs after a failed load.
Imports WebDriver
Imports Newtonsoft.Json
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports System.Security.Cryptography
Imports RestSharp
Imports HtmlAgilityPack


Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32


Imports MySql.Data.MySqlClient
Imports System.IO.File
Imports System.Threading.Thread
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form
#Region " Grid Events "

#End Region

#Region " Form Events"

#End Region

#Region " Control Events"


    ''' <summary>
    ''' Text boxes take each column's value directly, with null becoming "". Combo boxes change only
    ''' when the stored value matches one of their items, and the two address-change combos change
    ''' only when the value is non-empty.
    ''' </summary>
    Private Sub LoadDeductorInfo()
        On Error GoTo L1

        Dim strSelect As String
        ' Typed as IDataReader so that one variable can hold either the SqlDataReader or the
        ' MySqlDataReader, letting L1 close whichever one is open.
        Dim OpenReader As System.Data.IDataReader = Nothing

        ' An error in either check jumps to L1 before any reader exists, so OpenReader is still
        ' Nothing there and only the L0 lookup runs.
        CheckDatabaseConnection()

        CheckTDSComputationDeductorInfoTable()

        ' Values are spliced in as text. AssesseeNo is unquoted, so lblAssesseeNo must hold a
        ' number for valid SQL. Form is fixed to 27EQ. For FY "2024-2025", return type "Original"
        ' and quarter "Q2", only that one combination is matched.
        strSelect = _
                    "Select * From TDS_Computation_DeductorInfo  Where AssesseeNo =" _
                    & lblAssesseeNo.Text _
                    & " And FY='" _
                    & lblFY.Text _
                    & "' And Form ='27EQ'   And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"

        If blnIsMySql = False Then


            Dim Reader As SqlClient.SqlDataReader

            Reader = GetReader(strSelect)
            ' Recorded so that L1 can close the reader if an error happens partway through the
            ' field mapping.
            OpenReader = Reader


            ' With no matching row, every control keeps its current value, and the L0 block can
            ' still fill txtPreviousAckNo.
            If Reader.Read Then
                On Error GoTo L1
                ' A null column becomes "", which clears the text box instead of leaving its old
                ' value.
                txtPAN.Text = IIf(IsDBNull(Reader("PAN")), "", Reader("PAN"))
                txtTANRegNo.Text = IIf(IsDBNull(Reader("TanRegNo")), "", Reader("TanRegNo"))
                txtDeductorName.Text = IIf(IsDBNull(Reader("DeductorName")), "", Reader("DeductorName"))
                txtBranch.Text = IIf(IsDBNull(Reader("Branch")), "", Reader("Branch"))

                ' A stored value that is not one of the items leaves the selection as it was. An
                ' empty or null value does the same, unless the list contains an empty item.
                If cboDeductorType.Items.Contains(IIf(IsDBNull(Reader("DeductorType")), "", Reader("DeductorType")).ToString) = True Then
                    cboDeductorType.Text = IIf(IsDBNull(Reader("DeductorType")), "", Reader("DeductorType"))
                End If
                If cboLastDeductorType.Items.Contains(IIf(IsDBNull(Reader("LastDeductorType")), "", Reader("LastDeductorType")).ToString) = True Then
                    cboLastDeductorType.Text = IIf(IsDBNull(Reader("LastDeductorType")), "", Reader("LastDeductorType"))
                End If
                txtFlatNo.Text = IIf(IsDBNull(Reader("FlatNo")), "", Reader("FlatNo"))
                txtPremise.Text = IIf(IsDBNull(Reader("Premise")), "", Reader("Premise"))
                txtRoad.Text = IIf(IsDBNull(Reader("Road")), "", Reader("Road"))
                txtArea.Text = IIf(IsDBNull(Reader("Area")), "", Reader("Area"))
                txtCity.Text = IIf(IsDBNull(Reader("City")), "", Reader("City"))
                If cboState.Items.Contains(IIf(IsDBNull(Reader("State")), "", Reader("State")).ToString) = True Then
                    cboState.Text = IIf(IsDBNull(Reader("State")), "", Reader("State"))
                End If
                txtPIN.Text = IIf(IsDBNull(Reader("PIN")), "", Reader("PIN"))
                ' Checking for non-empty text first means a blank or null ChangeInAddress keeps
                ' the combo's existing choice.
                If IIf(IsDBNull(Reader("ChangeInAddress")), "", Reader("ChangeInAddress")) <> "" Then
                    cboAddressChange.Text = IIf(IsDBNull(Reader("ChangeInAddress")), "", Reader("ChangeInAddress"))
                End If
                txtSTD.Text = IIf(IsDBNull(Reader("STD1")), "", Reader("STD1"))
                txtPhone.Text = IIf(IsDBNull(Reader("Phone1")), "", Reader("Phone1"))
                txtAltSTD.Text = IIf(IsDBNull(Reader("STD2")), "", Reader("STD2"))
                txtAltPhone.Text = IIf(IsDBNull(Reader("Phone2")), "", Reader("Phone2"))
                txtEmail.Text = IIf(IsDBNull(Reader("Email1")), "", Reader("Email1"))
                txtAltEmail.Text = IIf(IsDBNull(Reader("Email2")), "", Reader("Email2"))
                txtPAOCode.Text = IIf(IsDBNull(Reader("PAOCode")), "", Reader("PAOCode"))
                txtPAORegNo.Text = IIf(IsDBNull(Reader("PAORegNo")), "", Reader("PAORegNo"))
                txtDDOCode.Text = IIf(IsDBNull(Reader("DDOCode")), "", Reader("DDOCode"))
                txtDDORegNo.Text = IIf(IsDBNull(Reader("DDORegNo")), "", Reader("DDORegNo"))
                txtAIN.Text = IIf(IsDBNull(Reader("AIN")), "", Reader("AIN"))
                If cboMinistryState.Items.Contains(IIf(IsDBNull(Reader("MinistryState")), "", Reader("MinistryState")).ToString) = True Then
                    cboMinistryState.Text = IIf(IsDBNull(Reader("MinistryState")), "", Reader("MinistryState"))
                End If
                If cboMinistry.Items.Contains(IIf(IsDBNull(Reader("MinistryName")), "", Reader("MinistryName")).ToString) = True Then
                    cboMinistry.Text = IIf(IsDBNull(Reader("MinistryName")), "", Reader("MinistryName"))
                End If
                txtMinistryOther.Text = IIf(IsDBNull(Reader("MinistryOtherName")), "", Reader("MinistryOtherName"))
                txtPRName.Text = IIf(IsDBNull(Reader("PRName")), "", Reader("PRName"))
                txtPRDesignation.Text = IIf(IsDBNull(Reader("PRDesignation")), "", Reader("PRDesignation"))
                txtPRFlat.Text = IIf(IsDBNull(Reader("PRFlat")), "", Reader("PRFlat"))
                txtPRPremise.Text = IIf(IsDBNull(Reader("PRPremises")), "", Reader("PRPremises"))
                txtPRRoad.Text = IIf(IsDBNull(Reader("PRRoad")), "", Reader("PRRoad"))
                txtPRArea.Text = IIf(IsDBNull(Reader("PRArea")), "", Reader("PRArea"))
                txtPRTown.Text = IIf(IsDBNull(Reader("PRCity")), "", Reader("PRCity"))
                If cboPRState.Items.Contains(IIf(IsDBNull(Reader("PRState")), "", Reader("PRState")).ToString) = True Then
                    cboPRState.Text = IIf(IsDBNull(Reader("PRState")), "", Reader("PRState"))
                End If
                txtPRPIN.Text = IIf(IsDBNull(Reader("PRPIN")), "", Reader("PRPIN"))
                If IIf(IsDBNull(Reader("PRChangeINAddress")), "", Reader("PRChangeINAddress")).ToString <> "" Then
                    cboPRChangeINAddress.Text = IIf(IsDBNull(Reader("PRChangeINAddress")), "", Reader("PRChangeINAddress"))
                End If
                txtPRSTD.Text = IIf(IsDBNull(Reader("PRSTD1")), "", Reader("PRSTD1"))
                txtPRPhone.Text = IIf(IsDBNull(Reader("PRPhone1")), "", Reader("PRPhone1"))
                txtPRAltSTD.Text = IIf(IsDBNull(Reader("PRSTD2")), "", Reader("PRSTD2"))
                txtPRAltPhone.Text = IIf(IsDBNull(Reader("PRPhone2")), "", Reader("PRPhone2"))
                txtPREmail.Text = IIf(IsDBNull(Reader("PREmail1")), "", Reader("PREmail1"))
                txtPRAltEmail.Text = IIf(IsDBNull(Reader("PREmail2")), "", Reader("PREmail2"))
                txtPRMobileNo.Text = IIf(IsDBNull(Reader("PRMobile")), "", Reader("PRMobile"))

                ' A value loaded here takes precedence at L0, because the previous-acknowledgement
                ' lookup runs only when this box is still empty.
                txtPreviousAckNo.Text = IIf(IsDBNull(Reader("PreviousAckNo")), "", Reader("PreviousAckNo"))
                txtOrgReceiptNo.Text = IIf(IsDBNull(Reader("OriginalReceiptNo")), "", Reader("OriginalReceiptNo"))
                txtPreviousReceiptNo.Text = IIf(IsDBNull(Reader("PreviousReceiptNo")), "", Reader("PreviousReceiptNo"))
                txtConsolidateHash.Text = IIf(IsDBNull(Reader("ConsolidateHashCode")), "", Reader("ConsolidateHashCode"))

                ' This handler stays in force for the rest of the procedure. If the PRPAN column
                ' is missing, txtPRPAN is left unchanged, and errors in Reader.Close and in the L0
                ' lookup are then skipped instead of going to L1.
                On Error Resume Next
                txtPRPAN.Text = IIf(IsDBNull(Reader("PRPAN")), "", Reader("PRPAN"))

            End If

            ' When no row was read, On Error GoTo L1 from the top is still active here, so a
            ' failure on close goes to L1.
            Reader.Close()
        Else
            ' This branch repeats the SQL Server mapping line for line. A column added to or
            ' removed from one branch must be changed in the other as well.
            Dim rsMySQLReader As MySqlDataReader


            rsMySQLReader = GetReaderMysql(strSelect)
            OpenReader = rsMySQLReader

            If rsMySQLReader.Read Then
                On Error GoTo L1
                txtPAN.Text = IIf(IsDBNull(rsMySQLReader("PAN")), "", rsMySQLReader("PAN"))
                txtTANRegNo.Text = IIf(IsDBNull(rsMySQLReader("TanRegNo")), "", rsMySQLReader("TanRegNo"))
                txtDeductorName.Text = IIf(IsDBNull(rsMySQLReader("DeductorName")), "", rsMySQLReader("DeductorName"))
                txtBranch.Text = IIf(IsDBNull(rsMySQLReader("Branch")), "", rsMySQLReader("Branch"))

                If cboDeductorType.Items.Contains(IIf(IsDBNull(rsMySQLReader("DeductorType")), "", rsMySQLReader("DeductorType")).ToString) = True Then
                    cboDeductorType.Text = IIf(IsDBNull(rsMySQLReader("DeductorType")), "", rsMySQLReader("DeductorType"))
                End If
                If cboLastDeductorType.Items.Contains(IIf(IsDBNull(rsMySQLReader("LastDeductorType")), "", rsMySQLReader("LastDeductorType")).ToString) = True Then
                    cboLastDeductorType.Text = IIf(IsDBNull(rsMySQLReader("LastDeductorType")), "", rsMySQLReader("LastDeductorType"))
                End If
                txtFlatNo.Text = IIf(IsDBNull(rsMySQLReader("FlatNo")), "", rsMySQLReader("FlatNo"))
                txtPremise.Text = IIf(IsDBNull(rsMySQLReader("Premise")), "", rsMySQLReader("Premise"))
                txtRoad.Text = IIf(IsDBNull(rsMySQLReader("Road")), "", rsMySQLReader("Road"))
                txtArea.Text = IIf(IsDBNull(rsMySQLReader("Area")), "", rsMySQLReader("Area"))
                txtCity.Text = IIf(IsDBNull(rsMySQLReader("City")), "", rsMySQLReader("City"))
                If cboState.Items.Contains(IIf(IsDBNull(rsMySQLReader("State")), "", rsMySQLReader("State")).ToString) = True Then
                    cboState.Text = IIf(IsDBNull(rsMySQLReader("State")), "", rsMySQLReader("State"))
                End If
                txtPIN.Text = IIf(IsDBNull(rsMySQLReader("PIN")), "", rsMySQLReader("PIN"))
                If IIf(IsDBNull(rsMySQLReader("ChangeInAddress")), "", rsMySQLReader("ChangeInAddress")) <> "" Then
                    cboAddressChange.Text = IIf(IsDBNull(rsMySQLReader("ChangeInAddress")), "", rsMySQLReader("ChangeInAddress"))
                End If
                txtSTD.Text = IIf(IsDBNull(rsMySQLReader("STD1")), "", rsMySQLReader("STD1"))
                txtPhone.Text = IIf(IsDBNull(rsMySQLReader("Phone1")), "", rsMySQLReader("Phone1"))
                txtAltSTD.Text = IIf(IsDBNull(rsMySQLReader("STD2")), "", rsMySQLReader("STD2"))
                txtAltPhone.Text = IIf(IsDBNull(rsMySQLReader("Phone2")), "", rsMySQLReader("Phone2"))
                txtEmail.Text = IIf(IsDBNull(rsMySQLReader("Email1")), "", rsMySQLReader("Email1"))
                txtAltEmail.Text = IIf(IsDBNull(rsMySQLReader("Email2")), "", rsMySQLReader("Email2"))
                txtPAOCode.Text = IIf(IsDBNull(rsMySQLReader("PAOCode")), "", rsMySQLReader("PAOCode"))
                txtPAORegNo.Text = IIf(IsDBNull(rsMySQLReader("PAORegNo")), "", rsMySQLReader("PAORegNo"))
                txtDDOCode.Text = IIf(IsDBNull(rsMySQLReader("DDOCode")), "", rsMySQLReader("DDOCode"))
                txtDDORegNo.Text = IIf(IsDBNull(rsMySQLReader("DDORegNo")), "", rsMySQLReader("DDORegNo"))
                txtAIN.Text = IIf(IsDBNull(rsMySQLReader("AIN")), "", rsMySQLReader("AIN"))
                If cboMinistryState.Items.Contains(IIf(IsDBNull(rsMySQLReader("MinistryState")), "", rsMySQLReader("MinistryState")).ToString) = True Then
                    cboMinistryState.Text = IIf(IsDBNull(rsMySQLReader("MinistryState")), "", rsMySQLReader("MinistryState"))
                End If
                If cboMinistry.Items.Contains(IIf(IsDBNull(rsMySQLReader("MinistryName")), "", rsMySQLReader("MinistryName")).ToString) = True Then
                    cboMinistry.Text = IIf(IsDBNull(rsMySQLReader("MinistryName")), "", rsMySQLReader("MinistryName"))
                End If
                txtMinistryOther.Text = IIf(IsDBNull(rsMySQLReader("MinistryOtherName")), "", rsMySQLReader("MinistryOtherName"))
                txtPRName.Text = IIf(IsDBNull(rsMySQLReader("PRName")), "", rsMySQLReader("PRName"))
                txtPRDesignation.Text = IIf(IsDBNull(rsMySQLReader("PRDesignation")), "", rsMySQLReader("PRDesignation"))
                txtPRFlat.Text = IIf(IsDBNull(rsMySQLReader("PRFlat")), "", rsMySQLReader("PRFlat"))
                txtPRPremise.Text = IIf(IsDBNull(rsMySQLReader("PRPremises")), "", rsMySQLReader("PRPremises"))
                txtPRRoad.Text = IIf(IsDBNull(rsMySQLReader("PRRoad")), "", rsMySQLReader("PRRoad"))
                txtPRArea.Text = IIf(IsDBNull(rsMySQLReader("PRArea")), "", rsMySQLReader("PRArea"))
                txtPRTown.Text = IIf(IsDBNull(rsMySQLReader("PRCity")), "", rsMySQLReader("PRCity"))
                If cboPRState.Items.Contains(IIf(IsDBNull(rsMySQLReader("PRState")), "", rsMySQLReader("PRState")).ToString) = True Then
                    cboPRState.Text = IIf(IsDBNull(rsMySQLReader("PRState")), "", rsMySQLReader("PRState"))
                End If
                txtPRPIN.Text = IIf(IsDBNull(rsMySQLReader("PRPIN")), "", rsMySQLReader("PRPIN"))
                If IIf(IsDBNull(rsMySQLReader("PRChangeINAddress")), "", rsMySQLReader("PRChangeINAddress")).ToString <> "" Then
                    cboPRChangeINAddress.Text = IIf(IsDBNull(rsMySQLReader("PRChangeINAddress")), "", rsMySQLReader("PRChangeINAddress"))
                End If
                txtPRSTD.Text = IIf(IsDBNull(rsMySQLReader("PRSTD1")), "", rsMySQLReader("PRSTD1"))
                txtPRPhone.Text = IIf(IsDBNull(rsMySQLReader("PRPhone1")), "", rsMySQLReader("PRPhone1"))
                txtPRAltSTD.Text = IIf(IsDBNull(rsMySQLReader("PRSTD2")), "", rsMySQLReader("PRSTD2"))
                txtPRAltPhone.Text = IIf(IsDBNull(rsMySQLReader("PRPhone2")), "", rsMySQLReader("PRPhone2"))
                txtPREmail.Text = IIf(IsDBNull(rsMySQLReader("PREmail1")), "", rsMySQLReader("PREmail1"))
                txtPRAltEmail.Text = IIf(IsDBNull(rsMySQLReader("PREmail2")), "", rsMySQLReader("PREmail2"))
                txtPRMobileNo.Text = IIf(IsDBNull(rsMySQLReader("PRMobile")), "", rsMySQLReader("PRMobile"))

                txtPreviousAckNo.Text = IIf(IsDBNull(rsMySQLReader("PreviousAckNo")), "", rsMySQLReader("PreviousAckNo"))
                txtOrgReceiptNo.Text = IIf(IsDBNull(rsMySQLReader("OriginalReceiptNo")), "", rsMySQLReader("OriginalReceiptNo"))
                txtPreviousReceiptNo.Text = IIf(IsDBNull(rsMySQLReader("PreviousReceiptNo")), "", rsMySQLReader("PreviousReceiptNo"))
                txtConsolidateHash.Text = IIf(IsDBNull(rsMySQLReader("ConsolidateHashCode")), "", rsMySQLReader("ConsolidateHashCode"))
                ' As in the SQL Server branch, errors from here on are skipped instead of routed
                ' to L1.
                On Error Resume Next
                txtPRPAN.Text = IIf(IsDBNull(rsMySQLReader("PRPAN")), "", rsMySQLReader("PRPAN"))

            End If

            rsMySQLReader.Close()
        End If

' Reached both after a normal load and through Resume L0 after an error. Any fields set before the
' error keep their values.
L0:
        Dim PPFY As String
        ' Needs lblFY to start with a four-digit year. For "2024-2025", Val("2024") - 1 gives
        ' 2023, and PPFY becomes "2023-2024".
        PPFY = Val(Strings.Left(lblFY.Text, 4)) - 1 & "-" & Strings.Left(lblFY.Text, 4)
        ' Any other quarter text skips the lookup and leaves txtPreviousAckNo as loaded.
        If cboQuarter.Text = "Q1" Or cboQuarter.Text = "Q2" Or cboQuarter.Text = "Q3" Or cboQuarter.Text = "Q4" Then
            If txtPreviousAckNo.Text = "" Then
                If cboQuarter.Text = "Q1" Then
                    ' Q1 has no earlier quarter in the same year, so it asks for Q4 of the year
                    ' before.
                    txtPreviousAckNo.Text = GetPreviousPRN("27EQ", PPFY, "Q4", False)
                Else
                    ' Subtraction binds tighter than &, so "Q3" yields "Q" & (3 - 1), which is
                    ' "Q2", looked up in the same FY.
                    txtPreviousAckNo.Text = GetPreviousPRN("27EQ", lblFY.Text, Strings.Left(cboQuarter.Text, 1) & Val(Strings.Right(cboQuarter.Text, 1)) - 1, False)
                End If
            End If
        End If
        ' Keeps the normal path from running into the error handler below.
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS : LoadDeductorInfo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' The IsClosed check skips a reader that was already closed before the error occurred.
        If OpenReader IsNot Nothing AndAlso Not OpenReader.IsClosed Then OpenReader.Close()
        ' Resume clears the error and continues at L0, so the previous-acknowledgement lookup runs
        ' even after a failed load.
        Resume L0
    End Sub


#End Region

End Class
