' Two event handlers of the Form 15G window keep its payee and deductor fields in step with what
' the user picks. When an entry is chosen in cboNameOfAssessee, the first handler reads one row
' and copies its columns into the form's text boxes. The row comes from the deductee table or the
' assessee table, depending on which option button is checked, and blnIsMySql decides whether the
' SQL Server or the MySQL reader helper runs the query. When chkCorporate is toggled, the second
' handler either copies values from the open frmAssesseeIndex form or hands over to
' PopulateDeductorInfo. Both handlers read the shared lblFY caption into txtPY, and the selection
' handler does nothing while blnListLoad is True.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Math
Imports bcl.Core.Zip
Imports System.Data.OleDb
Imports [Interface] = FarPoint.Win.Spread.Interface
Imports SpreadSheet = FarPoint.Win.Spread.FpSpread
Imports Spread = FarPoint.Win.Spread
Imports CurrencyManager = FarPoint.Win.Spread.CurrencyManager
Imports System.Web.UI.WebControls
Imports System.Data
Imports MySql.Data.MySqlClient
Partial Public Class FrmForm15G
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Fills the form from the row behind the selected combo item. The item is indexed with (0), so
	''' its first column is the lookup key: a PAN in deductee mode, or an assessee number in
	''' assessee mode. If neither option button is checked, no query runs and the fields keep their
	''' values.
	''' </summary>
	Private Sub cboNameOfAssessee_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNameOfAssessee.SelectedIndexChanged
		' Any runtime error jumps to RoutineError, which reports it and closes whichever reader is
		' still open.
		On Error GoTo RoutineError
		
		Dim strSelect As String
		Dim rsList As SqlDataReader
        Dim mySQLRsList As MySqlDataReader
				
		' SelectedIndex is -1 when the combo has no selection, for example after it is cleared, so
		' there is no item to read.
		If cboNameOfAssessee.SelectedIndex = -1 Then Exit Sub
		
		' A bound combo whose display member is not yet in effect shows this type name as its
		' text, so that text is not a real selection.
		If cboNameOfAssessee.Text = "System.Data.DataRowView" Then Exit Sub
		' While blnListLoad is True, every selection change is ignored and leaves the form
		' untouched.
		If blnListLoad = True Then Exit Sub
				
		If optDeducteDetails.Checked = True Then
			If cboNameOfAssessee.Items(cboNameOfAssessee.SelectedIndex).ToString = "" Then
				Exit Sub
			End If
			
			' The PAN is embedded as a quoted literal, with each apostrophe doubled so the literal
			' stays closed; a value such as AB'C is sent as 'AB''C'.
			strSelect = "Select * From TDS_DeducteeDetails Where PAN ='" & Replace(cboNameOfAssessee.Items(cboNameOfAssessee.SelectedIndex)(0).ToString, "'", "''") & "'"
			' The connection is checked before either reader helper is used.
			Call CheckDatabaseConnection()
            If blnIsMySql = False Then
                rsList = GetReader(strSelect)
                ' Only the first matching row is read; any further rows with the same PAN are
                ' ignored.
                If rsList.Read Then
                    txtPAN.Text = IIf(IsDBNull(rsList!PAN), "", rsList!PAN)
                    txtNameOfAssessee.Text = IIf(IsDBNull(rsList!DeducteeName), "", rsList!DeducteeName)
                    txtName.Text = IIf(IsDBNull(rsList!DeducteeName), "", rsList!DeducteeName)
                    txtFlat.Text = IIf(IsDBNull(rsList!Address1), "", rsList!Address1)
                    txtPremises.Text = IIf(IsDBNull(rsList!Address2), "", rsList!Address2)
                    txtArea.Text = IIf(IsDBNull(rsList!Address3), "", rsList!Address3)
                    ' The deductee table supplies no road, email, state or phone columns here, so
                    ' these fields are blanked rather than left over from an earlier selection.
                    txtRoad.Text = ""
                    txtPIN.Text = IIf(IsDBNull(rsList!Pin), "", rsList!Pin)
                    ' Address3 fills both the area and the city boxes in this branch.
                    txtCity.Text = IIf(IsDBNull(rsList!Address3), "", rsList!Address3)
                    txtEmail.Text = ""
                    cboState.Text = ""
                    txtSTD.Text = ""
                    txtTelephone.Text = ""
                    txtMobile.Text = ""
                    ' The year box always takes the financial year shown on lblFY, whether or not
                    ' a row was found.
                    txtPY.Text = lblFY.Text
                    cmbStatus.Text = IIf(IsDBNull(rsList!Status), "", rsList!Status)
                    txtResStatus.Text = IIf(IsDBNull(rsList!ResStatus), "", rsList!ResStatus)
                Else
                    ' No matching row: every field is cleared. Combos are reset by index here,
                    ' whereas the found branch sets their Text to an empty string.
                    txtNameOfAssessee.Text = ""
                    txtPAN.Text = ""
                    txtName.Text = ""
                    txtFlat.Text = ""
                    txtPremises.Text = ""
                    txtArea.Text = ""
                    txtRoad.Text = ""
                    txtPIN.Text = ""
                    txtCity.Text = ""
                    txtEmail.Text = ""
                    cboState.SelectedIndex = -1
                    txtSTD.Text = ""
                    txtTelephone.Text = ""
                    txtMobile.Text = ""
                    txtPY.Text = lblFY.Text
                    cmbStatus.SelectedIndex = -1
                    txtResStatus.Text = ""
                End If
                ' The reader is closed on both the found and the not-found paths before the
                ' handler ends.
                rsList.Close()
            Else
                ' The MySQL path repeats the SQL Server field mapping column for column; a change
                ' to one mapping should be mirrored in the other.
                mySQLRsList = GetReaderMysql(strSelect)
                If mySQLRsList.Read Then
                    txtPAN.Text = IIf(IsDBNull(mySQLRsList!PAN), "", mySQLRsList!PAN)
                    txtNameOfAssessee.Text = IIf(IsDBNull(mySQLRsList!DeducteeName), "", mySQLRsList!DeducteeName)
                    txtName.Text = IIf(IsDBNull(mySQLRsList!DeducteeName), "", mySQLRsList!DeducteeName)
                    txtFlat.Text = IIf(IsDBNull(mySQLRsList!Address1), "", mySQLRsList!Address1)
                    txtPremises.Text = IIf(IsDBNull(mySQLRsList!Address2), "", mySQLRsList!Address2)
                    txtArea.Text = IIf(IsDBNull(mySQLRsList!Address3), "", mySQLRsList!Address3)
                    txtRoad.Text = ""
                    txtPIN.Text = IIf(IsDBNull(mySQLRsList!Pin), "", mySQLRsList!Pin)
                    txtCity.Text = IIf(IsDBNull(mySQLRsList!Address3), "", mySQLRsList!Address3)
                    txtEmail.Text = ""
                    cboState.Text = ""
                    txtSTD.Text = ""
                    txtTelephone.Text = ""
                    txtMobile.Text = ""
                    txtPY.Text = lblFY.Text
                    cmbStatus.Text = IIf(IsDBNull(mySQLRsList!Status), "", mySQLRsList!Status)
                    txtResStatus.Text = IIf(IsDBNull(mySQLRsList!ResStatus), "", mySQLRsList!ResStatus)
                Else
                    txtNameOfAssessee.Text = ""
                    txtPAN.Text = ""
                    txtName.Text = ""
                    txtFlat.Text = ""
                    txtPremises.Text = ""
                    txtArea.Text = ""
                    txtRoad.Text = ""
                    txtPIN.Text = ""
                    txtCity.Text = ""
                    txtEmail.Text = ""
                    cboState.SelectedIndex = -1
                    txtSTD.Text = ""
                    txtTelephone.Text = ""
                    txtMobile.Text = ""
                    txtPY.Text = lblFY.Text
                    cmbStatus.SelectedIndex = -1
                    txtResStatus.Text = ""
                End If
                mySQLRsList.Close()
            End If


		Else
			' The assessee branch looks up by a numeric key, so it validates the item before
			' building the query.
			If optAssesseeIndex.Checked = True Then
				Call CheckDatabaseConnection()
				
				If cboNameOfAssessee.Items(cboNameOfAssessee.SelectedIndex).ToString = "" Then
					Exit Sub
				End If
				
				' The key is concatenated without quotes, so only numeric text is let through;
				' "12" produces "...Where AssesseeNo =12". Anything else leaves the form
				' unchanged.
				If Not IsNumeric(cboNameOfAssessee.Items(cboNameOfAssessee.SelectedIndex)(0).ToString) Then
					Exit Sub
				End If
				strSelect = "Select * From TDS_AssesseeInfo Where AssesseeNo =" & cboNameOfAssessee.Items(cboNameOfAssessee.SelectedIndex)(0).ToString
                If blnIsMySql = False Then
                    rsList = GetReader(strSelect)
                    If rsList.Read Then
                        txtPAN.Text = IIf(IsDBNull(rsList!PAN), "", rsList!PAN)
                        txtName.Text = IIf(IsDBNull(rsList!Assessee_Name), "", rsList!Assessee_Name)
                        txtNameOfAssessee.Text = IIf(IsDBNull(rsList!Assessee_Name), "", rsList!Assessee_Name)
                        txtFlat.Text = IIf(IsDBNull(rsList!Address1), "", rsList!Address1)
                        txtPremises.Text = IIf(IsDBNull(rsList!Address2), "", rsList!Address2)
                        txtArea.Text = IIf(IsDBNull(rsList!Address3), "", rsList!Address3)
                        txtRoad.Text = IIf(IsDBNull(rsList!Address4), "", rsList!Address4)
                        txtPIN.Text = IIf(IsDBNull(rsList!PIN), "", rsList!PIN)
                        txtCity.Text = IIf(IsDBNull(rsList!City), "", rsList!City)
                        ' Only this branch fills txtPlace, and it uses the City column, the same
                        ' column as txtCity.
                        txtPlace.Text = IIf(IsDBNull(rsList!City), "", rsList!City)
                        txtEmail.Text = IIf(IsDBNull(rsList!eMail), "", rsList!eMail)
                        cboState.Text = IIf(IsDBNull(rsList!State), "", rsList!State)
                        txtSTD.Text = IIf(IsDBNull(rsList!STDCode), "", rsList!STDCode)
                        txtTelephone.Text = IIf(IsDBNull(rsList!Phone), "", rsList!Phone)
                        txtMobile.Text = IIf(IsDBNull(rsList!MobileNo), "", rsList!MobileNo)
                        cmbStatus.Text = IIf(IsDBNull(rsList!Status), "", rsList!Status)
                        txtResStatus.Text = IIf(IsDBNull(rsList!Residential_Status), "", rsList!Residential_Status)
                        txtPY.Text = lblFY.Text
                    Else
                        txtPAN.Text = ""
                        txtName.Text = ""
                        txtNameOfAssessee.Text = ""
                        txtFlat.Text = ""
                        txtPremises.Text = ""
                        txtArea.Text = ""
                        txtRoad.Text = ""
                        txtPIN.Text = ""
                        txtCity.Text = ""
                        txtEmail.Text = ""
                        txtPlace.Text = ""
                        cboState.SelectedIndex = -1
                        txtSTD.Text = ""
                        txtTelephone.Text = ""
                        txtMobile.Text = ""
                        cmbStatus.SelectedIndex = -1
                        ' A missing assessee row leaves the residential status as "Resident",
                        ' while the deductee branch clears it.
                        txtResStatus.Text = "Resident"
                        txtPY.Text = lblFY.Text
                    End If
                    rsList.Close()
                Else
                    mySQLRsList = GetReaderMysql(strSelect)
                    If mySQLRsList.Read Then
                        txtPAN.Text = IIf(IsDBNull(mySQLRsList!PAN), "", mySQLRsList!PAN)
                        txtName.Text = IIf(IsDBNull(mySQLRsList!Assessee_Name), "", mySQLRsList!Assessee_Name)
                        txtNameOfAssessee.Text = IIf(IsDBNull(mySQLRsList!Assessee_Name), "", mySQLRsList!Assessee_Name)
                        txtFlat.Text = IIf(IsDBNull(mySQLRsList!Address1), "", mySQLRsList!Address1)
                        txtPremises.Text = IIf(IsDBNull(mySQLRsList!Address2), "", mySQLRsList!Address2)
                        txtArea.Text = IIf(IsDBNull(mySQLRsList!Address3), "", mySQLRsList!Address3)
                        txtRoad.Text = IIf(IsDBNull(mySQLRsList!Address4), "", mySQLRsList!Address4)
                        txtPIN.Text = IIf(IsDBNull(mySQLRsList!PIN), "", mySQLRsList!PIN)
                        txtCity.Text = IIf(IsDBNull(mySQLRsList!City), "", mySQLRsList!City)
                        txtPlace.Text = IIf(IsDBNull(mySQLRsList!City), "", mySQLRsList!City)
                        txtEmail.Text = IIf(IsDBNull(mySQLRsList!eMail), "", mySQLRsList!eMail)
                        cboState.Text = IIf(IsDBNull(mySQLRsList!State), "", mySQLRsList!State)
                        txtSTD.Text = IIf(IsDBNull(mySQLRsList!STDCode), "", mySQLRsList!STDCode)
                        txtTelephone.Text = IIf(IsDBNull(mySQLRsList!Phone), "", mySQLRsList!Phone)
                        txtMobile.Text = IIf(IsDBNull(mySQLRsList!MobileNo), "", mySQLRsList!MobileNo)
                        cmbStatus.Text = IIf(IsDBNull(mySQLRsList!Status), "", mySQLRsList!Status)
                        txtResStatus.Text = IIf(IsDBNull(mySQLRsList!Residential_Status), "", mySQLRsList!Residential_Status)
                        txtPY.Text = lblFY.Text
                    Else
                        txtPAN.Text = ""
                        txtName.Text = ""
                        txtNameOfAssessee.Text = ""
                        txtFlat.Text = ""
                        txtPremises.Text = ""
                        txtArea.Text = ""
                        txtRoad.Text = ""
                        txtPIN.Text = ""
                        txtCity.Text = ""
                        txtEmail.Text = ""
                        txtPlace.Text = ""
                        cboState.SelectedIndex = -1
                        txtSTD.Text = ""
                        txtTelephone.Text = ""
                        txtMobile.Text = ""
                        cmbStatus.SelectedIndex = -1
                        txtResStatus.Text = "Resident"
                        txtPY.Text = lblFY.Text
                    End If
                    mySQLRsList.Close()
                End If
			End If
		End If
		
