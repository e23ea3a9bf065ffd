' Fills the Form 15G assessee fields from the database when an entry is picked in the
' cboNameOfAssessee combo box. Two radio buttons decide the source: optDeducteDetails looks the
' entry up by PAN in TDS_DeducteeDetails, and optAssesseeIndex looks it up by number in
' TDS_AssesseeInfo. TaxPro_TDS.blnIsMySql then chooses between a SQL Server reader from
' Connect.GetReader and a MySQL reader from Connect.GetReaderMysql. Both reader paths fill the
' same controls the same way. When no row matches, the fields are cleared, so nothing from an
' earlier pick is left on screen.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class FrmForm15GOld
    Inherits System.Windows.Forms.Form

    Private Sub cboNameOfAssessee_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboNameOfAssessee.SelectedIndexChanged
        Dim strSelectClientSql As String
        ' Any runtime error in the handler jumps to L1. There a message box shows the error, and
        ' Resume L0 then leaves the method.
        On Error GoTo L1
        ' An index of -1 means the list has no selection, which happens for example when it is
        ' cleared. There is nothing to look up in that case.
        If cboNameOfAssessee.SelectedIndex = -1 Then
            Exit Sub
        End If
        ' The combo box reports the item type name as its Text when it shows a bound DataRowView
        ' item without a display column to read. That state is skipped rather than used as a key.
        If cboNameOfAssessee.Text = "System.Data.DataRowView" Then
            Exit Sub
        End If
        ' While blnListLoad is True the handler does nothing. Code that fills the list can set the
        ' flag to avoid a database lookup for each item added.
        If blnListLoad = True Then
            Exit Sub
        End If


        If optDeducteDetails.Checked Then
            ' This covers an item whose string form is empty. The (0) lookups below would then
            ' have no usable key.
            If cboNameOfAssessee.Items(cboNameOfAssessee.SelectedIndex).ToString = "" Then
                Exit Sub
            End If
            ' In deductee mode the first column of the selected item is the PAN. It is placed
            ' inside a quoted SQL literal, so single quotes are doubled: O'Neil becomes O''Neil.
            Dim strPAN As String = cboNameOfAssessee.Items(cboNameOfAssessee.SelectedIndex)(0).ToString.Replace("'", "''")
            ' MySQL treats backslash as an escape inside string literals by default, so on that
            ' engine it is doubled as well: A\B becomes A\\B. SQL Server does not need this step.
            If TaxPro_TDS.blnIsMySql Then strPAN = strPAN.Replace("\", "\\")
            strSelectClientSql = "Select * From TDS_DeducteeDetails Where PAN ='" & strPAN & "'"

            ' The connection is checked before either reader is opened, and both reader branches
            ' below depend on it.
            Call DataGateway.CheckDatabaseConnection()
            ' The SQL Server and MySQL branches differ only in the reader type. A change to the
            ' field mapping must be made in both.
            If TaxPro_TDS.blnIsMySql = False Then
                Dim rsClient As SqlDataReader = Connect.GetReader(strSelectClientSql)

                ' Only the first row is read. If more than one deductee row has the same PAN,
                ' whichever row the database returns first fills the form.
                If rsClient.Read Then

                    ' IIf evaluates both of its arguments, so the column is read twice. A DBNull
                    ' value becomes an empty string rather than being assigned to Text.
                    txtPAN.Text = IIf(IsDBNull(rsClient.Item("PAN")), "", rsClient.Item("PAN"))
                    txtNameOfAssessee.Text = IIf(IsDBNull(rsClient.Item("DeducteeName")), "", rsClient.Item("DeducteeName"))
                    txtName.Text = IIf(IsDBNull(rsClient.Item("DeducteeName")), "", rsClient.Item("DeducteeName"))
                    txtFlat.Text = IIf(IsDBNull(rsClient.Item("Address1")), "", rsClient.Item("Address1"))
                    txtPremises.Text = IIf(IsDBNull(rsClient.Item("Address2")), "", rsClient.Item("Address2"))
                    txtArea.Text = IIf(IsDBNull(rsClient.Item("Address3")), "", rsClient.Item("Address3"))
                    ' The deductee table supplies no road, e-mail, state, business, phone or ward
                    ' values. These controls are blanked so values from a previously selected
                    ' assessee do not stay.
                    txtRoad.Text = ""
                    txtPIN.Text = IIf(IsDBNull(rsClient.Item("Pin")), "", rsClient.Item("Pin"))
                    ' In this mode the city is taken from Address3, the same column that fills
                    ' txtArea.
                    txtCity.Text = IIf(IsDBNull(rsClient.Item("Address3")), "", rsClient.Item("Address3"))
                    txtEmail.Text = ""
                    cmbState.Text = ""
                    txtNameOfBusiness.Text = ""
                    txtSTD.Text = ""
                    txtTelephone.Text = ""
                    txtWard.Text = ""
                    txtMobile.Text = ""
                    txtPresentWard.Text = ""
                    ' In every branch, found or not, the last-assessment field gets the financial
                    ' year shown in lblFY.
                    txtLastAssessement.Text = lblFY.Text
                    cmbStatus.Text = IIf(IsDBNull(rsClient.Item("Status")), "", rsClient.Item("Status"))
                    txtresi.Text = IIf(IsDBNull(rsClient.Item("ResStatus")), "", rsClient.Item("ResStatus"))
                Else
                    ' No matching PAN: every field is cleared. The two combo boxes are reset with
                    ' SelectedIndex = -1 instead of setting Text.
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
                    cmbState.SelectedIndex = -1
                    txtNameOfBusiness.Text = ""
                    txtSTD.Text = ""
                    txtTelephone.Text = ""
                    txtWard.Text = ""
                    txtMobile.Text = ""
                    txtPresentWard.Text = ""
                    txtLastAssessement.Text = lblFY.Text
                    cmbStatus.SelectedIndex = -1
                    txtresi.Text = ""
                End If

                ' The reader is closed once its single row has been used, before the method ends.
                rsClient.Close()
            Else
                ' MySQL path. It uses the same query text, built with the backslash doubling
                ' above.
                Dim rsClient As MySqlDataReader = Connect.GetReaderMysql(strSelectClientSql)

                If rsClient.Read Then

                    txtPAN.Text = IIf(IsDBNull(rsClient.Item("PAN")), "", rsClient.Item("PAN"))
                    txtNameOfAssessee.Text = IIf(IsDBNull(rsClient.Item("DeducteeName")), "", rsClient.Item("DeducteeName"))
                    txtName.Text = IIf(IsDBNull(rsClient.Item("DeducteeName")), "", rsClient.Item("DeducteeName"))
                    txtFlat.Text = IIf(IsDBNull(rsClient.Item("Address1")), "", rsClient.Item("Address1"))
                    txtPremises.Text = IIf(IsDBNull(rsClient.Item("Address2")), "", rsClient.Item("Address2"))
                    txtArea.Text = IIf(IsDBNull(rsClient.Item("Address3")), "", rsClient.Item("Address3"))
                    txtRoad.Text = ""
                    txtPIN.Text = IIf(IsDBNull(rsClient.Item("Pin")), "", rsClient.Item("Pin"))
                    txtCity.Text = IIf(IsDBNull(rsClient.Item("Address3")), "", rsClient.Item("Address3"))
                    txtEmail.Text = ""
                    cmbState.Text = ""
                    txtNameOfBusiness.Text = ""
                    txtSTD.Text = ""
                    txtTelephone.Text = ""
                    txtWard.Text = ""
                    txtMobile.Text = ""
                    txtPresentWard.Text = ""
                    txtLastAssessement.Text = lblFY.Text
                    cmbStatus.Text = IIf(IsDBNull(rsClient.Item("Status")), "", rsClient.Item("Status"))
                    txtresi.Text = IIf(IsDBNull(rsClient.Item("ResStatus")), "", rsClient.Item("ResStatus"))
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
                    cmbState.SelectedIndex = -1
                    txtNameOfBusiness.Text = ""
                    txtSTD.Text = ""
                    txtTelephone.Text = ""
                    txtWard.Text = ""
                    txtMobile.Text = ""
                    txtPresentWard.Text = ""
                    txtLastAssessement.Text = lblFY.Text
                    cmbStatus.SelectedIndex = -1
                    txtresi.Text = ""
                End If

                ' The MySQL reader is closed the same way as the SQL Server one.
                rsClient.Close()
            End If

        ElseIf optAssesseeIndex.Checked Then

            ' In this mode the connection check runs before the item guards, unlike the deductee
            ' branch where it follows them.
            Call DataGateway.CheckDatabaseConnection()

            If cboNameOfAssessee.Items(cboNameOfAssessee.SelectedIndex).ToString = "" Then
                Exit Sub
            End If


            ' AssesseeNo is appended to the query without quotes, so only a numeric first column
            ' goes on. An item whose key is 12 gives "... Where AssesseeNo =12", while a
            ' non-numeric key leaves the form unchanged.
            If Not IsNumeric(cboNameOfAssessee.Items(cboNameOfAssessee.SelectedIndex)(0).ToString) Then
                Exit Sub
            End If

            strSelectClientSql = "Select * From TDS_AssesseeInfo Where AssesseeNo =" & cboNameOfAssessee.Items(cboNameOfAssessee.SelectedIndex)(0).ToString

            ' As in the deductee branch, the two reader paths fill the controls identically.
            If TaxPro_TDS.blnIsMySql = False Then
                Dim rsClient As SqlDataReader = Connect.GetReader(strSelectClientSql)
                If rsClient.Read Then

                    txtPAN.Text = IIf(IsDBNull(rsClient.Item("PAN")), "", rsClient.Item("PAN"))
                    txtName.Text = IIf(IsDBNull(rsClient.Item("Assessee_Name")), "", rsClient.Item("Assessee_Name"))
                    txtNameOfAssessee.Text = IIf(IsDBNull(rsClient.Item("Assessee_Name")), "", rsClient.Item("Assessee_Name"))
                    txtFlat.Text = IIf(IsDBNull(rsClient.Item("Address1")), "", rsClient.Item("Address1"))
                    txtPremises.Text = IIf(IsDBNull(rsClient.Item("Address2")), "", rsClient.Item("Address2"))
                    txtArea.Text = IIf(IsDBNull(rsClient.Item("Address3")), "", rsClient.Item("Address3"))
                    ' Unlike the deductee table, this table has a fourth address column, used here
                    ' for the road.
                    txtRoad.Text = IIf(IsDBNull(rsClient.Item("Address4")), "", rsClient.Item("Address4"))
                    txtPIN.Text = IIf(IsDBNull(rsClient.Item("PIN")), "", rsClient.Item("PIN"))
                    txtCity.Text = IIf(IsDBNull(rsClient.Item("City")), "", rsClient.Item("City"))
                    ' txtplace is filled only in assessee mode. The deductee branch never changes
                    ' it.
                    txtplace.Text = IIf(IsDBNull(rsClient.Item("City")), "", rsClient.Item("City"))

                    txtEmail.Text = IIf(IsDBNull(rsClient.Item("eMail")), "", rsClient.Item("eMail"))
                    cmbState.Text = IIf(IsDBNull(rsClient.Item("State")), "", rsClient.Item("State"))
                    txtNameOfBusiness.Text = IIf(IsDBNull(rsClient.Item("Office_Name")), "", rsClient.Item("Office_Name"))
                    txtSTD.Text = IIf(IsDBNull(rsClient.Item("STDCode")), "", rsClient.Item("STDCode"))
                    txtTelephone.Text = IIf(IsDBNull(rsClient.Item("Phone")), "", rsClient.Item("Phone"))

                    ' The single Ward column fills both the ward and present-ward fields.
                    txtWard.Text = IIf(IsDBNull(rsClient.Item("Ward")), "", rsClient.Item("Ward"))
                    txtMobile.Text = IIf(IsDBNull(rsClient.Item("MobileNo")), "", rsClient.Item("MobileNo"))

                    txtPresentWard.Text = IIf(IsDBNull(rsClient.Item("Ward")), "", rsClient.Item("Ward"))
                    cmbStatus.Text = IIf(IsDBNull(rsClient.Item("Status")), "", rsClient.Item("Status"))
                    txtresi.Text = IIf(IsDBNull(rsClient.Item("Residential_Status")), "", rsClient.Item("Residential_Status"))
                    ' The financial year goes into the last-assessment field here too, after the
                    ' other fields.
                    txtLastAssessement.Text = lblFY.Text
                Else
                    ' No assessee with this number: everything is cleared, including txtplace.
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
                    txtplace.Text = ""
                    cmbState.SelectedIndex = -1
                    txtNameOfBusiness.Text = ""
                    txtSTD.Text = ""
                    txtTelephone.Text = ""
                    txtWard.Text = ""
                    txtMobile.Text = ""
                    txtPresentWard.Text = ""
                    cmbStatus.SelectedIndex = -1
                    ' In this mode a missing record defaults the residential status to "Resident".
                    ' The deductee branch leaves it empty instead.
                    txtresi.Text = "Resident"
                    txtLastAssessement.Text = lblFY.Text

                End If

                rsClient.Close()
            Else
                ' MySQL reader for the same numeric query. No escaping is applied because the key
                ' was already required to be numeric.
                Dim rsClient As MySqlDataReader = Connect.GetReaderMysql(strSelectClientSql)
                If rsClient.Read Then

                    txtPAN.Text = IIf(IsDBNull(rsClient.Item("PAN")), "", rsClient.Item("PAN"))
                    txtName.Text = IIf(IsDBNull(rsClient.Item("Assessee_Name")), "", rsClient.Item("Assessee_Name"))
                    txtNameOfAssessee.Text = IIf(IsDBNull(rsClient.Item("Assessee_Name")), "", rsClient.Item("Assessee_Name"))
                    txtFlat.Text = IIf(IsDBNull(rsClient.Item("Address1")), "", rsClient.Item("Address1"))
                    txtPremises.Text = IIf(IsDBNull(rsClient.Item("Address2")), "", rsClient.Item("Address2"))
                    txtArea.Text = IIf(IsDBNull(rsClient.Item("Address3")), "", rsClient.Item("Address3"))
                    txtRoad.Text = IIf(IsDBNull(rsClient.Item("Address4")), "", rsClient.Item("Address4"))
                    txtPIN.Text = IIf(IsDBNull(rsClient.Item("PIN")), "", rsClient.Item("PIN"))
                    txtCity.Text = IIf(IsDBNull(rsClient.Item("City")), "", rsClient.Item("City"))
                    txtplace.Text = IIf(IsDBNull(rsClient.Item("City")), "", rsClient.Item("City"))

                    txtEmail.Text = IIf(IsDBNull(rsClient.Item("eMail")), "", rsClient.Item("eMail"))
                    cmbState.Text = IIf(IsDBNull(rsClient.Item("State")), "", rsClient.Item("State"))
                    txtNameOfBusiness.Text = IIf(IsDBNull(rsClient.Item("Office_Name")), "", rsClient.Item("Office_Name"))
                    txtSTD.Text = IIf(IsDBNull(rsClient.Item("STDCode")), "", rsClient.Item("STDCode"))
                    txtTelephone.Text = IIf(IsDBNull(rsClient.Item("Phone")), "", rsClient.Item("Phone"))

                    txtWard.Text = IIf(IsDBNull(rsClient.Item("Ward")), "", rsClient.Item("Ward"))
                    txtMobile.Text = IIf(IsDBNull(rsClient.Item("MobileNo")), "", rsClient.Item("MobileNo"))

                    txtPresentWard.Text = IIf(IsDBNull(rsClient.Item("Ward")), "", rsClient.Item("Ward"))
                    cmbStatus.Text = IIf(IsDBNull(rsClient.Item("Status")), "", rsClient.Item("Status"))
                    txtresi.Text = IIf(IsDBNull(rsClient.Item("Residential_Status")), "", rsClient.Item("Residential_Status"))
                    txtLastAssessement.Text = lblFY.Text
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
                    txtplace.Text = ""
                    cmbState.SelectedIndex = -1
                    txtNameOfBusiness.Text = ""
                    txtSTD.Text = ""
                    txtTelephone.Text = ""
                    txtWard.Text = ""
                    txtMobile.Text = ""
                    txtPresentWard.Text = ""
                    cmbStatus.SelectedIndex = -1
                    ' The MySQL not-found path keeps the same "Resident" default as the SQL Server
                    ' path.
                    txtresi.Text = "Resident"
                    txtLastAssessement.Text = lblFY.Text

                End If

                ' The MySQL reader is closed after the single row.
                rsClient.Close()
            End If
        End If

' Shared exit point. Normal completion falls through to it, and the error handler resumes here.
L0:
        Exit Sub
L1:
        ' The message names the form and handler and includes Err.Description. It is shown as
        ' information, and the form is not changed further.
        MsgBox("Error at frmForm15G : cboNameOfAssessee_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume L0 clears the pending error and sends control to the shared exit, so the handler
        ' never re-runs the line that failed.
        Resume L0
    End Sub
End Class