RoutineExit:
		Exit Sub
' Reports the failing routine and the error text, then closes any open reader so a connection is
' not left busy.
RoutineError: 
		MsgBox("Error at frmForm15G : cboNameOfAssessee_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		' The Nothing test covers errors raised before a reader was assigned, for example in the
		' connection check.
		If Not rsList Is Nothing AndAlso Not rsList.IsClosed Then rsList.Close()
		If Not mySQLRsList Is Nothing AndAlso Not mySQLRsList.IsClosed Then mySQLRsList.Close()
		Resume RoutineExit
	End Sub
	
	''' <summary>
	''' Switches the deductor section between two sources: the values on frmAssesseeIndex when the
	''' box is unchecked, or PopulateDeductorInfo when it is checked.
	''' </summary>
	Private Sub chkCorporate_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCorporate.CheckedChanged
		
		' Unchecked: address, status, state and contact fields are copied straight from the
		' controls of frmAssesseeIndex, so that form's current values are what appear here.
		If chkCorporate.Checked = False Then
            txtFlat.Text = frmAssesseeIndex.txtFlat.Text
            txtPremises.Text = frmAssesseeIndex.txtPremises.Text
            txtArea.Text = frmAssesseeIndex.txtArea.Text
            txtRoad.Text = frmAssesseeIndex.txtRoad.Text
            txtPY.Text = lblFY.Text
            ' The name comes from the shared strAssesseeName variable, trimmed, not from a control
            ' on the other form.
            txtName.Text = Trim(strAssesseeName)
            txtResStatus.Text = frmAssesseeIndex.cboResStatus.Text
            cmbStatus.Text = frmAssesseeIndex.cboStatus.Text
            cboState.Text = frmAssesseeIndex.cboState.Text
            txtCity.Text = frmAssesseeIndex.txtCity.Text
            txtPIN.Text = frmAssesseeIndex.mskPIN.Text
            txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
            txtSTD.Text = frmAssesseeIndex.txtSTD1.Text
            txtTelephone.Text = frmAssesseeIndex.txtPhone1.Text
            txtMobile.Text = frmAssesseeIndex.txtMobile1.Text
            ' The fields for the second person and their contacts are cleared so no values remain
            ' from the corporate path.
            txtNameOfPerson.Text = ""
            txtPanOfPerson.Text = ""
            txtTANOfPerson.Text = ""
            txtAddress.Text = ""
            txtEmail2.Text = ""
            txtSTD2.Text = ""
            txtTelephone2.Text = ""
            txtMobile2.Text = ""
            ' Both date boxes are stamped with today's date in day/month/year order with a
            ' four-digit year.
            txtDateOfDeclarationReceived.Text = DateTime.Today.ToString("dd/MM/yyyy")
            txtDate2.Text = DateTime.Today.ToString("dd/MM/yyyy")
            txtPlace2.Text = ""
        Else
            ' Checked: the deductor fields are filled by PopulateDeductorInfo instead of being
            ' copied from the other form.
            PopulateDeductorInfo()
        End If
		
	End Sub
End Class
